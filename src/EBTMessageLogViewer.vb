Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities
Imports Microsoft.Practices.ObjectBuilder
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface
Imports Microsoft.Practices.CompositeUI.SmartParts
Imports TALMEBEX.EBTMessageTypeController.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities

<SmartPart()> _
Public Class EBTMessageLogViewer
    Inherits TALMEBEX.Infrastructure.Layout.BaseClass_Form
    Implements IEBTMessageLogViewer

    Private _presenter As EBTMessageLogViewerPresenter = Nothing

#Region "Required implementation for IEBTMessageLogViewer"

    ''' <summary>
    ''' Provide a way to close the view gracefully.
    ''' </summary>
    ''' <remarks>Used to clean-up resources when the application is shutting down.</remarks>
    Public Sub PrepareToClose() Implements IEBTMessageLogViewer.PrepareToClose

    End Sub

    Public Sub BindEBTMessageTypes(ByVal filterList As Boolean) Implements IEBTMessageLogViewer.BindEBTMessageTypes

        Me.cboMessageType.DisplayMember = "EBTMessageTypeDc"
        Me.cboMessageType.ValueMember = "EBTMessageTypeCd"
        Me.cboMessageType.DataSource = _presenter.GetActiveEBTMessageTypes(filterList)
        Me.cboMessageType.SelectedIndex = 0

    End Sub

    Public Sub BindData() Implements IEBTMessageLogViewer.BindData

        ' The whole list is replaced on each call. The binding source reads the
        ' cEBTMessageLogList member of this entity. The current row goes back to the first one
        ' beforehand, since Mono's grid fails when the new list is shorter than the current row.
        bsEBTMsgLog.Position = 0
        bsEBTMsgLog.DataSource = _presenter.EBTMessageEntity

    End Sub

    ''' <summary>
    ''' Set the cursor to the specified icon.
    ''' </summary>
    Public Sub SetCursor(ByVal theCursor As System.Windows.Forms.Cursor) Implements IEBTMessageLogViewer.SetCursor

        Me.Cursor = theCursor

    End Sub

#End Region

    ''' <summary>
    ''' TopLevel is turned off so the form can be hosted as a child control rather than as its
    ''' own window.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.TopLevel = False

    End Sub

    ''' <summary>
    ''' Set the Presenter to be used for processing.
    ''' </summary>
    ''' <remarks>Because the Presenter is a property instead of being set in the Constructor, 
    ''' the form Designer will be able to initialize this form without type errors.</remarks>
    <CreateNew()> _
    Public WriteOnly Property Presenter() As EBTMessageLogViewerPresenter

        Set(ByVal value As EBTMessageLogViewerPresenter)

            ' Set reference to Presenter
            _presenter = value

            ' Inform the presenter of the view being used
            _presenter.View = Me

        End Set

    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        _presenter.OnViewReady()

        ' Set the DataGrid Defaults (styles/events)
        Me.grdEBTMessageLog.SetGridStyle()

        ' form event
        MyBase.OnLoad(e)


        ' default dtmEndDate to current date.
        Me.dtmEndDate.Value = Date.Today

        ' default dtmStartDate to (current date - 1).
        Me.dtmStartDate.Value = Date.Today.AddDays(-1)

        ' default on datetime format
        Me.MsgDtAndTime.DefaultCellStyle.Format = "MM/dd/yyyy hh:mm:ss tt"

        'Providing focus to EU Textbox
        Me.txtEconomicUnit.TabIndex = 0
        Me.txtEconomicUnit.Focus()

        'Sending key code for tab twice to set cursorfocus on EU textbox.
        System.Windows.Forms.SendKeys.Send("{TAB}")
        System.Windows.Forms.SendKeys.Send("{TAB}")

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        Dim strMessageType As String = cboMessageType.SelectedValue
        Dim lstStrMsgType As New List(Of String)

        ' When the date and time range fails validation, no search runs and the grid keeps its
        ' current rows.
        Dim isValid As Boolean = _presenter.Validate(dtmStartDate.Value, dtmStartTime.Value, dtmEndDate.Value, dtmEndTime.Value)

        If isValid Then

            ' A chosen message type searches only that type. With no selection, every active
            ' type is sent, and query types are left out unless the checkbox is ticked.
            If Not String.IsNullOrWhiteSpace(strMessageType) Then
                lstStrMsgType.Add(strMessageType)
            Else

                Dim lstMsgTypes As ClientList(Of cEBTMessageTypeCode) = Nothing

                If chkIncludeQueryMessageTypes.Checked Then
                    lstMsgTypes = _presenter.GetActiveEBTMessageTypes(False) 'Gets all message type list
                Else
                    lstMsgTypes = _presenter.GetActiveEBTMessageTypes(True) 'Filter Query types from the list
                End If

                ' Codes are trimmed before being sent.
                For i As Integer = 0 To lstMsgTypes.Count - 1
                    lstStrMsgType.Add(lstMsgTypes(i).EBTMessageTypeCd.Trim)
                Next

            End If

            ' -1 is passed when the Economic Unit box is blank. Text that is not a whole number in
            ' Integer range, as the server takes it, is reported and no search runs.
            Dim intEU As Integer = -1

            If Not String.IsNullOrWhiteSpace(txtEconomicUnit.Text) AndAlso Not Integer.TryParse(txtEconomicUnit.Text.Trim, intEU) Then
                MessageBox.Show("Economic Unit Number must be a whole number.")
                Exit Sub
            End If

            _presenter.GetEBTMessages(dtmStartDate.Value, dtmStartTime.Value, dtmEndDate.Value, dtmEndTime.Value, lstStrMsgType, chkAbnormal.Checked, chkTimeout.Checked, chkSuccess.Checked, chkIncludeQueryMessageTypes.Checked, intEU)
            BindData()

        End If

    End Sub

    Private Sub grdEBTMessageLog_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdEBTMessageLog.CellClick

        ' The Message link column opens the message's XML.
        If e.ColumnIndex = colMessageXML.Index Then
            _presenter.LoadXMLPopup(e.RowIndex)
        End If

        ' The Disposition Details link column opens the message's responses.
        If e.ColumnIndex = colDispositionLink.Index Then
            _presenter.LoadDetailsPopup(e.RowIndex)
        End If

    End Sub

    Private Sub MsgTypeCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncludeQueryMessageTypes.CheckedChanged

        If chkIncludeQueryMessageTypes.Checked Then
            ' Checked passes False, which returns the unfiltered list including query types.
            ' Rebinding moves the selection back to the first entry.
            BindEBTMessageTypes(False)
        Else
            BindEBTMessageTypes(True)
        End If

    End Sub

End Class
