Imports TALMEBEX.SystemWide.EBTMessageLogViewer

Public Class ResponsePopupTests : Inherits ShellTest

    <Fact>
    Public Sub TheDetailsLinkListsTheResponsesNewestFirstWithTheirTexts()
        Dim viewer As EBTMessageLogViewer = OpenViewer()
        viewer.chkSuccess.Checked = True
        ' With Success checked, row 2 of yesterday's results is the 100234 message, and column 6
        ' is its details link.
        Search(viewer, -1, -1)
        Dim title As String = Nothing, header As String() = Nothing, rows As New List(Of String()), responses As New List(Of String)
        Dim popup As MessageLogResponsePopup = Nothing
        ' Everything is read inside the handler, while the dialog is still open and its grid is
        ' bound.
        OnNextDialog(Sub(dialog)
                         title = dialog.Text
                         popup = DirectCast(dialog.Controls(0), MessageLogResponsePopup)
                         header = {popup.lblEU.Text, popup.lblMsgType.Text, popup.lblMsgDtTime.Text, popup.lblLatestDisposition.Text}
                         For row As Integer = 0 To popup.DataGridView1.Rows.Count - 1
                             rows.Add(RowText(popup.DataGridView1, row, "ResendDtDateDataGridViewTextBoxColumn", "DispositionDtDateDataGridViewTextBoxColumn",
                                              "DispositionCdDataGridViewTextBoxColumn", "EBTHostReturnCdDataGridViewTextBoxColumn", "colUserID"))
                         Next
                         responses.Add(popup.txtResponse.Text)
                         ' Moving the binding source to position 2 makes txtResponse show the text
                         ' of the third and oldest response.
                         popup.bsResponse.Position = 2
                         responses.Add(popup.txtResponse.Text)
                         popup.btnClose.PerformClick()
                     End Sub)

        ClickCell(viewer.grdEBTMessageLog, 6, 2)

        ' Dates show as MM/dd/yyyy with a 12-hour time, so the expected texts are built from
        ' yesterday in that form.
        Dim yesterday As String = Date.Today.AddDays(-1).ToString("MM/dd/yyyy ")
        Assert.Equal("EBT Message Log Responses", title)
        Assert.Equal({"100234", "Benefit Authorization", yesterday & "11:30:00 AM", "Success"}, header)
        ' Rows run newest first by disposition time (11:41:22, 11:35:10, then 11:30:04), and the
        ' disposition column shows words such as Success.
        Assert.Equal({yesterday & "11:41:20 AM", yesterday & "11:41:22 AM", "Success", "00", "mjones"}, rows(0))
        Assert.Equal({yesterday & "11:35:00 AM", yesterday & "11:35:10 AM", "Timeout", "96", "jsmith"}, rows(1))
        Assert.Equal({yesterday & "11:30:00 AM", yesterday & "11:30:04 AM", "Abnormal", "05", "jsmith"}, rows(2))
        Assert.Contains("  <AuthorizationNr>A55012</AuthorizationNr>", responses(0))
        Assert.Contains("  <Reason>Do not honor</Reason>", responses(1))
        ' Close must dispose the popup and drop it from ModalWindows.
        Assert.True(popup.IsDisposed)
        Assert.Empty(shell.RootWorkItem.Workspaces("ModalWindows").SmartParts)

        ' Searching again after the popup has closed still lists the same three rows.
        Search(viewer, -1, -1)
        Assert.Equal(3, viewer.grdEBTMessageLog.Rows.Count)
    End Sub

    <Fact>
    Public Sub AResponseWithoutXmlShowsNoXmlRatherThanTheRowBefore()
        Dim viewer As EBTMessageLogViewer = OpenViewer()
        ' Day -2 to day -2 limits the search to two days ago, where row 0 has a response without
        ' XML.
        Search(viewer, -2, -2)
        Dim responses As New List(Of String)
        OnNextDialog(Sub(dialog)
                         Dim popup As MessageLogResponsePopup = DirectCast(dialog.Controls(0), MessageLogResponsePopup)
                         ' Moving from position 1, which has XML, to position 0, which has none,
                         ' checks that the box is emptied rather than keeping the previous text.
                         popup.bsResponse.Position = 1
                         responses.Add(popup.txtResponse.Text)
                         popup.bsResponse.Position = 0
                         responses.Add(popup.txtResponse.Text)
                         popup.btnClose.PerformClick()
                     End Sub)

        ClickCell(viewer.grdEBTMessageLog, 6, 0)

        Assert.Contains("<Reason>Host unavailable</Reason>", responses(0))
        Assert.Equal("", responses(1))
    End Sub

    <Fact>
    Public Sub AMessageWithoutResponsesSaysSoAndOpensNoPopup()
        Dim viewer As EBTMessageLogViewer = OpenViewer()
        Search(viewer, -1, -1)
        Dim text As String = Nothing
        OnNextDialog(Sub(dialog)
                         text = MessageBoxText(dialog)
                         dialog.Close()
                     End Sub)

        ' Row 0 of yesterday's default search is the 100518 Card Issuance message. It has an empty
        ' disposition and no responses to list.
        ClickCell(viewer.grdEBTMessageLog, 6, 0)

        Assert.Equal("Response List is not available", text)
        Assert.Empty(shell.RootWorkItem.Workspaces("ModalWindows").SmartParts)
    End Sub

End Class
