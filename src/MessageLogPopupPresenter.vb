' Presenter for the XML popup, passing the WorkItem's "MessageXML" state entry to the view.
' Closing can start from the view's button or from the "Close" and "CloseYourView" broker events,
' and every path ends in OnCloseView.
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities
Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.Commands
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports Microsoft.Practices.CompositeUI.SmartParts
Imports Microsoft.Practices.CompositeUI.Utility
Imports Microsoft.Practices.ObjectBuilder

Public Class MessageLogPopupPresenter

    Inherits Presenter(Of IMessageLogPopup)

#Region " Method "
    Public Overrides Sub OnViewReady()
        MyBase.OnViewReady()
        View.MessageXml = CStr(WorkItem.State("MessageXML"))
        ' Must follow the assignment, since BindData formats the XML the view holds at call time.
        View.BindData()

    End Sub

    ''' <summary>
    ''' Closes the view for this presenter.
    ''' </summary>
    Public Sub OnCloseView()
        CloseView()
        ' Removing the entry stops stale XML from reaching a later popup in this WorkItem.
        If WorkItem.State("MessageXML") IsNot Nothing Then
            WorkItem.State.Remove("MessageXML")
        End If

        'If the view is in the form of a popup form
        'need to dispose the view when closing
        If TypeOf View Is IDisposable Then
            CType(View, IDisposable).Dispose()
        End If
        ' The presenter disposes itself last, so it must not be used after this call.
        Me.Dispose()

    End Sub


    Private Sub CloseMyView(ByVal e As EventArgs(Of Boolean))
        OnCloseView()
    End Sub

#End Region

#Region " Event Handlers "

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
