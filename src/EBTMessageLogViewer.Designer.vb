<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EBTMessageLogViewer
    Inherits TALMEBEX.Infrastructure.Layout.BaseClass_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not _presenter Is Nothing Then
                    _presenter.Dispose()
                End If

                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grpSearch = New System.Windows.Forms.GroupBox
        Me.txtEconomicUnit = New System.Windows.Forms.TextBox
        Me.chkIncludeQueryMessageTypes = New System.Windows.Forms.CheckBox
        Me.chkSuccess = New System.Windows.Forms.CheckBox
        Me.chkTimeout = New System.Windows.Forms.CheckBox
        Me.chkAbnormal = New System.Windows.Forms.CheckBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.cboMessageType = New TALMEBEX.Infrastructure.Control.WICComboBox
        Me.dtmEndTime = New System.Windows.Forms.DateTimePicker
        Me.dtmStartTime = New System.Windows.Forms.DateTimePicker
        Me.dtmEndDate = New TALMEBEX.Infrastructure.Control.WICDateTimePicker
        Me.dtmStartDate = New TALMEBEX.Infrastructure.Control.WICDateTimePicker
        Me.lblDisposition = New System.Windows.Forms.Label
        Me.lblEndTime = New System.Windows.Forms.Label
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.lblStartTime = New System.Windows.Forms.Label
        Me.lblStartDt = New System.Windows.Forms.Label
        Me.lblMsgType = New System.Windows.Forms.Label
        Me.lblEU = New System.Windows.Forms.Label
        Me.lblEBTMessages = New System.Windows.Forms.Label
        Me.grdEBTMessageLog = New TALMEBEX.Infrastructure.Control.WICDataGridView
        Me.colMessageXML = New System.Windows.Forms.DataGridViewLinkColumn
        Me.ColEUNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MessageType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MsgDtAndTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColDisposition = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LatestDispositionDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDispositionLink = New System.Windows.Forms.DataGridViewLinkColumn
        Me.IDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.InsertStfpIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.InsertDtDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IsNewDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.IsChangedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.AreDefaultsChangedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.OriginalValuesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DefaultValuesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LocalModifiedDtDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LocalInsertDtDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ModifiedUserNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ModifiedDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LocalModifiedDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bsEBTMsgLog = New System.Windows.Forms.BindingSource(Me.components)
        Me.hpHelp = New System.Windows.Forms.HelpProvider
        Me.CEBTMessageLogResponseListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.grpSearch.SuspendLayout()
        CType(Me.grdEBTMessageLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsEBTMsgLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CEBTMessageLogResponseListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblmodifiedDate
        '
        Me.lblmodifiedDate.UseMnemonic = False
        '
        'lblModifiedUser
        '
        Me.lblModifiedUser.UseMnemonic = False
        '
        'grpSearch
        '
        Me.grpSearch.Controls.Add(Me.txtEconomicUnit)
        Me.grpSearch.Controls.Add(Me.chkIncludeQueryMessageTypes)
        Me.grpSearch.Controls.Add(Me.chkSuccess)
        Me.grpSearch.Controls.Add(Me.chkTimeout)
        Me.grpSearch.Controls.Add(Me.chkAbnormal)
        Me.grpSearch.Controls.Add(Me.btnSearch)
        Me.grpSearch.Controls.Add(Me.cboMessageType)
        Me.grpSearch.Controls.Add(Me.dtmEndTime)
        Me.grpSearch.Controls.Add(Me.dtmStartTime)
        Me.grpSearch.Controls.Add(Me.dtmEndDate)
        Me.grpSearch.Controls.Add(Me.dtmStartDate)
        Me.grpSearch.Controls.Add(Me.lblDisposition)
        Me.grpSearch.Controls.Add(Me.lblEndTime)
        Me.grpSearch.Controls.Add(Me.lblEndDate)
        Me.grpSearch.Controls.Add(Me.lblStartTime)
        Me.grpSearch.Controls.Add(Me.lblStartDt)
        Me.grpSearch.Controls.Add(Me.lblMsgType)
        Me.grpSearch.Controls.Add(Me.lblEU)
        Me.grpSearch.Location = New System.Drawing.Point(12, 35)
        Me.grpSearch.Name = "grpSearch"
        Me.grpSearch.Size = New System.Drawing.Size(768, 182)
        Me.grpSearch.TabIndex = 0
        Me.grpSearch.TabStop = False
        Me.grpSearch.Text = "Search"
        '
        'txtEconomicUnit
        '
        Me.txtEconomicUnit.AcceptsTab = True
        Me.txtEconomicUnit.Location = New System.Drawing.Point(141, 23)
        Me.txtEconomicUnit.Name = "txtEconomicUnit"
        Me.txtEconomicUnit.Size = New System.Drawing.Size(100, 20)
        Me.txtEconomicUnit.TabIndex = 1
        '
        'chkIncludeQueryMessageTypes
        '
        Me.chkIncludeQueryMessageTypes.AutoSize = True
        Me.chkIncludeQueryMessageTypes.Location = New System.Drawing.Point(140, 146)
        Me.chkIncludeQueryMessageTypes.Name = "chkIncludeQueryMessageTypes"
        Me.chkIncludeQueryMessageTypes.Size = New System.Drawing.Size(171, 17)
        Me.chkIncludeQueryMessageTypes.TabIndex = 10
        Me.chkIncludeQueryMessageTypes.Text = "Include Query Message Types"
        Me.chkIncludeQueryMessageTypes.UseVisualStyleBackColor = True
        '
        'chkSuccess
        '
        Me.chkSuccess.AutoSize = True
        Me.chkSuccess.Location = New System.Drawing.Point(313, 123)
        Me.chkSuccess.Name = "chkSuccess"
        Me.chkSuccess.Size = New System.Drawing.Size(64, 17)
        Me.chkSuccess.TabIndex = 9
        Me.chkSuccess.Text = "Success"
        Me.chkSuccess.UseVisualStyleBackColor = True
        '
        'chkTimeout
        '
        Me.chkTimeout.AutoSize = True
        Me.chkTimeout.Checked = True
        Me.chkTimeout.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTimeout.Location = New System.Drawing.Point(230, 123)
        Me.chkTimeout.Name = "chkTimeout"
        Me.chkTimeout.Size = New System.Drawing.Size(64, 17)
        Me.chkTimeout.TabIndex = 8
        Me.chkTimeout.Text = "Timeout"
        Me.chkTimeout.UseVisualStyleBackColor = True
        '
        'chkAbnormal
        '
        Me.chkAbnormal.AutoSize = True
        Me.chkAbnormal.Checked = True
        Me.chkAbnormal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAbnormal.Location = New System.Drawing.Point(141, 123)
        Me.chkAbnormal.Name = "chkAbnormal"
        Me.chkAbnormal.Size = New System.Drawing.Size(71, 17)
        Me.chkAbnormal.TabIndex = 7
        Me.chkAbnormal.Text = "Abnormal"
        Me.chkAbnormal.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(677, 15)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 11
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'cboMessageType
        '
        Me.cboMessageType.AllowNull = False
        Me.cboMessageType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMessageType.FormattingEnabled = True
        Me.cboMessageType.Location = New System.Drawing.Point(141, 56)
        Me.cboMessageType.MyActiveList = Nothing
        Me.cboMessageType.MyList = Nothing
        Me.cboMessageType.Name = "cboMessageType"
        Me.cboMessageType.ReadOnly = False
        Me.cboMessageType.Size = New System.Drawing.Size(357, 21)
        Me.cboMessageType.TabIndex = 2
        Me.cboMessageType.Type = TALMEBEX.Infrastructure.Control.AcceptedType.String
        '
        'dtmEndTime
        '
        Me.dtmEndTime.CustomFormat = "hh:mm tt"
        Me.dtmEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmEndTime.Location = New System.Drawing.Point(648, 90)
        Me.dtmEndTime.Name = "dtmEndTime"
        Me.dtmEndTime.ShowUpDown = True
        Me.dtmEndTime.Size = New System.Drawing.Size(91, 20)
        Me.dtmEndTime.TabIndex = 6
        '
        'dtmStartTime
        '
        Me.dtmStartTime.CustomFormat = "hh:mm tt"
        Me.dtmStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmStartTime.Location = New System.Drawing.Point(314, 90)
        Me.dtmStartTime.Name = "dtmStartTime"
        Me.dtmStartTime.ShowUpDown = True
        Me.dtmStartTime.Size = New System.Drawing.Size(93, 20)
        Me.dtmStartTime.TabIndex = 4
        '
        'dtmEndDate
        '
        Me.dtmEndDate.BindType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.BindTypes.FullDateTime
        Me.dtmEndDate.CalendarForeColor = System.Drawing.Color.Empty
        Me.dtmEndDate.CalendarMonthBackground = System.Drawing.Color.Empty
        Me.dtmEndDate.CanBeNull = False
        Me.dtmEndDate.CustomFormat = "MM/dd/yyyy"
        Me.dtmEndDate.DateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
        Me.dtmEndDate.DateOnly = New Date(2014, 2, 20, 0, 0, 0, 0)
        Me.dtmEndDate.DateType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.DateTypes.Normal
        Me.dtmEndDate.IncompleteDate = False
        Me.dtmEndDate.Location = New System.Drawing.Point(477, 90)
        Me.dtmEndDate.Margin = New System.Windows.Forms.Padding(4)
        Me.dtmEndDate.MaxDate = New Date(2079, 6, 6, 23, 59, 59, 0)
        Me.dtmEndDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtmEndDate.Name = "dtmEndDate"
        Me.dtmEndDate.NullableDateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
        Me.dtmEndDate.Offset = New System.DateTimeOffset(2014, 2, 20, 10, 57, 46, 0, System.TimeSpan.Parse("-05:00:00"))
        Me.dtmEndDate.ReadOnly = False
        Me.dtmEndDate.Size = New System.Drawing.Size(95, 20)
        Me.dtmEndDate.SuppressValidation = False
        Me.dtmEndDate.TabIndex = 5
        Me.dtmEndDate.UseTime = False
        Me.dtmEndDate.UseUTC = False
        Me.dtmEndDate.UsingShortDate = False
        Me.dtmEndDate.Value = New Date(2014, 2, 20, 10, 57, 46, 0)
        '
        'dtmStartDate
        '
        Me.dtmStartDate.BindType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.BindTypes.FullDateTime
        Me.dtmStartDate.CalendarForeColor = System.Drawing.Color.Empty
        Me.dtmStartDate.CalendarMonthBackground = System.Drawing.Color.Empty
        Me.dtmStartDate.CanBeNull = False
        Me.dtmStartDate.CustomFormat = "MM/dd/yyyy"
        Me.dtmStartDate.DateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
        Me.dtmStartDate.DateOnly = New Date(2014, 2, 20, 0, 0, 0, 0)
        Me.dtmStartDate.DateType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.DateTypes.Normal
        Me.dtmStartDate.IncompleteDate = False
        Me.dtmStartDate.Location = New System.Drawing.Point(140, 90)
        Me.dtmStartDate.Margin = New System.Windows.Forms.Padding(4)
        Me.dtmStartDate.MaxDate = New Date(2079, 6, 6, 23, 59, 59, 0)
        Me.dtmStartDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtmStartDate.Name = "dtmStartDate"
        Me.dtmStartDate.NullableDateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
        Me.dtmStartDate.Offset = New System.DateTimeOffset(2014, 2, 20, 10, 57, 46, 0, System.TimeSpan.Parse("-05:00:00"))
        Me.dtmStartDate.ReadOnly = False
        Me.dtmStartDate.Size = New System.Drawing.Size(95, 20)
        Me.dtmStartDate.SuppressValidation = False
        Me.dtmStartDate.TabIndex = 3
        Me.dtmStartDate.UseTime = False
        Me.dtmStartDate.UseUTC = False
        Me.dtmStartDate.UsingShortDate = False
        Me.dtmStartDate.Value = New Date(2014, 2, 20, 10, 57, 46, 0)
        '
        'lblDisposition
        '
        Me.lblDisposition.AutoSize = True
        Me.lblDisposition.Location = New System.Drawing.Point(73, 125)
        Me.lblDisposition.Name = "lblDisposition"
        Me.lblDisposition.Size = New System.Drawing.Size(58, 13)
        Me.lblDisposition.TabIndex = 6
        Me.lblDisposition.Text = "Disposition"
        Me.lblDisposition.UseMnemonic = False
        '
        'lblEndTime
        '
        Me.lblEndTime.AutoSize = True
        Me.lblEndTime.ForeColor = System.Drawing.Color.Red
        Me.lblEndTime.Location = New System.Drawing.Point(584, 94)
        Me.lblEndTime.Name = "lblEndTime"
        Me.lblEndTime.Size = New System.Drawing.Size(56, 13)
        Me.lblEndTime.TabIndex = 5
        Me.lblEndTime.Text = "*End Time"
        Me.lblEndTime.UseMnemonic = False
        '
        'lblEndDate
        '
        Me.lblEndDate.AutoSize = True
        Me.lblEndDate.ForeColor = System.Drawing.Color.Red
        Me.lblEndDate.Location = New System.Drawing.Point(413, 94)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(57, 13)
        Me.lblEndDate.TabIndex = 4
        Me.lblEndDate.Text = "*End Date"
        Me.lblEndDate.UseMnemonic = False
        '
        'lblStartTime
        '
        Me.lblStartTime.AutoSize = True
        Me.lblStartTime.ForeColor = System.Drawing.Color.Red
        Me.lblStartTime.Location = New System.Drawing.Point(247, 94)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(62, 13)
        Me.lblStartTime.TabIndex = 3
        Me.lblStartTime.Text = "*Start Time"
        Me.lblStartTime.UseMnemonic = False
        '
        'lblStartDt
        '
        Me.lblStartDt.AutoSize = True
        Me.lblStartDt.ForeColor = System.Drawing.Color.Red
        Me.lblStartDt.Location = New System.Drawing.Point(71, 94)
        Me.lblStartDt.Name = "lblStartDt"
        Me.lblStartDt.Size = New System.Drawing.Size(63, 13)
        Me.lblStartDt.TabIndex = 2
        Me.lblStartDt.Text = "*Start Date"
        Me.lblStartDt.UseMnemonic = False
        '
        'lblMsgType
        '
        Me.lblMsgType.AutoSize = True
        Me.lblMsgType.Location = New System.Drawing.Point(54, 60)
        Me.lblMsgType.Name = "lblMsgType"
        Me.lblMsgType.Size = New System.Drawing.Size(76, 13)
        Me.lblMsgType.TabIndex = 0
        Me.lblMsgType.Text = "Message Type"
        Me.lblMsgType.UseMnemonic = False
        '
        'lblEU
        '
        Me.lblEU.AutoSize = True
        Me.lblEU.Location = New System.Drawing.Point(15, 26)
        Me.lblEU.Name = "lblEU"
        Me.lblEU.Size = New System.Drawing.Size(113, 13)
        Me.lblEU.TabIndex = 0
        Me.lblEU.Text = "Economic Unit Number"
        Me.lblEU.UseMnemonic = False
        '
        'lblEBTMessages
        '
        Me.lblEBTMessages.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblEBTMessages.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEBTMessages.Location = New System.Drawing.Point(12, 230)
        Me.lblEBTMessages.Name = "lblEBTMessages"
        Me.lblEBTMessages.Size = New System.Drawing.Size(752, 13)
        Me.lblEBTMessages.TabIndex = 404
        Me.lblEBTMessages.Text = "Message Log Entries"
        Me.lblEBTMessages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEBTMessages.UseMnemonic = False
        '
        'grdEBTMessageLog
        '
        Me.grdEBTMessageLog.AddRowButton = Nothing
        Me.grdEBTMessageLog.AllowUserToAddRows = False
        Me.grdEBTMessageLog.AllowUserToDeleteRows = False
        Me.grdEBTMessageLog.AllowUserToResizeColumns = False
        Me.grdEBTMessageLog.AllowUserToResizeRows = False
        dataGridViewCellStyle2.BackColor = System.Drawing.Color.Lavender
        dataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        dataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.CadetBlue
        dataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdEBTMessageLog.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle2
        Me.grdEBTMessageLog.AutoGenerateColumns = False
        Me.grdEBTMessageLog.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdEBTMessageLog.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dataGridViewCellStyle1.BackColor = System.Drawing.Color.MidnightBlue
        dataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle1.ForeColor = System.Drawing.Color.WhiteSmoke
        dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdEBTMessageLog.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1
        Me.grdEBTMessageLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdEBTMessageLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMessageXML, Me.ColEUNumber, Me.MessageType, Me.MsgDtAndTime, Me.ColDisposition, Me.LatestDispositionDateTime, Me.colDispositionLink, Me.IDDataGridViewTextBoxColumn, Me.InsertStfpIDDataGridViewTextBoxColumn, Me.InsertDtDataGridViewTextBoxColumn, Me.IsNewDataGridViewCheckBoxColumn, Me.IsChangedDataGridViewCheckBoxColumn, Me.AreDefaultsChangedDataGridViewCheckBoxColumn, Me.OriginalValuesDataGridViewTextBoxColumn, Me.DefaultValuesDataGridViewTextBoxColumn, Me.LocalModifiedDtDataGridViewTextBoxColumn, Me.LocalInsertDtDataGridViewTextBoxColumn, Me.ModifiedUserNameDataGridViewTextBoxColumn, Me.ModifiedDateDataGridViewTextBoxColumn, Me.LocalModifiedDateDataGridViewTextBoxColumn})
        Me.grdEBTMessageLog.DataSource = Me.bsEBTMsgLog
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdEBTMessageLog.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdEBTMessageLog.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdEBTMessageLog.EnableHeadersVisualStyles = False
        Me.grdEBTMessageLog.GridColor = System.Drawing.SystemColors.Control
        Me.grdEBTMessageLog.Location = New System.Drawing.Point(12, 243)
        Me.grdEBTMessageLog.MultiSelect = False
        Me.grdEBTMessageLog.Name = "grdEBTMessageLog"
        Me.grdEBTMessageLog.ReadOnly = True
        Me.grdEBTMessageLog.RemoveRowButton = Nothing
        Me.grdEBTMessageLog.RowEditing = -1
        Me.grdEBTMessageLog.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdEBTMessageLog.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdEBTMessageLog.RowHeadersWidth = 21
        Me.grdEBTMessageLog.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.grdEBTMessageLog.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.grdEBTMessageLog.RowValid = True
        Me.grdEBTMessageLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdEBTMessageLog.Size = New System.Drawing.Size(752, 211)
        Me.grdEBTMessageLog.TabIndex = 405
        '
        'colMessageXML
        '
        Me.colMessageXML.HeaderText = ""
        Me.colMessageXML.Name = "colMessageXML"
        Me.colMessageXML.ReadOnly = True
        Me.colMessageXML.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMessageXML.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colMessageXML.Text = "Message"
        Me.colMessageXML.UseColumnTextForLinkValue = True
        Me.colMessageXML.Width = 55
        '
        'ColEUNumber
        '
        Me.ColEUNumber.DataPropertyName = "EconomicUnitNr"
        Me.ColEUNumber.HeaderText = "EU Number"
        Me.ColEUNumber.MinimumWidth = 80
        Me.ColEUNumber.Name = "ColEUNumber"
        Me.ColEUNumber.ReadOnly = True
        Me.ColEUNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColEUNumber.Width = 80
        '
        'MessageType
        '
        Me.MessageType.DataPropertyName = "EBTMessageTypeDc"
        Me.MessageType.HeaderText = "Message Type"
        Me.MessageType.MinimumWidth = 80
        Me.MessageType.Name = "MessageType"
        Me.MessageType.ReadOnly = True
        Me.MessageType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MessageType.Width = 110
        '
        'MsgDtAndTime
        '
        Me.MsgDtAndTime.DataPropertyName = "EBTMessageDt"
        DataGridViewCellStyle6.Format = "G"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.MsgDtAndTime.DefaultCellStyle = DataGridViewCellStyle6
        Me.MsgDtAndTime.HeaderText = "Message Date & Time"
        Me.MsgDtAndTime.MinimumWidth = 80
        Me.MsgDtAndTime.Name = "MsgDtAndTime"
        Me.MsgDtAndTime.ReadOnly = True
        Me.MsgDtAndTime.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MsgDtAndTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MsgDtAndTime.Width = 120
        '
        'ColDisposition
        '
        Me.ColDisposition.DataPropertyName = "LatestDisposition"
        Me.ColDisposition.HeaderText = "Latest Disposition"
        Me.ColDisposition.MinimumWidth = 20
        Me.ColDisposition.Name = "ColDisposition"
        Me.ColDisposition.ReadOnly = True
        Me.ColDisposition.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'LatestDispositionDateTime
        '
        Me.LatestDispositionDateTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LatestDispositionDateTime.DataPropertyName = "latestDispositionLocalTm"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = Nothing
        Me.LatestDispositionDateTime.DefaultCellStyle = DataGridViewCellStyle7
        Me.LatestDispositionDateTime.HeaderText = "Latest Disposition Date & Time"
        Me.LatestDispositionDateTime.Name = "LatestDispositionDateTime"
        Me.LatestDispositionDateTime.ReadOnly = True
        Me.LatestDispositionDateTime.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colDispositionLink
        '
        Me.colDispositionLink.HeaderText = "Disposition"
        Me.colDispositionLink.Name = "colDispositionLink"
        Me.colDispositionLink.ReadOnly = True
        Me.colDispositionLink.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDispositionLink.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colDispositionLink.Text = "Details"
        Me.colDispositionLink.UseColumnTextForLinkValue = True
        '
        'IDDataGridViewTextBoxColumn
        '
        Me.IDDataGridViewTextBoxColumn.DataPropertyName = "ID"
        Me.IDDataGridViewTextBoxColumn.HeaderText = "ID"
        Me.IDDataGridViewTextBoxColumn.Name = "IDDataGridViewTextBoxColumn"
        Me.IDDataGridViewTextBoxColumn.ReadOnly = True
        Me.IDDataGridViewTextBoxColumn.Visible = False
        '
        'InsertStfpIDDataGridViewTextBoxColumn
        '
        Me.InsertStfpIDDataGridViewTextBoxColumn.DataPropertyName = "InsertStfpID"
        Me.InsertStfpIDDataGridViewTextBoxColumn.HeaderText = "InsertStfpID"
        Me.InsertStfpIDDataGridViewTextBoxColumn.Name = "InsertStfpIDDataGridViewTextBoxColumn"
        Me.InsertStfpIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.InsertStfpIDDataGridViewTextBoxColumn.Visible = False
        '
        'InsertDtDataGridViewTextBoxColumn
        '
        Me.InsertDtDataGridViewTextBoxColumn.DataPropertyName = "InsertDt"
        Me.InsertDtDataGridViewTextBoxColumn.HeaderText = "InsertDt"
        Me.InsertDtDataGridViewTextBoxColumn.Name = "InsertDtDataGridViewTextBoxColumn"
        Me.InsertDtDataGridViewTextBoxColumn.ReadOnly = True
        Me.InsertDtDataGridViewTextBoxColumn.Visible = False
        '
        'IsNewDataGridViewCheckBoxColumn
        '
        Me.IsNewDataGridViewCheckBoxColumn.DataPropertyName = "isNew"
        Me.IsNewDataGridViewCheckBoxColumn.HeaderText = "isNew"
        Me.IsNewDataGridViewCheckBoxColumn.Name = "IsNewDataGridViewCheckBoxColumn"
        Me.IsNewDataGridViewCheckBoxColumn.ReadOnly = True
        Me.IsNewDataGridViewCheckBoxColumn.Visible = False
        '
        'IsChangedDataGridViewCheckBoxColumn
        '
        Me.IsChangedDataGridViewCheckBoxColumn.DataPropertyName = "isChanged"
        Me.IsChangedDataGridViewCheckBoxColumn.HeaderText = "isChanged"
        Me.IsChangedDataGridViewCheckBoxColumn.Name = "IsChangedDataGridViewCheckBoxColumn"
        Me.IsChangedDataGridViewCheckBoxColumn.ReadOnly = True
        Me.IsChangedDataGridViewCheckBoxColumn.Visible = False
        '
        'AreDefaultsChangedDataGridViewCheckBoxColumn
        '
        Me.AreDefaultsChangedDataGridViewCheckBoxColumn.DataPropertyName = "AreDefaultsChanged"
        Me.AreDefaultsChangedDataGridViewCheckBoxColumn.HeaderText = "AreDefaultsChanged"
        Me.AreDefaultsChangedDataGridViewCheckBoxColumn.Name = "AreDefaultsChangedDataGridViewCheckBoxColumn"
        Me.AreDefaultsChangedDataGridViewCheckBoxColumn.ReadOnly = True
        Me.AreDefaultsChangedDataGridViewCheckBoxColumn.Visible = False
        '
        'OriginalValuesDataGridViewTextBoxColumn
        '
        Me.OriginalValuesDataGridViewTextBoxColumn.DataPropertyName = "OriginalValues"
        Me.OriginalValuesDataGridViewTextBoxColumn.HeaderText = "OriginalValues"
        Me.OriginalValuesDataGridViewTextBoxColumn.Name = "OriginalValuesDataGridViewTextBoxColumn"
        Me.OriginalValuesDataGridViewTextBoxColumn.ReadOnly = True
        Me.OriginalValuesDataGridViewTextBoxColumn.Visible = False
        '
        'DefaultValuesDataGridViewTextBoxColumn
        '
        Me.DefaultValuesDataGridViewTextBoxColumn.DataPropertyName = "DefaultValues"
        Me.DefaultValuesDataGridViewTextBoxColumn.HeaderText = "DefaultValues"
        Me.DefaultValuesDataGridViewTextBoxColumn.Name = "DefaultValuesDataGridViewTextBoxColumn"
        Me.DefaultValuesDataGridViewTextBoxColumn.ReadOnly = True
        Me.DefaultValuesDataGridViewTextBoxColumn.Visible = False
        '
        'LocalModifiedDtDataGridViewTextBoxColumn
        '
        Me.LocalModifiedDtDataGridViewTextBoxColumn.DataPropertyName = "LocalModifiedDt"
        Me.LocalModifiedDtDataGridViewTextBoxColumn.HeaderText = "LocalModifiedDt"
        Me.LocalModifiedDtDataGridViewTextBoxColumn.Name = "LocalModifiedDtDataGridViewTextBoxColumn"
        Me.LocalModifiedDtDataGridViewTextBoxColumn.ReadOnly = True
        Me.LocalModifiedDtDataGridViewTextBoxColumn.Visible = False
        '
        'LocalInsertDtDataGridViewTextBoxColumn
        '
        Me.LocalInsertDtDataGridViewTextBoxColumn.DataPropertyName = "LocalInsertDt"
        Me.LocalInsertDtDataGridViewTextBoxColumn.HeaderText = "LocalInsertDt"
        Me.LocalInsertDtDataGridViewTextBoxColumn.Name = "LocalInsertDtDataGridViewTextBoxColumn"
        Me.LocalInsertDtDataGridViewTextBoxColumn.ReadOnly = True
        Me.LocalInsertDtDataGridViewTextBoxColumn.Visible = False
        '
        'ModifiedUserNameDataGridViewTextBoxColumn
        '
        Me.ModifiedUserNameDataGridViewTextBoxColumn.DataPropertyName = "ModifiedUserName"
        Me.ModifiedUserNameDataGridViewTextBoxColumn.HeaderText = "ModifiedUserName"
        Me.ModifiedUserNameDataGridViewTextBoxColumn.Name = "ModifiedUserNameDataGridViewTextBoxColumn"
        Me.ModifiedUserNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.ModifiedUserNameDataGridViewTextBoxColumn.Visible = False
        '
        'ModifiedDateDataGridViewTextBoxColumn
        '
        Me.ModifiedDateDataGridViewTextBoxColumn.DataPropertyName = "ModifiedDate"
        Me.ModifiedDateDataGridViewTextBoxColumn.HeaderText = "ModifiedDate"
        Me.ModifiedDateDataGridViewTextBoxColumn.Name = "ModifiedDateDataGridViewTextBoxColumn"
        Me.ModifiedDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.ModifiedDateDataGridViewTextBoxColumn.Visible = False
        '
        'LocalModifiedDateDataGridViewTextBoxColumn
        '
        Me.LocalModifiedDateDataGridViewTextBoxColumn.DataPropertyName = "LocalModifiedDate"
        Me.LocalModifiedDateDataGridViewTextBoxColumn.HeaderText = "LocalModifiedDate"
        Me.LocalModifiedDateDataGridViewTextBoxColumn.Name = "LocalModifiedDateDataGridViewTextBoxColumn"
        Me.LocalModifiedDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.LocalModifiedDateDataGridViewTextBoxColumn.Visible = False
        '
        'bsEBTMsgLog
        '
        Me.bsEBTMsgLog.DataMember = "cEBTMessageLogList"
        ' An empty entity rather than its type: Mono drops the DataMember of a type source.
        Me.bsEBTMsgLog.DataSource = New TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities.cEBTMessageLogDatasetEntity
        '
        'hpHelp
        '
        Me.hpHelp.HelpNamespace = "TALMEBEX_Help.chm"
        '
        'CEBTMessageLogResponseListBindingSource
        '
        '
        'EBTMessageLogViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.grdEBTMessageLog)
        Me.Controls.Add(Me.lblEBTMessages)
        Me.Controls.Add(Me.grpSearch)
        Me.HeaderText = "EBT Message Log Viewer"
        Me.hpHelp.SetHelpKeyword(Me, "/System_Administration_Panels/System_Wide_Panels/EBT_Message_Log_Viewer_(Online" & _
                "_Xerox_EBT).htm")
        Me.hpHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "EBTMessageLogViewer"
        Me.hpHelp.SetShowHelp(Me, True)
        Me.Controls.SetChildIndex(Me.grpSearch, 0)
        Me.Controls.SetChildIndex(Me.lblEBTMessages, 0)
        Me.Controls.SetChildIndex(Me.grdEBTMessageLog, 0)
        Me.Controls.SetChildIndex(Me.lblmodifiedDate, 0)
        Me.Controls.SetChildIndex(Me.lblModifiedUser, 0)
        Me.Controls.SetChildIndex(Me.txtFocus, 0)
        Me.grpSearch.ResumeLayout(False)
        Me.grpSearch.PerformLayout()
        CType(Me.grdEBTMessageLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsEBTMsgLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CEBTMessageLogResponseListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpSearch As System.Windows.Forms.GroupBox
    Friend WithEvents lblDisposition As System.Windows.Forms.Label
    Friend WithEvents lblEndTime As System.Windows.Forms.Label
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents lblStartDt As System.Windows.Forms.Label
    Friend WithEvents lblMsgType As System.Windows.Forms.Label
    Friend WithEvents lblEU As System.Windows.Forms.Label
    Friend WithEvents dtmEndDate As TALMEBEX.Infrastructure.Control.WICDateTimePicker
    Friend WithEvents dtmStartDate As TALMEBEX.Infrastructure.Control.WICDateTimePicker
    Friend WithEvents dtmStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtmEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEBTMessages As System.Windows.Forms.Label
    Friend WithEvents grdEBTMessageLog As TALMEBEX.Infrastructure.Control.WICDataGridView
    Friend WithEvents cboMessageType As TALMEBEX.Infrastructure.Control.WICComboBox
    Friend WithEvents chkIncludeQueryMessageTypes As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuccess As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeout As System.Windows.Forms.CheckBox
    Friend WithEvents chkAbnormal As System.Windows.Forms.CheckBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents hpHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents bsEBTMsgLog As System.Windows.Forms.BindingSource
    Friend WithEvents CEBTMessageLogResponseListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtEconomicUnit As System.Windows.Forms.TextBox
    Friend WithEvents colMessageXML As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents ColEUNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MessageType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MsgDtAndTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDisposition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LatestDispositionDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDispositionLink As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents IDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InsertStfpIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InsertDtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsNewDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IsChangedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents AreDefaultsChangedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents OriginalValuesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DefaultValuesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocalModifiedDtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocalInsertDtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifiedUserNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifiedDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocalModifiedDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
