' The example shell, the host's part and no more: it builds the root WorkItem with the stand-in
' services, shows a main window with the workspaces "MainWorkspace" and "ModalWindows", a menu
' that publishes "EBT Message Log Viewer" and "Close", and a list of the messages published on
' "ShowMessages", then loads the module as the real shell does.
Imports System.Reflection
Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports Microsoft.Practices.CompositeUI.SmartParts
Imports Microsoft.Practices.ObjectBuilder
Imports TALMEBEX.CodeController.Interface.Services
Imports TALMEBEX.EBTMessageTypeController.Interface.Services
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.ErrorMessageController.Interface.Services
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.Infrastructure.Library.UI
Imports TALMEBEX.LoginController.Interface.Services
Imports TALMEBEX.SystemAdminProxyService
Imports TALMEBEX.SystemParameterController.Interface.Services

Public Module ShellApplication

    <STAThread()>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.Run(Start())
    End Sub

    ''' <summary>
    ''' Builds the root WorkItem and its services and the main window, then builds the module's
    ''' initializer in the root WorkItem and loads it.
    ''' </summary>
    Public Function Start() As ShellForm
        Dim root As New WorkItem
        root.Services.Add(Of ILoginService)(New LoginService)
        root.Services.Add(Of IEntityTranslatorService)(New EntityTranslatorService)
        root.Services.Add(Of IEBTMessageTypeService)(New EBTMessageTypeService)
        root.Services.Add(Of ISystemParameterService)(New SystemParameterService)
        root.Services.Add(Of IErrorMessageService)(New ErrorMessageService)
        root.Services.Add(Of ICodeService)(New CodeService)
        root.Services.Add(Of ISystemAdminProxyService)(New SystemAdminProxy)

        Dim shell As ShellForm = root.Items.AddNew(Of ShellForm)()
        For Each initializer As Type In Assembly.Load("TALMEBEXSystemWideEBTMessageLogV").GetTypes().Where(Function(t) t.IsSubclassOf(GetType(ModuleInit)))
            DirectCast(root.Items.AddNew(initializer), ModuleInit).Load()
        Next
        Return shell
    End Function

End Module

Public Class ShellForm : Inherits Form
    Private ReadOnly lstMessages As New ListBox With {.Name = "lstMessages", .Dock = DockStyle.Bottom, .Height = 64}

    <InjectionConstructor()>
    Public Sub New(<ServiceDependency()> ByVal rootWorkItem As WorkItem)
        Me.RootWorkItem = rootWorkItem
        Text = "EBT Shell"
        ClientSize = New Size(1000, 720)

        Dim mainWorkspace As New DeckWorkspace With {.Dock = DockStyle.Fill}
        Dim menu As New MenuStrip
        menu.Items.Add("EBT Message Log Viewer", Nothing, Sub() rootWorkItem.EventTopics("EBT Message Log Viewer").Fire(Me, System.EventArgs.Empty))
        menu.Items.Add("Close", Nothing, Sub() rootWorkItem.EventTopics("Close").Fire(Me, New EventArgs(Of Boolean)(True)))
        Controls.Add(mainWorkspace)
        Controls.Add(lstMessages)
        Controls.Add(menu)
        MainMenuStrip = menu

        rootWorkItem.Workspaces.Add("MainWorkspace", mainWorkspace)
        rootWorkItem.Workspaces.Add("ModalWindows", New ModalWorkspace(Me))
    End Sub

    Public ReadOnly Property RootWorkItem As WorkItem

    ''' <summary>Lists the messages published; an empty list clears them.</summary>
    <EventSubscription("ShowMessages")>
    Public Sub OnShowMessages(ByVal sender As Object, ByVal e As EventArgs(Of ClientList(Of cErrorMessage)))
        lstMessages.Items.Clear()
        For Each message As cErrorMessage In e.Data
            lstMessages.Items.Add(message.PublicErrorDc)
        Next
    End Sub
End Class

''' <summary>Shows each view filling the main window, the newest on top.</summary>
Public Class DeckWorkspace : Inherits Panel : Implements IWorkspace
    Private ReadOnly _smartParts As New List(Of Object)

    Public ReadOnly Property SmartParts As ICollection(Of Object) Implements IWorkspace.SmartParts
        Get
            Return _smartParts
        End Get
    End Property

    Public Overloads Sub Show(ByVal smartPart As Object, ByVal smartPartInfo As Object) Implements IWorkspace.Show
        Dim view As Control = DirectCast(smartPart, Control)
        _smartParts.Add(view)
        view.Dock = DockStyle.Fill
        Controls.Add(view)
        view.BringToFront()
        view.Show()
    End Sub

    Public Sub Close(ByVal smartPart As Object) Implements IWorkspace.Close
        _smartParts.Remove(smartPart)
        Controls.Remove(DirectCast(smartPart, Control))
    End Sub
End Class

''' <summary>Shows each view in a modal dialog titled by its WindowSmartPartInfo, until the view is closed.</summary>
Public Class ModalWorkspace : Implements IWorkspace
    Private ReadOnly _owner As Form
    Private ReadOnly _smartParts As New List(Of Object)

    Public Sub New(ByVal owner As Form)
        _owner = owner
    End Sub

    Public ReadOnly Property SmartParts As ICollection(Of Object) Implements IWorkspace.SmartParts
        Get
            Return _smartParts
        End Get
    End Property

    Public Sub Show(ByVal smartPart As Object, ByVal smartPartInfo As Object) Implements IWorkspace.Show
        Dim view As Control = DirectCast(smartPart, Control)
        Using dialog As New Form With {.Text = DirectCast(smartPartInfo, WindowSmartPartInfo).Title, .ClientSize = view.Size, .ControlBox = False,
                                       .FormBorderStyle = FormBorderStyle.FixedDialog, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent}
            _smartParts.Add(view)
            dialog.Controls.Add(view)
            ' Shown only once the dialog loads, so that Mono's modal loop does not disable the view.
            AddHandler dialog.Load, Sub() view.Show()
            dialog.ShowDialog(_owner)
        End Using
    End Sub

    Public Sub Close(ByVal smartPart As Object) Implements IWorkspace.Close
        _smartParts.Remove(smartPart)
        DirectCast(DirectCast(smartPart, Control).Parent, Form).Close()
    End Sub
End Class
