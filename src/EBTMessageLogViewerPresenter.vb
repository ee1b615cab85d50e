Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.EBTMessageTypeController.Interface.Services
Imports TALMEBEX.EBTMessageTypeController.Interface.BusinessEntities
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities
Imports TALMEBEX.SystemParameterController.Interface.BusinessEntities
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.SystemParameterController.Interface.Services
Imports TALMEBEX.ErrorMessageController.Interface.Services

Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.SystemAdminProxyService
Imports TALMEBEX.Services.SystemAdministration.BusinessObjects
Imports TALMEBEX.Infrastructure.Interface.Services
Imports System.Collections.Generic
Imports System.Linq
Imports System.Windows.Forms

Imports System.Xml


Public Class EBTMessageLogViewerPresenter
    Inherits Presenter(Of IEBTMessageLogViewer)

    Private _ebtMessageTypeService As IEBTMessageTypeService
    Private _allEBTMessageTypes As ClientList(Of cEBTMessageTypeCode)
    Private _activeEBTMessageTypes As ClientList(Of cEBTMessageTypeCode)
    Private _systemAdminService As ISystemAdminProxyService
    Private _translator As IEntityTranslatorService


    Private _EBTMessages As cEBTMessageLogDatasetEntity
    Private _sysParamService As ISystemParameterService
    Private _errorService As IErrorMessageService


    'XML Response events
    <EventPublication("Message Log Viewer Popup", PublicationScope.Global)> Public Event LoadEBTMessageLogViewerPopUp As EventHandler(Of EventArgs(Of String))
    <EventPublication("Response List PopUp", PublicationScope.Global)> Public Event LoadResponseListPopUp As EventHandler(Of EventArgs(Of Long, String, DateTimeOffset, String, ClientList(Of cEBTMessageLogResponse)))
    <EventPublication("ShowMessages", PublicationScope.Global)> Public Event SendMessages As EventHandler(Of EventArgs(Of ClientList(Of cErrorMessage)))

    Public ReadOnly Property EBTMessageEntity() As cEBTMessageLogDatasetEntity
        Get
            ' Created lazily so callers get an empty entity, not Nothing, before the first search.
            If IsNothing(_EBTMessages) Then
                _EBTMessages = New cEBTMessageLogDatasetEntity
            End If

            Return _EBTMessages
        End Get
    End Property


    Public ReadOnly Property AllMessageTypes() As ClientList(Of cEBTMessageTypeCode)
        Get
            ' Loads the unfiltered list only on first access. A later GetEBTMessageTypes(True)
            ' call replaces the cached field, so this property then returns the filtered list.
            If _allEBTMessageTypes Is Nothing Then
                GetEBTMessageTypes(False)
            End If

            Return _allEBTMessageTypes
        End Get

    End Property

    Public Sub New(<ServiceDependency()> systemAdminService As ISystemAdminProxyService, <ServiceDependency()> translator As IEntityTranslatorService)
        _translator = translator
        _systemAdminService = systemAdminService
    End Sub

    <ServiceDependency()> _
    Public WriteOnly Property EBTMessageTypeService() As IEBTMessageTypeService
        Set(ByVal Value As IEBTMessageTypeService)
            _ebtMessageTypeService = Value
        End Set
    End Property


    <ServiceDependency()> _
    Public WriteOnly Property SysParamService() As ISystemParameterService
        Set(ByVal Value As ISystemParameterService)
            _sysParamService = Value
        End Set
    End Property

    <ServiceDependency()> _
    Public WriteOnly Property ErrorMessageService() As IErrorMessageService
        Set(ByVal Value As IErrorMessageService)
            _errorService = Value
        End Set
    End Property


    Public Overrides Sub OnViewReady()
        MyBase.OnViewReady()
        View.BindEBTMessageTypes(True)
        ShowSystemMessage()


    End Sub

    'Taking care of unsubscription to the events when the form is closed.
    Public Sub OnCloseView()
        ' The base close runs first. The system message is removed and the view is disposed before
        ' the presenter disposes itself.
        MyBase.CloseView()

        RemoveSystemMessage()
        If TypeOf View Is IDisposable Then
            DirectCast(View, IDisposable).Dispose()
        End If
        Me.Dispose()
    End Sub


    'Procedure to close yourself
    Private Sub CloseMyView(ByVal e As EventArgs(Of Boolean))
        OnCloseView()
    End Sub


    ''' <summary>
    ''' Both the "CloseYourView" and "Close" events end in the same OnCloseView path. The Boolean
    ''' argument is not used.
    ''' </summary>
    <EventSubscription("CloseYourView", Thread:=ThreadOption.UserInterface)> Public Sub OnCloseMyView(ByVal sender As Object, ByVal e As EventArgs(Of Boolean))
        CloseMyView(e)
    End Sub

    <EventSubscription("Close", Thread:=ThreadOption.UserInterface)> Public Sub OnClose(ByVal sender As Object, ByVal e As EventArgs(Of Boolean))
        CloseMyView(e)

    End Sub

    ''' <summary>
    ''' This method returns all the EBTMessages
    ''' </summary>
    ''' <param name="filterMsgTypes">If set to True returns only the filtered message types</param>
    ''' <returns>Returns EBTMessageTypes</returns>
    Public Function GetEBTMessageTypes(ByVal filterMsgTypes As Boolean) As ClientList(Of cEBTMessageTypeCode)

        ' Only the second service argument differs from GetActiveEBTMessageTypes. The result
        ' replaces the cached list that AllMessageTypes returns.
        _allEBTMessageTypes = _ebtMessageTypeService.GetEBTMessageTypes(True, False)

        If filterMsgTypes Then
            Dim filteredMsgTypes As New ClientList(Of cEBTMessageTypeCode)
            ' Keeps only types whose MessageQueryIn is False. The filtered list then replaces the
            ' cached one.
            _allEBTMessageTypes.FindIntheList(New Hashtable From {{"MessageQueryIn", False}}, filteredMsgTypes)
            _allEBTMessageTypes = filteredMsgTypes
        End If


        ' Sorted by DisplaySeqNr ascending so the view lists types in their configured order.
        _allEBTMessageTypes.SortList("DisplaySeqNr", System.ComponentModel.ListSortDirection.Ascending)
        Return _allEBTMessageTypes
    End Function

    ''' <summary>
    ''' This method returns all the Active EBTMessages
    ''' </summary>
    ''' <param name="filterMsgTypes">If set to True returns only the filtered message types</param>
    ''' <returns>Returns EBTMessageTypes</returns>
    Public Function GetActiveEBTMessageTypes(ByVal filterMsgTypes As Boolean) As ClientList(Of cEBTMessageTypeCode)

        ' Cached separately from _allEBTMessageTypes, so loading active types never changes
        ' AllMessageTypes.
        _activeEBTMessageTypes = _ebtMessageTypeService.GetEBTMessageTypes(True, True)

        If filterMsgTypes Then
            Dim filteredMsgTypes As New ClientList(Of cEBTMessageTypeCode)
            _activeEBTMessageTypes.FindIntheList(New Hashtable From {{"MessageQueryIn", False}}, filteredMsgTypes)
            _activeEBTMessageTypes = filteredMsgTypes
        End If


        _activeEBTMessageTypes.SortList("DisplaySeqNr", System.ComponentModel.ListSortDirection.Ascending)
        Return _activeEBTMessageTypes
    End Function

    ''' <summary>
    ''' Returns the EBT message log
    ''' </summary>
    ''' <param name="messageTypes">list of message type codes</param>
    Public Function GetEBTMessages(ByVal startdt As Date, ByVal starttm As Date, ByVal endDt As Date, ByVal endTm As Date,
                                   ByVal messageTypes As List(Of String), ByVal abnormal As Boolean, ByVal timeout As Boolean,
                                   ByVal success As Boolean, ByVal includeQueryTypes As Boolean, ByVal economicUnitNr As Long) As cEBTMessageLogDatasetEntity

        Dim p_MsgStartdt As DateTimeOffset
        Dim p_MsgEndDt As DateTimeOffset
        Dim outcomeCodes As List(Of String) = New List(Of String)
        Dim messages As New ClientList(Of cErrorMessage) 'Creating an object for error/info messages


        'Converting the user specified start date to UTC Start Date
        p_MsgStartdt = New DateTimeOffset(startdt.Year, startdt.Month, startdt.Day, starttm.Hour, starttm.Minute, starttm.Second,
                                            TimeZone.CurrentTimeZone.GetUtcOffset(New Date(startdt.Year, startdt.Month, startdt.Day)))

        'Converting the user specified Enddate to UTC End date
        p_MsgEndDt = New DateTimeOffset(endDt.Year, endDt.Month, endDt.Day, endTm.Hour, endTm.Minute, endTm.Second,
                                         TimeZone.CurrentTimeZone.GetUtcOffset(New Date(endDt.Year, endDt.Month, endDt.Day)))


        'Outcome codes
        outcomeCodes.Add(String.Empty)

        ' The outcome list always holds an empty-string entry first, so it is never empty even when
        ' no outcome box is checked. Each checked outcome adds its one-letter code after it.
        If abnormal Then
            outcomeCodes.Add("A")
        End If

        If timeout Then
            outcomeCodes.Add("T")
        End If

        If success Then
            outcomeCodes.Add("S")
        End If

        ''call service class and get list of records based on search criteria
        Dim ebtMessageLogsDomain As EBTMessageLogReadOnlyDatasetEntity

        ' Falls back to 100 when the system parameter has no integer value.
        Dim thresholdValue = 100
        Dim maxThresholdSysParam As cSystemParameter = _sysParamService.GetSystemParameter("EBT.EBTMessageLogMaxSearchResults")

        If maxThresholdSysParam.IntegerValue IsNot Nothing Then
            thresholdValue = maxThresholdSysParam.IntegerValue.Value
        End If

        ' One row more than the limit is requested so that overflow can be detected. With a limit
        ' of 100, the service is asked for 101 rows. If 101 come back, only 100 are shown and
        ' message 9101 is raised. Economic unit numbers above Integer.MaxValue throw
        ' OverflowException in CInt.
        ebtMessageLogsDomain = _systemAdminService.GetEBTMessageLogs(startdt, starttm, endDt, endTm, CInt(economicUnitNr), messageTypes, outcomeCodes, thresholdValue + 1)

        'translate the ebtMessagesDb to presentation layer datasetEntity
        _EBTMessages = _translator.Translate(Of cEBTMessageLogDatasetEntity)(ebtMessageLogsDomain)

        'Sorting the EBTMessageLog object based on EBTMessageDt and adding only rows that are required
        Dim sortedEBTMessages As List(Of cEBTMessageLogReadOnly) = _EBTMessages.cEBTMessageLogList.OrderByDescending(Function(x) x.EBTMessageDt).ToList

        'Clearing the data view
        _EBTMessages.cEBTMessageLogList.Clear()


        'checking if filter results had any records
        If sortedEBTMessages.Count > 0 Then
            'if number of records returned are greater than allowed threshold only add threshold number of records to the collection
            'display message to user about record count
            If sortedEBTMessages.Count > thresholdValue Then
                'copy upto threshold number of records only
                For ctr As Integer = 0 To (thresholdValue - 1)
                    ' The list is sorted newest first, so truncating keeps the most recent
                    ' thresholdValue messages and drops the oldest.
                    _EBTMessages.cEBTMessageLogList.Add(sortedEBTMessages(ctr))
                Next

                'show message to user to limit the search
                Dim searchOverflowErrorMessage As cErrorMessage = _errorService.GetErrorMessage(9101)
                messages.Add(searchOverflowErrorMessage)
            Else
                'no threshold search limit exceeded, so copy all serach results to data view
                _EBTMessages.cEBTMessageLogList.AddRange(sortedEBTMessages)
            End If

        Else
            'show information to user saying no records found for search criteria
            Dim noSearchresultMessage As cErrorMessage = _errorService.GetErrorMessage(9032)
            messages.Add(noSearchresultMessage)

        End If

        ' Messages are raised only when there is something to report. Validate raises its list
        ' even when it is empty.
        If messages.Count > 0 Then
            RaiseEvent SendMessages(Me, New EventArgs(Of ClientList(Of cErrorMessage))(messages))
        End If

        Return _EBTMessages

    End Function

    ''' <summary>
    ''' Displays XML in a new pop up
    ''' </summary>
    ''' <param name="row">Row Number</param>
    Public Sub LoadXMLPopup(ByVal row As Integer)
        Dim xmlString As String
        Dim eBTMessageLogReadOnly As cEBTMessageLogReadOnly
        Dim xnodes As XmlNodeList
        Dim passwordNode As System.Xml.XmlNode
        Dim usernameNode As System.Xml.XmlNode

        ' The row indexes the results of the last search. Before any search, EBTMessageEntity
        ' supplies an empty list, so any row index throws.
        eBTMessageLogReadOnly = EBTMessageEntity.cEBTMessageLogList(row)
        xmlString = eBTMessageLogReadOnly.EBTMessageContentsXML

        If Not String.IsNullOrWhiteSpace(xmlString) Then
            Dim xmlDoc As New System.Xml.XmlDocument
            ' With no resolver, external DTDs and entities referenced by the logged XML are not
            ' fetched while loading.
            xmlDoc.XmlResolver = Nothing
            ' Malformed XML is reported, as the response popup does, and no popup is raised.
            Try
                xmlDoc.LoadXml(xmlString)
            Catch ex As XmlException
                MessageBox.Show("Malformed Xml")
                Return
            End Try

            ' Every element named exactly Password, at any depth, has its whole text replaced by a
            ' fixed mask. The popup therefore shows neither the value nor its length.
            xnodes = xmlDoc.GetElementsByTagName("Password")
            For Each passwordNode In xnodes
                passwordNode.InnerText = "*****"
            Next

            ' Username elements are masked the same way before the XML is shown.
            xnodes = xmlDoc.GetElementsByTagName("Username")
            For Each usernameNode In xnodes
                usernameNode.InnerText = "*****"
            Next

            'Setting value back to xml string
            xmlString = xmlDoc.OuterXml

            'Calling EBTMessageLogViewerPopUp control and displaying the XML
            RaiseEvent LoadEBTMessageLogViewerPopUp(Me, New EventArgs(Of String)(xmlString))
        Else
            MessageBox.Show("Message Xml is not available")
        End If

    End Sub

    ''' <summary>
    ''' Load responses
    ''' </summary>
    ''' <param name="row">Row number</param>
    Public Sub LoadDetailsPopup(ByVal row As Integer)
        Dim detailsList As ClientList(Of cEBTMessageLogResponse)
        Dim eBTMessageLogReadOnly As cEBTMessageLogReadOnly
        Dim economicUnitNr As Long

        ' Only rows that have at least one response open the popup. Otherwise a message box is
        ' shown instead.
        detailsList = EBTMessageEntity.cEBTMessageLogList(row).cEBTMessageLogResponseList

        If detailsList.Count > 0 Then
            eBTMessageLogReadOnly = EBTMessageEntity.cEBTMessageLogList(row)
            economicUnitNr = eBTMessageLogReadOnly.EconomicUnitNr
            'Raising the event to display the EBTMessageResponseList
            RaiseEvent LoadResponseListPopUp(Me, New EventArgs(Of Long, String, DateTimeOffset, String, ClientList(Of cEBTMessageLogResponse))(economicUnitNr, eBTMessageLogReadOnly.EBTMessageTypeDc, eBTMessageLogReadOnly.EBTMessageDt, eBTMessageLogReadOnly.LatestDisposition, detailsList))
        Else
            MessageBox.Show("Response List is not available")
        End If
    End Sub

    ''' <summary>
    ''' Validates the selective EBT messages
    ''' </summary>
    ''' <param name="startDt">StartDate</param>
    ''' <param name="startTm">StartTime</param>
    ''' <param name="EndDt">EndDate</param>
    ''' <param name="EndTm">EndTime</param>
    Public Function Validate(ByVal startDt As Date, ByVal startTm As Date, ByVal EndDt As Date, ByVal EndTm As Date) As Boolean
        Dim startDateTime As DateTimeOffset
        Dim endDateTime As DateTimeOffset

        Dim dtPicMessage As ClientList(Of cErrorMessage) = New ClientList(Of cErrorMessage)

        'Convert start and end time to UTC format
        Dim localTimeZone As TimeZone = TimeZone.CurrentTimeZone

        ' Date.MinValue is treated as "not entered". The start and end checks are independent, so
        ' both messages can be returned together.
        If startDt = Date.MinValue Then

            Dim fromDateNp As cErrorMessage
            fromDateNp = _errorService.GetErrorMessage(9001)
            ' Message 9001 is formatted with the field name, so each missing date gets its own
            ' wording.
            fromDateNp.PublicErrorDc = String.Format(fromDateNp.PublicErrorDc, "Start Date")
            dtPicMessage.Add(fromDateNp)

        End If

        If EndDt = Date.MinValue Then

            Dim endDateNp As cErrorMessage
            endDateNp = _errorService.GetErrorMessage(9001)
            endDateNp.PublicErrorDc = String.Format(endDateNp.PublicErrorDc, "End Date")
            dtPicMessage.Add(endDateNp)
        End If

        ' Built and compared only when both dates were entered: the first day at a time before
        ' the zone's offset has no UTC instant.
        If dtPicMessage.Count = 0 Then
            startDateTime = New DateTimeOffset(startDt.Year, startDt.Month, startDt.Day, startTm.Hour, startTm.Minute, startTm.Second,
                                                localTimeZone.GetUtcOffset(New Date(startDt.Year, startDt.Month, startDt.Day, startTm.Hour, startTm.Minute, startTm.Second)))
            endDateTime = New DateTimeOffset(EndDt.Year, EndDt.Month, EndDt.Day, EndTm.Hour, EndTm.Minute, EndTm.Second, _
                                             localTimeZone.GetUtcOffset(New Date(EndDt.Year, EndDt.Month, EndDt.Day, EndTm.Hour, EndTm.Minute, EndTm.Second)))


            ' DateTimeOffset compares instants, not wall-clock values. Each offset is the local zone's
            ' offset at that date and time, so start and end times on either side of a
            ' daylight-saving change still compare correctly.
            If startDateTime > endDateTime Then
                ''First date is greater than the second date
                Dim dateCmpMessage As cErrorMessage
                dateCmpMessage = _errorService.GetErrorMessage(9035)
                dtPicMessage.Add(dateCmpMessage)
            End If
        End If

        RaiseEvent SendMessages(Me, New EventArgs(Of ClientList(Of cErrorMessage))(dtPicMessage))
        ' True only when no validation message was added.
        Return dtPicMessage.Count = 0
    End Function


End Class
