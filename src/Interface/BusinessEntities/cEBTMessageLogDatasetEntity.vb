Imports TALMEBEX.Infrastructure.Interface.BusinessEntities

Namespace [Interface].BusinessEntities

    ''' <summary>
    ''' The messages that a search found. The viewer's binding source reads cEBTMessageLogList.
    ''' </summary>
    Public Class cEBTMessageLogDatasetEntity
        Public ReadOnly Property cEBTMessageLogList As New ClientList(Of cEBTMessageLogReadOnly)
    End Class

End Namespace
