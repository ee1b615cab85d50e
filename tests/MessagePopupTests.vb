Imports TALMEBEX.SystemWide.EBTMessageLogViewer

Public Class MessagePopupTests : Inherits ShellTest

    <Fact>
    Public Sub TheMessageLinkShowsTheXmlIndentedWithEveryUserNameAndPasswordMasked()
        Dim viewer As EBTMessageLogViewer = OpenViewer()
        ' Checking Success adds the S outcome. Row 2 of yesterday's three rows is then the 100234
        ' Benefit Authorization message, and row 1 is the 100777 Account Setup one.
        viewer.chkSuccess.Checked = True
        Search(viewer, -1, -1)
        Dim title As String = Nothing, xml As String = Nothing, popup As MessageLogPopup = Nothing
        ' The popup opens through ShowDialog, which blocks until the dialog closes, so this
        ' handler must close the popup itself.
        OnNextDialog(Sub(dialog)
                         title = dialog.Text
                         popup = DirectCast(dialog.Controls(0), MessageLogPopup)
                         xml = popup.CardXMLValue.Text
                         popup.btnClose.PerformClick()
                     End Sub)

        ClickCell(viewer.grdEBTMessageLog, 0, 2)

        Assert.Equal("EBT Message Contents", title)
        ' Splitting on both masks gives one more piece than there are masks, so 4 means four
        ' masked elements in all.
        Assert.Equal(4, xml.Split({"<Username>*****</Username>", "<Password>*****</Password>"}, StringSplitOptions.None).Length - 1)
        Assert.DoesNotContain("caseworker01", xml)
        Assert.DoesNotContain("Spring#19", xml)
        ' The first four lines show two spaces per nesting level, from the root EBTRequest down to
        ' the masked Username at six spaces.
        Assert.Equal({"<EBTRequest>", "  <Header>", "    <Credentials>", "      <Username>*****</Username>"}, xml.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Take(4))
        Assert.Contains("        <Password>*****</Password>", xml)
        Assert.True(popup.IsDisposed)
        ' Closing the popup must also drop it from the ModalWindows workspace, so nothing is left
        ' there.
        Assert.Null(shell.RootWorkItem.Workspaces("ModalWindows").SmartParts.FirstOrDefault())

        OnNextDialog(Sub(dialog)
                         xml = DirectCast(dialog.Controls(0), MessageLogPopup).CardXMLValue.Text
                         DirectCast(dialog.Controls(0), MessageLogPopup).btnClose.PerformClick()
                     End Sub)
        ClickCell(viewer.grdEBTMessageLog, 0, 1)
        Assert.Contains("<EconomicUnitNr>100777</EconomicUnitNr>", xml)
    End Sub

    <Fact>
    Public Sub AMessageWithoutXmlSaysSoAndOpensNoPopup()
        Dim viewer As EBTMessageLogViewer = OpenViewer()
        Search(viewer, 0, 0)
        Dim text As String = Nothing
        OnNextDialog(Sub(dialog)
                         text = MessageBoxText(dialog)
                         dialog.Close()
                     End Sub)

        ClickCell(viewer.grdEBTMessageLog, 0, 0)

        Assert.Equal("Message Xml is not available", text)
        Assert.Empty(shell.RootWorkItem.Workspaces("ModalWindows").SmartParts)
    End Sub

End Class
