Imports TALMEBEX.Services.SystemAdministration.BusinessObjects
Imports TALMEBEX.SystemAdminProxyService
Imports TALMEBEX.SystemWide.EBTMessageLogViewer

Public Class SearchTests : Inherits ShellTest

    ''' <summary>Records what a search asks the server for, and finds nothing.</summary>
    Private Class RecordingServer : Implements ISystemAdminProxyService
        ''' <summary>
        ''' These fields keep the last arguments the viewer sent; MessageTypes stays Nothing until a
        ''' search reaches the server.
        ''' </summary>
        Public EconomicUnitNr As Integer
        Public MessageTypes As List(Of String)
        Public OutcomeCodes As List(Of String)

        Public Function GetEBTMessageLogs(ByVal startDt As Date, ByVal startTm As Date, ByVal endDt As Date, ByVal endTm As Date, ByVal economicUnitNr As Integer,
                                          ByVal messageTypes As List(Of String), ByVal outcomeCodes As List(Of String), ByVal maxRows As Integer) As EBTMessageLogReadOnlyDatasetEntity Implements ISystemAdminProxyService.GetEBTMessageLogs
            Me.EconomicUnitNr = economicUnitNr
            Me.MessageTypes = messageTypes
            Me.OutcomeCodes = outcomeCodes
            ' This returns an empty entity, so every search against this server finds no rows.
            Return New EBTMessageLogReadOnlyDatasetEntity
        End Function
    End Class

    Private Function NewPresenter() As EBTMessageLogViewerPresenter
        Return shell.RootWorkItem.Items.AddNew(Of EBTMessageLogViewerPresenter)()
    End Function

    <Fact>
    Public Sub SearchFromTheViewListsTheMatchesNewestFirst()
        Dim viewer As EBTMessageLogViewer = OpenViewer()
        ' Checking Success adds S to the default outcomes. That brings the 100234 message into
        ' yesterday's results beside the two with an empty or Abnormal outcome.
        viewer.chkSuccess.Checked = True

        Search(viewer, -1, -1)

        Dim grid As DataGridView = viewer.grdEBTMessageLog
        Dim yesterday As String = Date.Today.AddDays(-1).ToString("MM/dd/yyyy ")
        Assert.Equal(3, grid.Rows.Count)
        ' Rows are newest first: 07:45 PM, 02:02:11 PM, then 11:30 AM. The 100518 message has no
        ' disposition, so its cell is empty.
        Assert.Equal({"100518", "Card Issuance", yesterday & "07:45:00 PM", ""}, RowText(grid, 0, "ColEUNumber", "MessageType", "MsgDtAndTime", "ColDisposition"))
        Assert.Equal({"100777", "Account Setup", yesterday & "02:02:11 PM", "Abnormal"}, RowText(grid, 1, "ColEUNumber", "MessageType", "MsgDtAndTime", "ColDisposition"))
        Assert.Equal({"100234", "Benefit Authorization", yesterday & "11:30:00 AM", "Success"}, RowText(grid, 2, "ColEUNumber", "MessageType", "MsgDtAndTime", "ColDisposition"))
        ' SystemAdminProxy sets the latest disposition time to the largest response time: of
        ' 11:30:04, 11:35:10 and 11:41:22, it keeps 11:41:22.
        Assert.Equal(Date.Today.AddDays(-1).AddHours(11).AddMinutes(41).AddSeconds(22), grid.Rows(2).Cells("LatestDispositionDateTime").Value)
        Assert.Empty(ShellMessages())
    End Sub

    <Fact>
    Public Sub ValidateNamesEachMissingDateAndRejectsAStartAfterTheEnd()
        Dim presenter = NewPresenter()
        Dim noon As Date = Date.Today.AddHours(12)

        ' Date.MinValue counts as no date, and each missing date gets its own message, start
        ' first, then end.
        Assert.False(presenter.Validate(Date.MinValue, noon, Date.MinValue, noon))
        Assert.Equal({"Start Date is required.", "End Date is required."}, ShellMessages())

        ' Also in a zone ahead of UTC, where midnight of the first day lies before any UTC time.
        Environment.SetEnvironmentVariable("TZ", "Asia/Tokyo")
        ' TZ is read again only after the caches are reset, so the Tokyo zone applies to the calls
        ' below.
        ResetTimeZone()
        Try
            Assert.False(presenter.Validate(Date.MinValue, Date.Today, Date.Today, noon))
            Assert.Equal({"Start Date is required."}, ShellMessages())
        Finally
            ' Finally restores the machine's zone even when an assertion fails, so later tests do
            ' not run in Tokyo time.
            Environment.SetEnvironmentVariable("TZ", Nothing)
            ResetTimeZone()
        End Try

        ' The end lies one minute before the start on the same day, which already fails; equal
        ' times, checked below, pass.
        Assert.False(presenter.Validate(Date.Today, noon, Date.Today, noon.AddMinutes(-1)))
        Assert.Equal({"The start date and time must not be later than the end date and time."}, ShellMessages())

        Assert.True(presenter.Validate(Date.Today, noon, Date.Today, noon))
        ' The passing call clears the message that the failing one left.
        Assert.Empty(ShellMessages())
    End Sub

    ''' <summary>Makes TimeZone.CurrentTimeZone read the TZ variable again, which Mono otherwise keeps for a minute.</summary>
    Private Shared Sub ResetTimeZone()
        ' ClearCachedData drops TimeZoneInfo's cached local zone.
        TimeZoneInfo.ClearCachedData()
        ' This calls Mono's private static TimeZone.ResetTimeZone. Where no such method exists,
        ' GetMethod gives Nothing and Invoke throws NullReferenceException.
        GetType(TimeZone).GetMethod("ResetTimeZone", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, Nothing)
    End Sub

    <Fact>
    Public Sub AnEconomicUnitThatIsNoIntegerIsReportedAndNoSearchRuns()
        Dim server As New RecordingServer
        shell.RootWorkItem.Services.Add(Of ISystemAdminProxyService)(server)
        Dim viewer As EBTMessageLogViewer = OpenViewer()
        Dim texts As New List(Of String)

        ' One entry has a letter O among the digits, and the other exceeds Integer.MaxValue
        ' (2147483647), so both fail to parse as Integer.
        For Each entered As String In {"10O234", "3000000000"}
            viewer.txtEconomicUnit.Text = entered
            ' The error shows in a modal message box, so each search needs its handler registered
            ' first to close that box.
            OnNextDialog(Sub(dialog)
                             texts.Add(MessageBoxText(dialog))
                             dialog.Close()
                         End Sub)
            Search(viewer, -1, 0)
        Next

        Assert.Equal({"Economic Unit Number must be a whole number.", "Economic Unit Number must be a whole number."}, texts)
        ' Nothing reached the server, since any call would have set MessageTypes.
        Assert.Null(server.MessageTypes)
    End Sub

    <Fact>
    Public Sub AStartAfterTheEndLeavesTheGridAsItWas()
        Dim viewer As EBTMessageLogViewer = OpenViewer()
        Search(viewer, -1, -1)

        ' Start day 0 is after end day -1, so validation fails before any search runs and the two
        ' rows found earlier stay.
        Search(viewer, 0, -1)

        Assert.Equal(2, viewer.grdEBTMessageLog.Rows.Count)
        Assert.Equal({"The start date and time must not be later than the end date and time."}, ShellMessages())
    End Sub

    <Fact>
    Public Sub MoreMatchesThanTheLimitKeepTheNewestAndShow9101()
        Dim activeTypes As New List(Of String) From {"ACCT", "BENA", "CARD", "PINC"}

        ' The dates and times combine to run from five days ago at 00:00 through today at
        ' 23:59:59, since 86399 seconds is one second short of a day.
        Dim found = NewPresenter().GetEBTMessages(Date.Today.AddDays(-5), Date.Today, Date.Today, Date.Today.AddSeconds(86399), activeTypes, True, True, True, False, -1)

        ' SystemAdminProxy orders by sent time, newest first, before taking maxRows, so the ten
        ' rows kept are the newest.
        Assert.Equal(10, found.cEBTMessageLogList.Count)
        Assert.Equal(found.cEBTMessageLogList.OrderByDescending(Function(m) m.EBTMessageDt), found.cEBTMessageLogList)
        ' DateTime gives the clock time without the offset, so it compares directly with local
        ' dates built from Date.Today.
        Assert.Equal(Date.Today.AddHours(2), found.cEBTMessageLogList.First().EBTMessageDt.DateTime)
        Assert.Equal(Date.Today.AddDays(-3).AddHours(8).AddMinutes(20), found.cEBTMessageLogList.Last().EBTMessageDt.DateTime)
        Assert.Equal({"More EBT messages match than can be shown; only the newest are listed. Narrow the search."}, ShellMessages())
    End Sub

    <Fact>
    Public Sub NoMatchEmptiesTheGridAndShows9032()
        Dim viewer As EBTMessageLogViewer = OpenViewer()
        Search(viewer, -1, -1)

        ' Day 1 is tomorrow, where nothing is found, so the grid that held two rows is emptied.
        Search(viewer, 1, 1)

        Assert.Equal(0, viewer.grdEBTMessageLog.Rows.Count)
        Assert.Equal({"No EBT messages match the search criteria."}, ShellMessages())
    End Sub

    <Fact>
    Public Sub TheOutcomeBoxesAddTheirCodesBesideTheEmptyOne()
        Dim server As New RecordingServer
        shell.RootWorkItem.Services.Add(Of ISystemAdminProxyService)(server)
        Dim viewer As EBTMessageLogViewer = OpenViewer()

        Search(viewer, -1, 0)
        ' The empty code is sent in every case here; Abnormal and Timeout, checked by default, add
        ' A and T.
        Assert.Equal({"", "A", "T"}, server.OutcomeCodes)

        viewer.chkAbnormal.Checked = False
        viewer.chkTimeout.Checked = False
        Search(viewer, -1, 0)
        Assert.Equal({""}, server.OutcomeCodes)

        viewer.chkSuccess.Checked = True
        Search(viewer, -1, 0)
        Assert.Equal({"", "S"}, server.OutcomeCodes)
    End Sub

    <Fact>
    Public Sub TheBlankTypeSearchesEveryActiveTypeAndAChosenTypeOnlyItself()
        Dim server As New RecordingServer
        shell.RootWorkItem.Services.Add(Of ISystemAdminProxyService)(server)
        Dim viewer As EBTMessageLogViewer = OpenViewer()

        Search(viewer, -1, 0)
        ' The blank type expands to the blank code plus each active non-query type, and a blank
        ' economic unit is sent as -1.
        Assert.Equal({"", "ACCT", "BENA", "CARD", "PINC"}, server.MessageTypes)
        Assert.Equal(-1, server.EconomicUnitNr)

        viewer.chkIncludeQueryMessageTypes.Checked = True
        Search(viewer, -1, 0)
        Assert.Equal({"", "ACCT", "BENA", "CARD", "PINC", "TRNQ", "BALQ"}, server.MessageTypes)

        viewer.cboMessageType.SelectedValue = "CARD"
        ' The surrounding spaces are trimmed away, and the number 100234 is sent.
        viewer.txtEconomicUnit.Text = " 100234 "
        Search(viewer, -1, 0)
        Assert.Equal({"CARD"}, server.MessageTypes)
        Assert.Equal(100234, server.EconomicUnitNr)
    End Sub

End Class
