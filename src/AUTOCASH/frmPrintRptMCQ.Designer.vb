<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintRptMCQ
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cboSortBy As System.Windows.Forms.ComboBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents chkPreview As System.Windows.Forms.CheckBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboSortBy = New System.Windows.Forms.ComboBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.tblAPDetailMCQ = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblAPHeaderMCQ = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblSumDetailMCQ = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblCntDetailMCQ = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.dgvMCQReport = New System.Windows.Forms.DataGridView()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.chkPreview = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Frame3.SuspendLayout()
        CType(Me.dgvMCQReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboSortBy
        '
        Me.cboSortBy.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cboSortBy.BackColor = System.Drawing.SystemColors.Window
        Me.cboSortBy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSortBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSortBy.IntegralHeight = False
        Me.cboSortBy.Items.AddRange(New Object() {"Interface File  Sequence", "Payee Name", "Cheque Amount", "Value Date", "Delivery Method", "Reference"})
        Me.cboSortBy.Location = New System.Drawing.Point(232, 248)
        Me.cboSortBy.Name = "cboSortBy"
        Me.cboSortBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSortBy.Size = New System.Drawing.Size(129, 21)
        Me.cboSortBy.TabIndex = 5
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.tblAPDetailMCQ)
        Me.Frame3.Controls.Add(Me.tblAPHeaderMCQ)
        Me.Frame3.Controls.Add(Me.tblSumDetailMCQ)
        Me.Frame3.Controls.Add(Me.tblCntDetailMCQ)
        Me.Frame3.Controls.Add(Me.dgvMCQReport)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(537, 225)
        Me.Frame3.TabIndex = 3
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Select Batch to Print / Preview"
        '
        'tblAPDetailMCQ
        '
        Me.tblAPDetailMCQ.BackColor = System.Drawing.SystemColors.Control
        Me.tblAPDetailMCQ.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblAPDetailMCQ.CommandTimeout = 0
        Me.tblAPDetailMCQ.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblAPDetailMCQ.ConnectionString = Nothing
        Me.tblAPDetailMCQ.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
        Me.tblAPDetailMCQ.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblAPDetailMCQ.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblAPDetailMCQ.Location = New System.Drawing.Point(410, 194)
        Me.tblAPDetailMCQ.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPDetailMCQ.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblAPDetailMCQ.Name = "tblAPDetailMCQ"
        Me.tblAPDetailMCQ.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblAPDetailMCQ.RecordSource = "MCQ_txnDTPR"
        Me.tblAPDetailMCQ.Size = New System.Drawing.Size(130, 26)
        Me.tblAPDetailMCQ.TabIndex = 8
        Me.tblAPDetailMCQ.Text = "APDetailMCQ"
        Me.tblAPDetailMCQ.Visible = False
        '
        'tblAPHeaderMCQ
        '
        Me.tblAPHeaderMCQ.BackColor = System.Drawing.SystemColors.Control
        Me.tblAPHeaderMCQ.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblAPHeaderMCQ.CommandTimeout = 0
        Me.tblAPHeaderMCQ.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblAPHeaderMCQ.ConnectionString = Nothing
        Me.tblAPHeaderMCQ.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
        Me.tblAPHeaderMCQ.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblAPHeaderMCQ.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblAPHeaderMCQ.Location = New System.Drawing.Point(280, 199)
        Me.tblAPHeaderMCQ.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPHeaderMCQ.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblAPHeaderMCQ.Name = "tblAPHeaderMCQ"
        Me.tblAPHeaderMCQ.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblAPHeaderMCQ.RecordSource = "BatchHeader"
        Me.tblAPHeaderMCQ.Size = New System.Drawing.Size(130, 26)
        Me.tblAPHeaderMCQ.TabIndex = 7
        Me.tblAPHeaderMCQ.Text = "APHeaderMCQ"
        Me.tblAPHeaderMCQ.Visible = False
        '
        'tblSumDetailMCQ
        '
        Me.tblSumDetailMCQ.BackColor = System.Drawing.SystemColors.Control
        Me.tblSumDetailMCQ.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblSumDetailMCQ.CommandTimeout = 0
        Me.tblSumDetailMCQ.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblSumDetailMCQ.ConnectionString = Nothing
        Me.tblSumDetailMCQ.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
        Me.tblSumDetailMCQ.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblSumDetailMCQ.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adDoMoveLast
        Me.tblSumDetailMCQ.Location = New System.Drawing.Point(144, 200)
        Me.tblSumDetailMCQ.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblSumDetailMCQ.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblSumDetailMCQ.Name = "tblSumDetailMCQ"
        Me.tblSumDetailMCQ.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblSumDetailMCQ.RecordSource = "MCQ_txnDTPR"
        Me.tblSumDetailMCQ.Size = New System.Drawing.Size(130, 26)
        Me.tblSumDetailMCQ.TabIndex = 6
        Me.tblSumDetailMCQ.Text = "SumDetailMCQ"
        Me.tblSumDetailMCQ.Visible = False
        '
        'tblCntDetailMCQ
        '
        Me.tblCntDetailMCQ.BackColor = System.Drawing.SystemColors.Control
        Me.tblCntDetailMCQ.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblCntDetailMCQ.CommandTimeout = 0
        Me.tblCntDetailMCQ.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblCntDetailMCQ.ConnectionString = Nothing
        Me.tblCntDetailMCQ.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
        Me.tblCntDetailMCQ.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblCntDetailMCQ.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adDoMoveLast
        Me.tblCntDetailMCQ.Location = New System.Drawing.Point(8, 200)
        Me.tblCntDetailMCQ.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblCntDetailMCQ.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblCntDetailMCQ.Name = "tblCntDetailMCQ"
        Me.tblCntDetailMCQ.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblCntDetailMCQ.RecordSource = "MCQ_txnDTPR"
        Me.tblCntDetailMCQ.Size = New System.Drawing.Size(130, 26)
        Me.tblCntDetailMCQ.TabIndex = 5
        Me.tblCntDetailMCQ.Text = "CountDetailMCQ"
        Me.tblCntDetailMCQ.Visible = False
        '
        'dgvMCQReport
        '
        Me.dgvMCQReport.AllowUserToAddRows = False
        Me.dgvMCQReport.AllowUserToDeleteRows = False
        Me.dgvMCQReport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMCQReport.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMCQReport.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMCQReport.ColumnHeadersHeight = 19
        Me.dgvMCQReport.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMCQReport.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMCQReport.Location = New System.Drawing.Point(5, 14)
        Me.dgvMCQReport.MultiSelect = False
        Me.dgvMCQReport.Name = "dgvMCQReport"
        Me.dgvMCQReport.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMCQReport.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMCQReport.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMCQReport.Size = New System.Drawing.Size(526, 206)
        Me.dgvMCQReport.TabIndex = 9
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(464, 240)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(376, 240)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'chkPreview
        '
        Me.chkPreview.BackColor = System.Drawing.SystemColors.Control
        Me.chkPreview.Checked = True
        Me.chkPreview.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPreview.Location = New System.Drawing.Point(17, 251)
        Me.chkPreview.Name = "chkPreview"
        Me.chkPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPreview.Size = New System.Drawing.Size(65, 17)
        Me.chkPreview.TabIndex = 0
        Me.chkPreview.Text = "Preview"
        Me.chkPreview.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(112, 250)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 25)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Report data sorted by"
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "batch_id"
        Me.Column1.HeaderText = "Batch ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 110
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "txtype"
        Me.Column2.HeaderText = "Transaction Type"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 170
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "batch_name"
        Me.Column3.HeaderText = "Batch Name"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 250
        '
        'frmPrintRptMCQ
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(560, 285)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cboSortBy)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.chkPreview)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmPrintRptMCQ"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Report : AC03 - Manager Cheque Issuance Report"
        Me.Frame3.ResumeLayout(False)
        CType(Me.dgvMCQReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblAPDetailMCQ As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblAPHeaderMCQ As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblSumDetailMCQ As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblCntDetailMCQ As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents dgvMCQReport As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region
End Class
