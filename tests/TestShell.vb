Imports System.Reflection
Imports TALMEBEX.SystemWide.EBTMessageLogViewer

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A test that starts the example shell as its Sub Main does, and drives it as a user would.
''' </summary>
Public MustInherit Class ShellTest : Implements IDisposable

    Protected ReadOnly shell As ShellForm = ShellApplication.Start()

    ''' <summary>Shows the shell and chooses its "EBT Message Log Viewer" menu item.</summary>
    Protected Function OpenViewer() As EBTMessageLogViewer
        shell.Show()
        shell.MainMenuStrip.Items(0).PerformClick()
        Application.DoEvents()
        Return DirectCast(shell.RootWorkItem.Workspaces("MainWorkspace").SmartParts.Last(), EBTMessageLogViewer)
    End Function

    ''' <summary>Searches whole days, counted from today, with the viewer's other criteria as they stand.</summary>
    Protected Shared Sub Search(ByVal viewer As EBTMessageLogViewer, ByVal fromDay As Integer, ByVal toDay As Integer)
        viewer.dtmStartDate.Value = Date.Today.AddDays(fromDay)
        viewer.dtmStartTime.Value = Date.Today
        viewer.dtmEndDate.Value = Date.Today.AddDays(toDay)
        viewer.dtmEndTime.Value = Date.Today.AddSeconds(86399)
        viewer.btnSearch.PerformClick()
    End Sub

    Protected Shared Sub ClickCell(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, New Object() {New DataGridViewCellEventArgs(column, row)})
    End Sub

    ''' <summary>The formatted values of a grid row, in the order of the named columns.</summary>
    Protected Shared Function RowText(ByVal grid As DataGridView, ByVal row As Integer, ParamArray ByVal columns As String()) As String()
        Return columns.Select(Function(c) CStr(grid.Rows(row).Cells(c).FormattedValue)).ToArray()
    End Function

    ''' <summary>The messages that the shell lists.</summary>
    Protected Function ShellMessages() As String()
        Return DirectCast(shell.Controls("lstMessages"), ListBox).Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>
    ''' Runs handle on the next modal dialog, from the dialog's own message loop, since the
    ''' dialog blocks the thread that opened it.
    ''' </summary>
    Protected Shared Sub OnNextDialog(ByVal handle As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                   If dialog IsNot Nothing Then
                                       timer.Dispose()
                                       handle(dialog)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>The text of a message box, as Mono's message box form holds it.</summary>
    Protected Shared Function MessageBoxText(ByVal dialog As Form) As String
        Return CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        shell.Dispose()
    End Sub

End Class
