Imports TALMEBEX.Infrastructure.Interface.BusinessEntities

Namespace [Interface].BusinessEntities

    ''' <summary>
    ''' One logged EBT message with the host's responses to it.
    ''' </summary>
    Public Class cEBTMessageLogReadOnly
        Public Property EconomicUnitNr As Long
        Public Property EBTMessageTypeDc As String
        Public Property EBTMessageDt As DateTimeOffset
        Public Property LatestDisposition As String

        ''' <summary>
        ''' When the latest disposition was made, in local time; Nothing while there is none.
        ''' </summary>
        Public Property latestDispositionLocalTm As Date?

        Public Property EBTMessageContentsXML As String
        Public ReadOnly Property cEBTMessageLogResponseList As New ClientList(Of cEBTMessageLogResponse)
    End Class

End Namespace
