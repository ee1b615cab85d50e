Imports TALMEBEX.Infrastructure.Library
Imports TALMEBEX.Infrastructure.Layout
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageLogResponsePopup
    Inherits BaseClass_Simple_Popup

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.hpHelp = New System.Windows.Forms.HelpProvider()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblLatestDisposition = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblMsgDtTime = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblMsgType = New System.Windows.Forms.Label()
        Me.lblEU = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblEBTMessages = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bsResponse = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataGridView1 = New TALMEBEX.Infrastructure.Control.WICDataGridView()
        Me.txtResponse = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EBTMLIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResendDtDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DispositionDtDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DispositionCdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EBTHostReturnCdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUserID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.bsResponse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblModifiedUser
        '
        Me.lblModifiedUser.Location = New System.Drawing.Point(50, 502)
        Me.lblModifiedUser.Size = New System.Drawing.Size(97, 13)
        Me.lblModifiedUser.TabIndex = 6
        Me.lblModifiedUser.UseMnemonic = False
        '
        'lblModifiedDate
        '
        Me.lblModifiedDate.Location = New System.Drawing.Point(297, 502)
        Me.lblModifiedDate.Size = New System.Drawing.Size(71, 13)
        Me.lblModifiedDate.TabIndex = 7
        Me.lblModifiedDate.UseMnemonic = False
        '
        'hpHelp
        '
        Me.hpHelp.HelpNamespace = "TALMEBEX_Help.chm"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(328, 469)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblLatestDisposition)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblMsgDtTime)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblMsgType)
        Me.GroupBox1.Controls.Add(Me.lblEU)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(699, 81)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "EBT Message Log Entry"
        '
        'lblLatestDisposition
        '
        Me.lblLatestDisposition.AutoSize = True
        Me.lblLatestDisposition.Location = New System.Drawing.Point(570, 58)
        Me.lblLatestDisposition.Name = "lblLatestDisposition"
        Me.lblLatestDisposition.Size = New System.Drawing.Size(0, 13)
        Me.lblLatestDisposition.TabIndex = 7
        Me.lblLatestDisposition.UseMnemonic = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(464, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Latest Disposition:"
        Me.Label8.UseMnemonic = False
        '
        'lblMsgDtTime
        '
        Me.lblMsgDtTime.AutoSize = True
        Me.lblMsgDtTime.Location = New System.Drawing.Point(570, 36)
        Me.lblMsgDtTime.Name = "lblMsgDtTime"
        Me.lblMsgDtTime.Size = New System.Drawing.Size(0, 13)
        Me.lblMsgDtTime.TabIndex = 5
        Me.lblMsgDtTime.UseMnemonic = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(435, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Message Date and Time:"
        Me.Label6.UseMnemonic = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(65, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Message Type:"
        Me.Label3.UseMnemonic = False
        '
        'lblMsgType
        '
        Me.lblMsgType.AutoSize = True
        Me.lblMsgType.Location = New System.Drawing.Point(155, 58)
        Me.lblMsgType.Name = "lblMsgType"
        Me.lblMsgType.Size = New System.Drawing.Size(0, 13)
        Me.lblMsgType.TabIndex = 2
        Me.lblMsgType.UseMnemonic = False
        '
        'lblEU
        '
        Me.lblEU.AutoSize = True
        Me.lblEU.Location = New System.Drawing.Point(155, 36)
        Me.lblEU.Name = "lblEU"
        Me.lblEU.Size = New System.Drawing.Size(0, 13)
        Me.lblEU.TabIndex = 1
        Me.lblEU.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Economic Unit Number:"
        Me.Label1.UseMnemonic = False
        '
        'lblEBTMessages
        '
        Me.lblEBTMessages.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblEBTMessages.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEBTMessages.Location = New System.Drawing.Point(13, 97)
        Me.lblEBTMessages.Name = "lblEBTMessages"
        Me.lblEBTMessages.Size = New System.Drawing.Size(699, 20)
        Me.lblEBTMessages.TabIndex = 1
        Me.lblEBTMessages.Text = "Message Log Responses"
        Me.lblEBTMessages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEBTMessages.UseMnemonic = False
        '
        'bsResponse
        '
        Me.bsResponse.DataSource = GetType(TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities.cEBTMessageLogResponse)
        '
        'DataGridView1
        '
        Me.DataGridView1.AddRowButton = Nothing
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.EBTMLIDDataGridViewTextBoxColumn, Me.ResendDtDateDataGridViewTextBoxColumn, Me.DispositionDtDateDataGridViewTextBoxColumn, Me.DispositionCdDataGridViewTextBoxColumn, Me.EBTHostReturnCdDataGridViewTextBoxColumn, Me.colUserID})
        Me.DataGridView1.DataSource = Me.bsResponse
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(13, 117)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RemoveRowButton = Nothing
        Me.DataGridView1.RowEditing = -1
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.RowHeadersWidth = 21
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.RowValid = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.Size = New System.Drawing.Size(699, 67)
        Me.DataGridView1.TabIndex = 2
        '
        'txtResponse
        '
        Me.txtResponse.Location = New System.Drawing.Point(80, 190)
        Me.txtResponse.Name = "txtResponse"
        Me.txtResponse.ReadOnly = True
        Me.txtResponse.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtResponse.Size = New System.Drawing.Size(631, 273)
        Me.txtResponse.TabIndex = 4
        Me.txtResponse.TabStop = False
        Me.txtResponse.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 306)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Response:"
        Me.Label2.UseMnemonic = False
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "ID"
        Me.Column1.HeaderText = "ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        Me.Column1.Width = 125
        '
        'EBTMLIDDataGridViewTextBoxColumn
        '
        Me.EBTMLIDDataGridViewTextBoxColumn.DataPropertyName = "EBTML_ID"
        Me.EBTMLIDDataGridViewTextBoxColumn.HeaderText = "EBTML_ID"
        Me.EBTMLIDDataGridViewTextBoxColumn.Name = "EBTMLIDDataGridViewTextBoxColumn"
        Me.EBTMLIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.EBTMLIDDataGridViewTextBoxColumn.Visible = False
        '
        'ResendDtDateDataGridViewTextBoxColumn
        '
        Me.ResendDtDateDataGridViewTextBoxColumn.DataPropertyName = "ResendDtTime"
        Me.ResendDtDateDataGridViewTextBoxColumn.HeaderText = "Sent Date & Time"
        Me.ResendDtDateDataGridViewTextBoxColumn.Name = "ResendDtDateDataGridViewTextBoxColumn"
        Me.ResendDtDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.ResendDtDateDataGridViewTextBoxColumn.Width = 150
        '
        'DispositionDtDateDataGridViewTextBoxColumn
        '
        Me.DispositionDtDateDataGridViewTextBoxColumn.DataPropertyName = "MessageDtTime"
        Me.DispositionDtDateDataGridViewTextBoxColumn.HeaderText = "Disposition Date & Time"
        Me.DispositionDtDateDataGridViewTextBoxColumn.Name = "DispositionDtDateDataGridViewTextBoxColumn"
        Me.DispositionDtDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.DispositionDtDateDataGridViewTextBoxColumn.Width = 150
        '
        'DispositionCdDataGridViewTextBoxColumn
        '
        Me.DispositionCdDataGridViewTextBoxColumn.DataPropertyName = "DispositionText"
        Me.DispositionCdDataGridViewTextBoxColumn.HeaderText = "Disposition"
        Me.DispositionCdDataGridViewTextBoxColumn.Name = "DispositionCdDataGridViewTextBoxColumn"
        Me.DispositionCdDataGridViewTextBoxColumn.ReadOnly = True
        '
        'EBTHostReturnCdDataGridViewTextBoxColumn
        '
        Me.EBTHostReturnCdDataGridViewTextBoxColumn.DataPropertyName = "EBTHostReturnCd"
        Me.EBTHostReturnCdDataGridViewTextBoxColumn.HeaderText = "Response Code"
        Me.EBTHostReturnCdDataGridViewTextBoxColumn.Name = "EBTHostReturnCdDataGridViewTextBoxColumn"
        Me.EBTHostReturnCdDataGridViewTextBoxColumn.ReadOnly = True
        Me.EBTHostReturnCdDataGridViewTextBoxColumn.ToolTipText = " "
        Me.EBTHostReturnCdDataGridViewTextBoxColumn.Width = 125
        '
        'colUserID
        '
        Me.colUserID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colUserID.DataPropertyName = "UserName"
        Me.colUserID.HeaderText = "User ID"
        Me.colUserID.MinimumWidth = 20
        Me.colUserID.Name = "colUserID"
        Me.colUserID.ReadOnly = True
        '
        'MessageLogResponsePopup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 548)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtResponse)
        Me.Controls.Add(Me.lblEBTMessages)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MessageLogResponsePopup"
        Me.hpHelp.SetShowHelp(Me, True)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.DataGridView1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.lblEBTMessages, 0)
        Me.Controls.SetChildIndex(Me.lblModifiedUser, 0)
        Me.Controls.SetChildIndex(Me.lblModifiedDate, 0)
        Me.Controls.SetChildIndex(Me.txtResponse, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.bsResponse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RecordCdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormattedInsertDtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InsertDtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DispositionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BatchProcessDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BatchCdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SortOrderDataGridViewImageColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents GroupIdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents hpHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents bsResponse As System.Windows.Forms.BindingSource
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLatestDisposition As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblMsgDtTime As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblMsgType As System.Windows.Forms.Label
    Friend WithEvents lblEU As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblEBTMessages As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DataGridView1 As TALMEBEX.Infrastructure.Control.WICDataGridView
    Friend WithEvents txtResponse As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EBTMLIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResendDtDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DispositionDtDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DispositionCdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EBTHostReturnCdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUserID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
