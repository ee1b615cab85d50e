Imports System.Collections.Generic
Imports System.Windows.Forms
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities

Imports Microsoft.Practices.CompositeUI.SmartParts
Imports Microsoft.Practices.ObjectBuilder
Imports TALMEBEX.Infrastructure.Library
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.CodeController.Interface
Imports TALMEBEX.CodeController.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Layout
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Runtime.InteropServices

<SmartPart()> _
Partial Public Class MessageLogResponsePopup : Inherits BaseClass_Simple_Popup
    Implements IMessageLogResponsePopup

    Private _presenter As MessageLogResponsePopupPresenter = Nothing
    Private _EU As Long
    Private _MsgType As String
    Private _MsgDtTime As DateTimeOffset
    Private _latestDisposition As String
    Private _responseDetail As ClientList(Of cEBTMessageLogResponse)

    Public WriteOnly Property EconomicUnitNr() As Long Implements IMessageLogResponsePopup.EconomicUnitNr
        Set(ByVal value As Long)
            _EU = value
        End Set
    End Property

    Public WriteOnly Property MsgType() As String Implements IMessageLogResponsePopup.MsgType
        Set(ByVal value As String)
            _MsgType = value
        End Set
    End Property

    Public WriteOnly Property MsgDtTime() As DateTimeOffset Implements IMessageLogResponsePopup.MsgDtTime
        Set(ByVal value As DateTimeOffset)
            _MsgDtTime = value
        End Set
    End Property

    Public WriteOnly Property LatestDisposition() As String Implements IMessageLogResponsePopup.LatestDisposition
        Set(ByVal value As String)
            _latestDisposition = value
        End Set
    End Property

    Public WriteOnly Property ResponseDetail() As ClientList(Of cEBTMessageLogResponse) Implements IMessageLogResponsePopup.ResponseDetail
        Set(ByVal value As ClientList(Of cEBTMessageLogResponse))
            _responseDetail = value
        End Set
    End Property

    Private ReadOnly Property CurrentBoundResponse As cEBTMessageLogResponse Implements IMessageLogResponsePopup.CurrentBoundResponse
        Get
            Dim currentResponse As cEBTMessageLogResponse = Nothing

            If bsResponse IsNot Nothing AndAlso bsResponse.Current IsNot Nothing Then
                currentResponse = DirectCast(bsResponse.Current, cEBTMessageLogResponse)
            End If
            ' Returns Nothing when the binding source has no current item.
            Return currentResponse
        End Get
    End Property


#Region " Constructor "
    Public Sub New()
        InitializeComponent()
        ' A Form must have TopLevel off before it can be added as a child control inside another
        ' container.
        Me.TopLevel = False
    End Sub

#End Region

#Region " Presenter "

    <CreateNew()> _
    Public WriteOnly Property Presenter() As MessageLogResponsePopupPresenter
        Set(ByVal value As MessageLogResponsePopupPresenter)
            _presenter = value
            ' The CreateNew attribute makes ObjectBuilder inject a new presenter for each view.
            ' The presenter is handed its view here.
            _presenter.View = Me
        End Set
    End Property

#End Region

#Region " Event Handlers "

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        ' The presenter runs before the labels are filled. The setters above only store their
        ' values, so anything set after OnLoad never reaches the labels.
        _presenter.OnViewReady()
        MyBase.OnLoad(e)
        lblEU.Text = _EU
        lblLatestDisposition.Text = _latestDisposition
        lblMsgDtTime.Text = _MsgDtTime.LocalDateTime.ToString("MM/dd/yyyy hh:mm:ss tt")
        lblMsgType.Text = _MsgType
        Me.DispositionDtDateDataGridViewTextBoxColumn.DefaultCellStyle.Format = "MM/dd/yyyy hh:mm:ss tt"
        Me.ResendDtDateDataGridViewTextBoxColumn.DefaultCellStyle.Format = "MM/dd/yyyy hh:mm:ss tt"
        DataGridView1.SetGridStyle()

    End Sub

    Public Sub BindData() Implements IMessageLogResponsePopup.BindData
        ' ToList builds the sorted copy before the Clear below, so the lazy query does not read a
        ' list that has already been emptied. The newest DispositionDt comes first.
        Dim responseDetailSorted = (From r In _responseDetail Order By r.DispositionDt Descending Select r).ToList


        ' The same list object is refilled in sorted order instead of being replaced, so anything
        ' else holding this list sees the new order.
        _responseDetail.Clear()
        _responseDetail.AddRange(responseDetailSorted)

        For Each r In _responseDetail
            'Need to populate the disposition text because it doesn't exist in it's original format from the web service
            'To do this we need to access the code table(Controller) to populate it
            Dim criteria As New Hashtable
            Dim dispositionCode As cCode = Nothing
            criteria.Add("AssignedCd", r.DispositionCd)
            _presenter.DispositionCodes.FindFirstInTheList(criteria, dispositionCode)

            'If there is no response, R date and W date populate with the disposition  date
            'Response is manufactured as time-out
            If r.ResendDt.Year = Date.MinValue.Year Then
                ' A ResendDt still in the year of Date.MinValue counts as never sent, so it takes
                ' the message time in local time. The format string drops fractional seconds, so
                ' 14:05:09.7 becomes 02:05:09 PM.
                r.ResendDt = CDate(_MsgDtTime.LocalDateTime.ToString("MM/dd/yyyy hh:mm:ss tt"))
            End If

            If dispositionCode IsNot Nothing Then
                r.DispositionText = dispositionCode.LongDc.Trim
            Else
                ' A DispositionCd with no match in the code table is shown as "Timeout".
                r.DispositionText = "Timeout"
            End If

        Next


        bsResponse.DataSource = _responseDetail

        ' This expects at least one response. With an empty list, CurrentBoundResponse is Nothing.
        _responsexml = CurrentBoundResponse.EBTMessageResponseContentsXML

        FormatXML()


    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        _presenter.OnCloseView()
    End Sub

    Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

    End Sub

    Private Sub dataGridView1_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellToolTipTextNeededEventArgs)


    End Sub

    Private _tipShown As Boolean = False


    Private Sub DataGridView1_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter

        ' Check the column and row indexes. 
        If e.ColumnIndex = Me.DataGridView1.Columns("EBTHostReturnCdDataGridViewTextBoxColumn").Index AndAlso e.RowIndex >= 0 Then

            Dim currentCell As DataGridViewCell = Me.DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim criteria As New Hashtable
            Dim returnCode As cCode = Nothing
            If currentCell.Value IsNot Nothing Then
                ' The code is trimmed before lookup so that padded codes still match the
                ' AssignedCd entry.
                criteria.Add("AssignedCd", currentCell.Value.Trim)
                _presenter.EBTHostResponseCodes.FindFirstInTheList(criteria, returnCode)
                Dim description As String
                If returnCode IsNot Nothing Then
                    description = returnCode.LongDc.Trim
                Else
                    description = "Timeout"
                End If

                ' Get the column y and x of the Value cell. 
                'Set a new rectangle Location to X - Cell Width, So it will be mouse At Top.Right border of the Cell. 
                Dim cellDisplayRectangle As Rectangle = Me.DataGridView1.GetColumnDisplayRectangle(e.ColumnIndex, False)
                Dim rowDisplayRectangle As Rectangle = Me.DataGridView1.GetRowDisplayRectangle(e.RowIndex, False)

                ' X and Y start one cell width and height before the cell as displayed, below the
                ' header and after scrolling, and the Show call adds them back, so the tip shows
                ' at the cell's top left corner.
                Dim toolTipArea As New Rectangle(cellDisplayRectangle.X - currentCell.Size.Width, rowDisplayRectangle.Y - currentCell.Size.Height, currentCell.Size.Width, currentCell.Size.Height)

                ' Show the ToolTip on the position of Above line.X=Cell.Top Right border,Y=Cell.Top border,2000 ms.
                Me.ToolTip1.Show(description, Me, Me.DataGridView1.Location.X + toolTipArea.X + toolTipArea.Size.Width, Me.DataGridView1.Location.Y + toolTipArea.Y + toolTipArea.Size.Height, 2000)
            End If

        End If

    End Sub

    Private Sub DataGridView1_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave


    End Sub

    Private _responsexml As String

    Private Sub bsResponse_CurrentChanged(sender As Object, e As EventArgs) Handles bsResponse.CurrentChanged
        ' With no current item there is no response XML to show.
        _responsexml = CurrentBoundResponse?.EBTMessageResponseContentsXML

        FormatXML()
    End Sub

    Private Sub FormatXML()
        Try
            ' The box is emptied first, so a response with empty or malformed XML never shows the
            ' text of the row before it.
            txtResponse.Text = String.Empty
            If _responsexml IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(_responsexml) Then

                Dim stringWriter As New StringWriter()
                Dim xmlTextWriter As New XmlTextWriter(stringWriter)
                xmlTextWriter.Formatting = Formatting.Indented
                Dim xmldoc As New XmlDocument()
                ' With no resolver, no DTDs or external entities are fetched while the XML loads.
                xmldoc.XmlResolver = Nothing
                xmldoc.LoadXml(_responsexml)
                xmldoc.WriteTo(xmlTextWriter)
                xmlTextWriter.Flush()
                txtResponse.Text = stringWriter.ToString()
            End If
        Catch ex As XmlException
            ' The box stays empty. Every other exception is swallowed without any message.
            MessageBox.Show("Malformed Xml")
        Catch ex As Exception

        End Try
    End Sub

#End Region
End Class
