Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.Services.SystemAdministration.BusinessObjects
Imports TALMEBEX.SystemWide.EBTMessageLogViewer
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities

Public Class ModuleTests : Inherits ShellTest

    <Fact>
    Public Sub LoadingTheModuleRegistersTheTranslatorsThatTranslateTheServersResult()
        Dim sent As New DateTimeOffset(2026, 3, 2, 10, 0, 0, TimeSpan.FromHours(-5))
        Dim source As New EBTMessageLogReadOnlyDatasetEntity
        source.EBTMessageLogList.Add(New EBTMessageLogReadOnly With {
            .EconomicUnitNr = 100234, .EBTMessageTypeDc = "Card Issuance", .EBTMessageDt = sent, .LatestDisposition = "Success",
            .LatestDispositionDt = sent.AddMinutes(5), .EBTMessageContentsXML = "<Card/>",
            .EBTMessageLogResponseList = New List(Of EBTMessageLogResponse) From {
                New EBTMessageLogResponse With {.DispositionCd = "A", .DispositionDt = sent.AddMinutes(1), .EBTHostReturnCd = "05", .UserName = "jsmith", .EBTMessageResponseContentsXML = "<R1/>"},
                New EBTMessageLogResponse With {.DispositionCd = "S", .DispositionDt = sent.AddMinutes(5), .ResendDt = sent.AddMinutes(4), .EBTHostReturnCd = "00", .UserName = "mjones"}}})

        Dim result = shell.RootWorkItem.Services.Get(Of IEntityTranslatorService)().Translate(Of cEBTMessageLogDatasetEntity)(source)

        Dim message As cEBTMessageLogReadOnly = Assert.Single(result.cEBTMessageLogList)
        Assert.Equal({"100234", "Card Issuance", "Success", "<Card/>"}, {message.EconomicUnitNr.ToString(), message.EBTMessageTypeDc, message.LatestDisposition, message.EBTMessageContentsXML})
        ' DateTimeOffset equality compares instants, so this passes whether the translator keeps
        ' the -05:00 offset or converts it.
        Assert.Equal(sent, message.EBTMessageDt)
        ' The translated latest disposition is local clock time: 10:05 at -05:00 becomes whatever
        ' the machine's zone shows for that instant.
        Assert.Equal(sent.AddMinutes(5).LocalDateTime, message.latestDispositionLocalTm.Value)
        ' The second response has no contents, and & treats Nothing as empty, so its text ends in
        ' a space either way.
        Assert.Equal({"A 05 jsmith <R1/>", "S 00 mjones "}, message.cEBTMessageLogResponseList.Select(Function(r) r.DispositionCd & " " & r.EBTHostReturnCd & " " & r.UserName & " " & r.EBTMessageResponseContentsXML))
        ' A missing resend time becomes Date.MinValue, and a resend time that is present is
        ' converted to local time like the others.
        Assert.Equal({Date.MinValue, sent.AddMinutes(4).LocalDateTime}, message.cEBTMessageLogResponseList.Select(Function(r) r.ResendDt))
        ' MessageDtTime carries the response's disposition time, 10:01 at -05:00, converted to
        ' local time.
        Assert.Equal(sent.AddMinutes(1).LocalDateTime, message.cEBTMessageLogResponseList(0).MessageDtTime)
    End Sub

    <Fact>
    Public Sub TheMenuItemShowsTheViewerWithActiveTypesAndTheLastDay()
        Dim viewer As EBTMessageLogViewer = OpenViewer()

        Assert.True(viewer.Visible)
        ' By default the list holds a blank entry plus the active types that are not queries,
        ' shown by their descriptions.
        Assert.Equal({"", "Account Setup", "Benefit Authorization", "Card Issuance", "PIN Change"}, viewer.cboMessageType.Items.Cast(Of Object)().Select(Function(t) viewer.cboMessageType.GetItemText(t)))
        Assert.Equal(Date.Today.AddDays(-1), viewer.dtmStartDate.Value.Date)
        Assert.Equal(Date.Today, viewer.dtmEndDate.Value.Date)

        viewer.chkIncludeQueryMessageTypes.Checked = True
        ' Checking the box rebuilds the list with the active query types TRNQ and BALQ after the
        ' others; the inactive ACCQ stays out.
        Assert.Equal({"", "ACCT", "BENA", "CARD", "PINC", "TRNQ", "BALQ"}, viewer.cboMessageType.Items.Cast(Of Object)().Select(Function(t) CStr(t.EBTMessageTypeCd)))
        viewer.chkIncludeQueryMessageTypes.Checked = False
        ' Unchecking rebuilds the list back to the blank entry and the four types.
        Assert.Equal(5, viewer.cboMessageType.Items.Count)
    End Sub

    <Fact>
    Public Sub TypeListsLeaveOutQueryTypesWhenFilteredAndInactiveTypesWhenActive()
        Dim presenter = shell.RootWorkItem.Items.AddNew(Of EBTMessageLogViewerPresenter)()
        Dim codes = Function(types As IEnumerable(Of TALMEBEX.EBTMessageTypeController.Interface.BusinessEntities.cEBTMessageTypeCode)) String.Join(" ", types.Select(Function(t) t.EBTMessageTypeCd))

        ' The leading space is the blank first entry's code. False keeps the query types, while
        ' True drops TRNQ, ACCQ and BALQ.
        Assert.Equal(" ACCT ADDR BENA CARD PINC TRNQ ACCQ BALQ", codes(presenter.GetEBTMessageTypes(False)))
        Assert.Equal(" ACCT ADDR BENA CARD PINC", codes(presenter.GetEBTMessageTypes(True)))
        ' The active lists leave out ADDR and ACCQ, which appear only in the full lists.
        Assert.Equal(" ACCT BENA CARD PINC TRNQ BALQ", codes(presenter.GetActiveEBTMessageTypes(False)))
        Assert.Equal(" ACCT BENA CARD PINC", codes(presenter.GetActiveEBTMessageTypes(True)))
    End Sub

End Class
