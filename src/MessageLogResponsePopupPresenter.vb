' Presenter for a popup that shows message log responses. When the view is ready, it copies values
' that callers left in the WorkItem's State into the view and then binds them. Two code lists come
' from an injected code service, each loaded on first read and then cached. Two event topics,
' "CloseYourView" and "Close", both end in OnCloseView, which closes the view, removes the
' "MessageXML" entry, and disposes the view and then the presenter.
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Library
Imports TALMEBEX.CodeController.Interface.Services
Imports TALMEBEX.CodeController.Interface.BusinessEntities
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities
Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports Microsoft.Practices.CompositeUI.Commands

Public Class MessageLogResponsePopupPresenter
    Inherits TALMEBEX.Infrastructure.Interface.Presenter(Of IMessageLogResponsePopup)

#Region " Private Fields "
    Private _hostReturnCodes As ClientList(Of cCode)
    Private _codeService As ICodeService
    Private _dispositionCodes As ClientList(Of cCode)
#End Region

#Region " Properties "
    Public ReadOnly Property EBTHostResponseCodes() As ClientList(Of cCode)
        Get
            ' Fetched on the first read only, so this needs CodeService to have been injected
            ' already; every later read returns the same cached list.
            If _hostReturnCodes Is Nothing Then
                _hostReturnCodes = _codeService.GetCodeList(198, False).cCodeList
            End If
            Return _hostReturnCodes
        End Get
    End Property

    Public ReadOnly Property DispositionCodes() As ClientList(Of cCode)
        Get
            If _dispositionCodes Is Nothing Then
                _dispositionCodes = _codeService.GetCodeList(197, False).cCodeList
            End If
            Return _dispositionCodes
        End Get
    End Property
#End Region

#Region " Service Dependencies "
    <ServiceDependency()> _
    Public WriteOnly Property CodeService() As ICodeService
        Set(ByVal value As ICodeService)
            _codeService = value
        End Set
    End Property
#End Region

#Region " Base Class Overrides "
    Public Overrides Sub OnViewReady()
        MyBase.OnViewReady()

        ' DirectCast fails if the "Disposition" entry holds a different type, so callers must
        ' store this list type under that key.
        Me.View.ResponseDetail = DirectCast(WorkItem.State("Disposition"), ClientList(Of cEBTMessageLogResponse))

        Me.View.EconomicUnitNr = CType(WorkItem.State("EconomicUnitNr"), Long)
        Me.View.MsgType = CStr(WorkItem.State("MessageType"))
        Me.View.MsgDtTime = CType(WorkItem.State("MsgDtTime"), DateTimeOffset)
        Me.View.LatestDisposition = CStr(WorkItem.State("LatestDisposition"))

        ' Runs after all the properties are set, so the binding sees the complete state.
        Me.View.BindData()

    End Sub
#End Region

#Region " Methods "
    Public Sub OnCloseView()
        MyBase.CloseView()

        ' Removes the "MessageXML" entry only if it exists, so later popups on this WorkItem do
        ' not reuse it.
        If WorkItem.State("MessageXML") IsNot Nothing Then
            WorkItem.State.Remove("MessageXML")
        End If

        If TypeOf View Is IDisposable Then
            DirectCast(View, IDisposable).Dispose()
        End If

        ' Runs last, after the view has been closed and disposed.
        Me.Dispose()
    End Sub

    Private Sub CloseMyView(ByVal e As EventArgs(Of Boolean))
        OnCloseView()
    End Sub

    ''' <summary>
    ''' The Boolean payload is ignored, and the handler runs on the UI thread because it closes the
    ''' view.
    ''' </summary>
    <EventSubscription("CloseYourView", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnCloseMyView(ByVal sender As Object, ByVal e As EventArgs(Of Boolean))
        CloseMyView(e)
    End Sub

    <EventSubscription("Close", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnClose(ByVal sender As Object, ByVal e As EventArgs(Of Boolean))
        CloseMyView(e)
    End Sub
#End Region

End Class
