Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.Services.SystemAdministration.BusinessObjects
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities

Namespace EntityTranslators

    ''' <summary>
    ''' Turns one host response of the server into the viewer's; a response that was never resent
    ''' keeps Date.MinValue as its ResendDt.
    ''' </summary>
    Public Class EBTMessageLogResponseTranslator
        Inherits EntityMapperTranslator(Of cEBTMessageLogResponse, EBTMessageLogResponse)

        ''' <summary>
        ''' Copies the fields one for one. DispositionText is not set and stays Nothing.
        ''' DispositionDt keeps its offset, and MessageDtTime turns it to local time only when it is
        ''' read.
        ''' </summary>
        Protected Overrides Function ServiceToBusiness(ByVal service As IEntityTranslatorService, ByVal value As EBTMessageLogResponse) As cEBTMessageLogResponse
            Dim response As New cEBTMessageLogResponse With {.DispositionCd = value.DispositionCd, .DispositionDt = value.DispositionDt,
                                                             .EBTHostReturnCd = value.EBTHostReturnCd, .UserName = value.UserName,
                                                             .EBTMessageResponseContentsXML = value.EBTMessageResponseContentsXML}
            ' LocalDateTime converts the instant to this machine's time zone and drops the offset.
            ' For example, 14:00 +00:00 becomes 09:00 on a machine at -05:00.
            If value.ResendDt.HasValue Then
                response.ResendDt = value.ResendDt.Value.LocalDateTime
            End If
            Return response
        End Function
    End Class

End Namespace
