' Plugs one module into a CompositeUI shell: Run registers entity translators with a shared
' service, then the controller answers three event-broker topics by showing views. Each handler
' shows a view through ShowViewInWorkspace and then removes it from SmartParts. The two popup
' handlers first copy the event payload into WorkItem.State under fixed keys. Those keys are
' shared per WorkItem, so each event overwrites the values left by the previous one.
Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports Microsoft.Practices.CompositeUI.SmartParts
Imports Microsoft.Practices.ObjectBuilder
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Library
Imports TALMEBEX.Infrastructure.Library.UI

Public Class ModuleController : Inherits WorkItemController

#Region " Run "
    ''' <summary>
    ''' Translator registration runs first and depends on the login and translator services already
    ''' being present in the WorkItem; if either is missing, Run fails before any later step.
    ''' </summary>
    Public Overrides Sub Run()
        RegisterEntityTranslators()
        AddServices()
        ExtendMenu()
        ExtendToolStrip()
        AddViews()

    End Sub

#End Region

#Region " Add Services "
    ''' <summary>
    ''' Add this Controller's Services to the Global (Root) WorkItem.
    ''' </summary>
    Private Sub AddServices()

    End Sub

#End Region

#Region " Extend Menu"
    Private Sub ExtendMenu()

    End Sub
#End Region

#Region " Extend ToolStrip "
    Private Sub ExtendToolStrip()

    End Sub

#End Region

#Region " Add Views "
    Private Sub AddViews()

    End Sub

#End Region

    ''' <summary>
    ''' Runs on the user interface thread, since it creates the view and shows it in a workspace.
    ''' </summary>
    <EventSubscription("EBT Message Log Viewer", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnLoadEBTMessageLogViewer(ByVal sender As Object, ByVal e As EventArgs)

        Dim oEBTMessageLogViewer As EBTMessageLogViewer
        ' The view is shown in the MainWorkspace workspace and then dropped from SmartParts, so
        ' that collection does not gain one entry per event.
        oEBTMessageLogViewer = ShowViewInWorkspace(Of EBTMessageLogViewer)("MainWorkspace")
        WorkItem.SmartParts.Remove(oEBTMessageLogViewer)

    End Sub

    ''' <summary>
    ''' The payload string is stored under MessageXML before the dialog is shown, so it is already
    ''' in State while the view is created.
    ''' </summary>
    <EventSubscription("Message Log Viewer Popup", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnLoadEBTMessageLogViewerPopup(ByVal sender As Object, ByVal e As EventArgs(Of String))
        Dim oEBTMessageLogViewerPopup As MessageLogPopup
        Dim oWindowSmartPartInfo As WindowSmartPartInfo
        oWindowSmartPartInfo = New DialogSmartPartInfo
        oWindowSmartPartInfo.Title = "EBT Message Contents"

        WorkItem.State("MessageXML") = e.Data

        oEBTMessageLogViewerPopup = ShowViewInWorkspace(Of MessageLogPopup)(oWindowSmartPartInfo, "ModalWindows")
        WorkItem.SmartParts.Remove(oEBTMessageLogViewerPopup)


    End Sub

    ''' <summary>
    ''' The five payload fields map in order to EconomicUnitNr, MessageType, MsgDtTime,
    ''' LatestDisposition and Disposition; the last holds the response list. All are written before
    ''' the dialog is created.
    ''' </summary>
    <EventSubscription("Response List PopUp", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnLoadResponseListPopUp(ByVal sender As Object, ByVal e As EventArgs(Of Long, String, DateTimeOffset, String, ClientList(Of [Interface].BusinessEntities.cEBTMessageLogResponse)))
        Dim oMessageLogResponsePopup As MessageLogResponsePopup
        Dim oWindowSmartPartInfo As WindowSmartPartInfo
        oWindowSmartPartInfo = New DialogSmartPartInfo
        oWindowSmartPartInfo.Title = "EBT Message Log Responses"

        WorkItem.State("EconomicUnitNr") = e.First
        WorkItem.State("MessageType") = e.Second
        WorkItem.State("MsgDtTime") = e.Third
        WorkItem.State("LatestDisposition") = e.Fourth
        WorkItem.State("Disposition") = e.Fifth
        oMessageLogResponsePopup = ShowViewInWorkspace(Of MessageLogResponsePopup)(oWindowSmartPartInfo, "ModalWindows")
        WorkItem.SmartParts.Remove(oMessageLogResponsePopup)
    End Sub

#Region " Register Entity Translators "
    Private Sub RegisterEntityTranslators()

        Dim oLoginService As LoginController.Interface.Services.ILoginService
        Dim guStfpID As Guid
        Dim guSessionID As Guid

        ' Passing True makes Get throw when the service is not registered, rather than return
        ' Nothing.
        oLoginService = WorkItem.Services.Get(Of LoginController.Interface.Services.ILoginService)(True)
        guStfpID = oLoginService.GetStfpID
        guSessionID = oLoginService.GetSessionID

        Dim oEntityTranslatorService As IEntityTranslatorService
        oEntityTranslatorService = WorkItem.Services.Get(Of IEntityTranslatorService)(True)
        oEntityTranslatorService.RegisterEntityTranslator(New EntityTranslators.EBTMessageLogResponseTranslator)
        oEntityTranslatorService.RegisterEntityTranslator(New EntityTranslators.EBTMessageLogDatasetTranslator)
        oEntityTranslatorService.RegisterEntityTranslator(New EntityTranslators.EBTMessageLogTranslator)
    End Sub

#End Region
End Class
