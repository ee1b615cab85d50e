Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.SystemWide.EBTMessageLogViewer

Public Class CloseViewerTests : Inherits ShellTest

    <Fact>
    Public Sub CloseClosesAndDisposesTheViewerAndANewOneOpensAfterwards()
        Dim viewer As EBTMessageLogViewer = OpenViewer()
        ' Start day 0 lies after end day -1. That search leaves the start-after-end message in the
        ' shell, and the Close below must clear it.
        Search(viewer, 0, -1)
        Dim mainWorkspace = shell.RootWorkItem.Workspaces("MainWorkspace")

        shell.RootWorkItem.EventTopics("Close").Fire(shell, New EventArgs(Of Boolean)(True))

        Assert.True(viewer.IsDisposed)
        Assert.Empty(mainWorkspace.SmartParts)
        Assert.Empty(ShellMessages())

        ' With no viewer open, Close must leave the shell's messages alone, so this note survives
        ' the second Close.
        Dim note As New ClientList(Of cErrorMessage) From {New cErrorMessage With {.PublicErrorDc = "kept"}}
        shell.RootWorkItem.EventTopics("ShowMessages").Fire(shell, New EventArgs(Of ClientList(Of cErrorMessage))(note))
        shell.RootWorkItem.EventTopics("Close").Fire(shell, New EventArgs(Of Boolean)(True))
        Assert.Equal({"kept"}, ShellMessages())

        Dim reopened As EBTMessageLogViewer = OpenViewer()
        Search(reopened, -1, -1)
        ' A new viewer starts with Success unchecked, so yesterday's search finds only the two
        ' rows with an empty or Abnormal outcome.
        Assert.Equal(2, reopened.grdEBTMessageLog.Rows.Count)

        shell.RootWorkItem.EventTopics("CloseYourView").Fire(shell, New EventArgs(Of Boolean)(True))
        Assert.True(reopened.IsDisposed)
    End Sub

End Class
