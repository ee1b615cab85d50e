' View contract for a popup that receives message XML and then binds it.
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface

Public Interface IMessageLogPopup

    Sub BindData()
    WriteOnly Property MessageXml() As String

End Interface
