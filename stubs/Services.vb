' Stand-ins for the services of other modules that the shell adds to the root WorkItem: message
' types, system parameters, error messages and code lists, each read from its data file under
' Data/, and a plain sign-in stand-in for the login service.
Imports System.IO
Imports TALMEBEX.CodeController.Interface.BusinessEntities
Imports TALMEBEX.EBTMessageTypeController.Interface.BusinessEntities
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.SystemParameterController.Interface.BusinessEntities

Friend Module StubData
    Public Function Load(ByVal fileName As String) As XElement
        Return XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", fileName)).Root
    End Function
End Module

Namespace TALMEBEX.EBTMessageTypeController.Interface.BusinessEntities
    Public Class cEBTMessageTypeCode
        Public Property EBTMessageTypeCd As String
        Public Property EBTMessageTypeDc As String
        Public Property MessageQueryIn As Boolean
        Public Property DisplaySeqNr As Integer
    End Class
End Namespace

Namespace TALMEBEX.EBTMessageTypeController.Interface.Services
    Public Interface IEBTMessageTypeService
        Function GetEBTMessageTypes(ByVal addBlankEntry As Boolean, ByVal activeOnly As Boolean) As ClientList(Of cEBTMessageTypeCode)
    End Interface

    ''' <summary>The types in file order; the blank-code entry only when asked for, inactive types only when not left out.</summary>
    Public Class EBTMessageTypeService : Implements IEBTMessageTypeService
        Public Function GetEBTMessageTypes(ByVal addBlankEntry As Boolean, ByVal activeOnly As Boolean) As ClientList(Of cEBTMessageTypeCode) Implements IEBTMessageTypeService.GetEBTMessageTypes
            Dim types As New ClientList(Of cEBTMessageTypeCode)
            For Each type As XElement In StubData.Load("EBTMessageTypes.xml").Elements()
                If (addBlankEntry OrElse type.@Code <> "") AndAlso (Not activeOnly OrElse CBool(type.@Active)) Then
                    types.Add(New cEBTMessageTypeCode With {.EBTMessageTypeCd = type.@Code, .EBTMessageTypeDc = type.@Description,
                                                            .MessageQueryIn = CBool(type.@Query), .DisplaySeqNr = CInt(type.@DisplaySeqNr)})
                End If
            Next
            Return types
        End Function
    End Class
End Namespace

Namespace TALMEBEX.SystemParameterController.Interface.BusinessEntities
    Public Class cSystemParameter
        Public Property IntegerValue As Integer?
    End Class
End Namespace

Namespace TALMEBEX.SystemParameterController.Interface.Services
    Public Interface ISystemParameterService
        Function GetSystemParameter(ByVal name As String) As cSystemParameter
    End Interface

    Public Class SystemParameterService : Implements ISystemParameterService
        Public Function GetSystemParameter(ByVal name As String) As cSystemParameter Implements ISystemParameterService.GetSystemParameter
            Dim parameter As XElement = StubData.Load("SystemParameters.xml").Elements().First(Function(p) p.@Name = name)
            Return New cSystemParameter With {.IntegerValue = CType(parameter.Attribute("IntegerValue"), Integer?)}
        End Function
    End Class
End Namespace

Namespace TALMEBEX.ErrorMessageController.Interface.BusinessEntities
    Public Class cErrorMessage
        Public Property PublicErrorDc As String
    End Class
End Namespace

Namespace TALMEBEX.ErrorMessageController.Interface.Services
    Public Interface IErrorMessageService
        Function GetErrorMessage(ByVal errorNumber As Integer) As cErrorMessage
    End Interface

    ''' <summary>A new message object on every call, so a caller may format its text.</summary>
    Public Class ErrorMessageService : Implements IErrorMessageService
        Public Function GetErrorMessage(ByVal errorNumber As Integer) As cErrorMessage Implements IErrorMessageService.GetErrorMessage
            Dim message As XElement = StubData.Load("ErrorMessages.xml").Elements().First(Function(m) CInt(m.@Number) = errorNumber)
            Return New cErrorMessage With {.PublicErrorDc = message.Value}
        End Function
    End Class
End Namespace

Namespace TALMEBEX.CodeController.Interface.BusinessEntities
    Public Class cCode
        Public Property AssignedCd As String
        Public Property LongDc As String
    End Class

    Public Class cCodeDatasetEntity
        Public ReadOnly Property cCodeList As New ClientList(Of cCode)
    End Class
End Namespace

Namespace TALMEBEX.CodeController.Interface.Services
    Public Interface ICodeService
        Function GetCodeList(ByVal codeListNr As Integer, ByVal addBlankEntry As Boolean) As cCodeDatasetEntity
    End Interface

    Public Class CodeService : Implements ICodeService
        Public Function GetCodeList(ByVal codeListNr As Integer, ByVal addBlankEntry As Boolean) As cCodeDatasetEntity Implements ICodeService.GetCodeList
            Dim codes As New cCodeDatasetEntity
            If addBlankEntry Then
                codes.cCodeList.Add(New cCode With {.AssignedCd = "", .LongDc = ""})
            End If
            For Each code As XElement In StubData.Load("Codes.xml").Elements().First(Function(l) CInt(l.@Nr) = codeListNr).Elements()
                codes.cCodeList.Add(New cCode With {.AssignedCd = code.@AssignedCd, .LongDc = code.@LongDc})
            Next
            Return codes
        End Function
    End Class
End Namespace

Namespace TALMEBEX.LoginController.Interface.Services
    Public Interface ILoginService
        Function GetStfpID() As Guid
        Function GetSessionID() As Guid
    End Interface

    ''' <summary>Plain sign-in stand-in: one staff member and one session for the shell's lifetime.</summary>
    Public Class LoginService : Implements ILoginService
        Private ReadOnly _stfpID As Guid = Guid.NewGuid()
        Private ReadOnly _sessionID As Guid = Guid.NewGuid()

        Public Function GetStfpID() As Guid Implements ILoginService.GetStfpID
            Return _stfpID
        End Function

        Public Function GetSessionID() As Guid Implements ILoginService.GetSessionID
            Return _sessionID
        End Function
    End Class
End Namespace
