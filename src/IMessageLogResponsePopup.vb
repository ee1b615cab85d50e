' View contract for a popup of message responses: a presenter writes the response list and header
' values through write-only properties and reads back the response currently bound.
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities


Public Interface IMessageLogResponsePopup

    Sub BindData()

    WriteOnly Property ResponseDetail() As ClientList(Of cEBTMessageLogResponse)
    WriteOnly Property EconomicUnitNr() As Long
    WriteOnly Property MsgType() As String
    WriteOnly Property MsgDtTime() As DateTimeOffset
    WriteOnly Property LatestDisposition() As String
    ReadOnly Property CurrentBoundResponse() As cEBTMessageLogResponse


End Interface
