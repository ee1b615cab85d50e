' Stand-in for the server's system administration service and its business objects: it reads
' the logged EBT messages, with their host responses, from Data/EBTMessageLog.xml and filters
' them as the server does. Days in the file count from today (0 today, -1 yesterday).
Imports TALMEBEX.Services.SystemAdministration.BusinessObjects

Namespace TALMEBEX.Services.SystemAdministration.BusinessObjects

    Public Class EBTMessageLogReadOnlyDatasetEntity
        Public Property EBTMessageLogList As New List(Of EBTMessageLogReadOnly)
    End Class

    Public Class EBTMessageLogReadOnly
        Public Property EconomicUnitNr As Long
        Public Property EBTMessageTypeDc As String
        Public Property EBTMessageDt As DateTimeOffset
        Public Property LatestDisposition As String
        Public Property LatestDispositionDt As DateTimeOffset?
        Public Property EBTMessageContentsXML As String
        Public Property EBTMessageLogResponseList As New List(Of EBTMessageLogResponse)
    End Class

    Public Class EBTMessageLogResponse
        Public Property DispositionCd As String
        Public Property DispositionDt As DateTimeOffset
        Public Property ResendDt As DateTimeOffset?
        Public Property EBTHostReturnCd As String
        Public Property UserName As String
        Public Property EBTMessageResponseContentsXML As String
    End Class

End Namespace

Namespace TALMEBEX.SystemAdminProxyService

    Public Interface ISystemAdminProxyService
        Function GetEBTMessageLogs(ByVal startDt As Date, ByVal startTm As Date, ByVal endDt As Date, ByVal endTm As Date, ByVal economicUnitNr As Integer,
                                   ByVal messageTypes As List(Of String), ByVal outcomeCodes As List(Of String), ByVal maxRows As Integer) As EBTMessageLogReadOnlyDatasetEntity
    End Interface

    Public Class SystemAdminProxy : Implements ISystemAdminProxyService

        ''' <summary>
        ''' The messages logged from the start date and time to the end date and time, both to the
        ''' second, of one economic unit (-1 for any), of the given types and with the given
        ''' outcome codes; at most maxRows of them, the newest.
        ''' </summary>
        Public Function GetEBTMessageLogs(ByVal startDt As Date, ByVal startTm As Date, ByVal endDt As Date, ByVal endTm As Date, ByVal economicUnitNr As Integer,
                                          ByVal messageTypes As List(Of String), ByVal outcomeCodes As List(Of String), ByVal maxRows As Integer) As EBTMessageLogReadOnlyDatasetEntity Implements ISystemAdminProxyService.GetEBTMessageLogs
            Dim fromTime As Date = startDt.Date + New TimeSpan(startTm.Hour, startTm.Minute, startTm.Second)
            Dim toTime As Date = endDt.Date + New TimeSpan(endTm.Hour, endTm.Minute, endTm.Second)
            Dim typeNames As Dictionary(Of String, String) = StubData.Load("EBTMessageTypes.xml").Elements().ToDictionary(Function(t) t.@Code, Function(t) t.@Description)

            Dim logged = From message In StubData.Load("EBTMessageLog.xml").Elements()
                         Let day As Date = Date.Today.AddDays(CInt(message.@Day))
                         Let sent As Date = day + TimeSpan.Parse(message.@Time)
                         Where sent >= fromTime AndAlso sent <= toTime AndAlso (economicUnitNr = -1 OrElse CLng(message.@EconomicUnitNr) = economicUnitNr) AndAlso
                               messageTypes.Contains(message.@Type) AndAlso outcomeCodes.Contains(message.@Outcome)
                         Order By sent Descending
                         Select New EBTMessageLogReadOnly With {
                             .EconomicUnitNr = CLng(message.@EconomicUnitNr), .EBTMessageTypeDc = typeNames(message.@Type),
                             .EBTMessageDt = sent, .LatestDisposition = message.@LatestDisposition, .EBTMessageContentsXML = message.<Contents>.Value,
                             .EBTMessageLogResponseList = (From response In message.<Response>
                                                           Select New EBTMessageLogResponse With {
                                                               .DispositionCd = response.@DispositionCd, .DispositionDt = day + TimeSpan.Parse(response.@Time),
                                                               .ResendDt = If(response.@ResendTime Is Nothing, Nothing, New DateTimeOffset?(day + TimeSpan.Parse(response.@ResendTime))),
                                                               .EBTHostReturnCd = response.@HostReturnCd, .UserName = response.@UserName, .EBTMessageResponseContentsXML = response.Value}).ToList()}

            Dim result As New EBTMessageLogReadOnlyDatasetEntity
            For Each row As EBTMessageLogReadOnly In logged.Take(maxRows)
                row.LatestDispositionDt = row.EBTMessageLogResponseList.Select(Function(r) New DateTimeOffset?(r.DispositionDt)).Max()
                result.EBTMessageLogList.Add(row)
            Next
            Return result
        End Function
    End Class

End Namespace
