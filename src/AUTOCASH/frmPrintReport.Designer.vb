<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintReport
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
	Public WithEvents chkPreview As System.Windows.Forms.CheckBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cboSortBy = New System.Windows.Forms.ComboBox
		Me.chkPreview = New System.Windows.Forms.CheckBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.tblAPDetail = New Microsoft.VisualBasic.Compatibility.VB6.ADODC
		Me.tblAPHeader = New Microsoft.VisualBasic.Compatibility.VB6.ADODC
		Me.dgvReport = New System.Windows.Forms.DataGridView
		Me.Label1 = New System.Windows.Forms.Label
		Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Frame3.SuspendLayout()
		CType(Me.dgvReport, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cboSortBy
		'
		Me.cboSortBy.BackColor = System.Drawing.SystemColors.Window
		Me.cboSortBy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSortBy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSortBy.IntegralHeight = False
		Me.cboSortBy.Items.AddRange(New Object() {"Interface File Sequence", "Account Name", "Account Number", "Amount", "Reference"})
		Me.cboSortBy.Location = New System.Drawing.Point(232, 248)
		Me.cboSortBy.Name = "cboSortBy"
		Me.cboSortBy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSortBy.Size = New System.Drawing.Size(129, 21)
		Me.cboSortBy.TabIndex = 5
		'
		'chkPreview
		'
		Me.chkPreview.BackColor = System.Drawing.SystemColors.Control
		Me.chkPreview.Checked = True
		Me.chkPreview.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkPreview.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPreview.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPreview.Location = New System.Drawing.Point(24, 250)
		Me.chkPreview.Name = "chkPreview"
		Me.chkPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkPreview.Size = New System.Drawing.Size(73, 17)
		Me.chkPreview.TabIndex = 4
		Me.chkPreview.Text = "Preview"
		Me.chkPreview.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(384, 240)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 33)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(472, 240)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.tblAPDetail)
		Me.Frame3.Controls.Add(Me.tblAPHeader)
		Me.Frame3.Controls.Add(Me.dgvReport)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(8, 8)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(537, 225)
		Me.Frame3.TabIndex = 0
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Select Batch to Print / Preview"
		'
		'tblAPDetail
		'
		Me.tblAPDetail.BackColor = System.Drawing.SystemColors.Control
		Me.tblAPDetail.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
		Me.tblAPDetail.CommandTimeout = 0
		Me.tblAPDetail.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
		Me.tblAPDetail.ConnectionString = Nothing
		Me.tblAPDetail.CursorLocation = ADODB.CursorLocationEnum.adUseClient
		Me.tblAPDetail.CursorType = ADODB.CursorTypeEnum.adOpenStatic
		Me.tblAPDetail.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
		Me.tblAPDetail.Location = New System.Drawing.Point(197, 137)
		Me.tblAPDetail.LockType = ADODB.LockTypeEnum.adLockOptimistic
		Me.tblAPDetail.Mode = ADODB.ConnectModeEnum.adModeUnknown
		Me.tblAPDetail.Name = "tblAPDetail"
		Me.tblAPDetail.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
		Me.tblAPDetail.RecordSource = "APHEADER"
		Me.tblAPDetail.Size = New System.Drawing.Size(130, 26)
		Me.tblAPDetail.TabIndex = 5
		Me.tblAPDetail.Text = "APDetail"
		Me.tblAPDetail.Visible = False
		'
		'tblAPHeader
		'
		Me.tblAPHeader.BackColor = System.Drawing.SystemColors.Control
		Me.tblAPHeader.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
		Me.tblAPHeader.CommandTimeout = 0
		Me.tblAPHeader.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
		Me.tblAPHeader.ConnectionString = Nothing
		Me.tblAPHeader.CursorLocation = ADODB.CursorLocationEnum.adUseClient
		Me.tblAPHeader.CursorType = ADODB.CursorTypeEnum.adOpenStatic
		Me.tblAPHeader.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
		Me.tblAPHeader.Location = New System.Drawing.Point(50, 137)
		Me.tblAPHeader.LockType = ADODB.LockTypeEnum.adLockOptimistic
		Me.tblAPHeader.Mode = ADODB.ConnectModeEnum.adModeUnknown
		Me.tblAPHeader.Name = "tblAPHeader"
		Me.tblAPHeader.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
		Me.tblAPHeader.RecordSource = "APHEADER"
		Me.tblAPHeader.Size = New System.Drawing.Size(130, 26)
		Me.tblAPHeader.TabIndex = 4
		Me.tblAPHeader.Text = "APHeader"
		Me.tblAPHeader.Visible = False
		'
		'dgvReport
		'
		Me.dgvReport.AllowUserToAddRows = False
		Me.dgvReport.AllowUserToDeleteRows = False
		Me.dgvReport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvReport.BackgroundColor = System.Drawing.SystemColors.Control
		Me.dgvReport.ColumnHeadersHeight = 19
		Me.dgvReport.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11})
		Me.dgvReport.Location = New System.Drawing.Point(8, 13)
		Me.dgvReport.MultiSelect = False
		Me.dgvReport.Name = "dgvReport"
		Me.dgvReport.ReadOnly = True
		Me.dgvReport.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dgvReport.Size = New System.Drawing.Size(520, 206)
		Me.dgvReport.TabIndex = 0
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(120, 251)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(121, 17)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Report data sorted by"
		'
		'Column1
		'
		Me.Column1.DataPropertyName = "FpFileName"
		Me.Column1.HeaderText = "Batch ID"
		Me.Column1.Name = "Column1"
		Me.Column1.ReadOnly = True
		Me.Column1.Width = 110
		'
		'Column2
		'
		Me.Column2.DataPropertyName = "FpCode"
		Me.Column2.HeaderText = "Transaction Code"
		Me.Column2.Name = "Column2"
		Me.Column2.ReadOnly = True
		Me.Column2.Visible = False
		'
		'Column3
		'
		Me.Column3.DataPropertyName = "FpBankCode"
		Me.Column3.HeaderText = "FpBankCode"
		Me.Column3.Name = "Column3"
		Me.Column3.ReadOnly = True
		Me.Column3.Visible = False
		'
		'Column4
		'
		Me.Column4.DataPropertyName = "FpBranchcode"
		Me.Column4.HeaderText = "FpBranchcode"
		Me.Column4.Name = "Column4"
		Me.Column4.ReadOnly = True
		Me.Column4.Visible = False
		'
		'Column5
		'
		Me.Column5.DataPropertyName = "FpAcNo"
		Me.Column5.HeaderText = "FpAcNo"
		Me.Column5.Name = "Column5"
		Me.Column5.ReadOnly = True
		Me.Column5.Visible = False
		'
		'Column6
		'
		Me.Column6.DataPropertyName = "FpTxTypeDesc"
		Me.Column6.HeaderText = "Transaction type"
		Me.Column6.Name = "Column6"
		Me.Column6.ReadOnly = True
		Me.Column6.Width = 160
		'
		'Column7
		'
		Me.Column7.DataPropertyName = "FpRef"
		Me.Column7.HeaderText = "Batch Name"
		Me.Column7.Name = "Column7"
		Me.Column7.ReadOnly = True
		Me.Column7.Width = 205
		'
		'Column8
		'
		Me.Column8.DataPropertyName = "FpPostDate"
		Me.Column8.HeaderText = "FpPostDate"
		Me.Column8.Name = "Column8"
		Me.Column8.ReadOnly = True
		Me.Column8.Visible = False
		'
		'Column9
		'
		Me.Column9.DataPropertyName = "FpTxcount"
		Me.Column9.HeaderText = "FpTxcount"
		Me.Column9.Name = "Column9"
		Me.Column9.ReadOnly = True
		Me.Column9.Visible = False
		'
		'Column10
		'
		Me.Column10.DataPropertyName = "FpHashAMT"
		Me.Column10.HeaderText = "FpHashAMT"
		Me.Column10.Name = "Column10"
		Me.Column10.ReadOnly = True
		Me.Column10.Visible = False
		'
		'Column11
		'
		Me.Column11.DataPropertyName = "FpCompName"
		Me.Column11.HeaderText = "FpCompName"
		Me.Column11.Name = "Column11"
		Me.Column11.ReadOnly = True
		Me.Column11.Visible = False
		'
		'frmPrintReport
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(564, 282)
		Me.Controls.Add(Me.cboSortBy)
		Me.Controls.Add(Me.chkPreview)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPrintReport"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Print Report : AC01 - Transaction List"
		Me.Frame3.ResumeLayout(False)
		CType(Me.dgvReport, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents tblAPDetail As Microsoft.VisualBasic.Compatibility.VB6.ADODC
	Friend WithEvents tblAPHeader As Microsoft.VisualBasic.Compatibility.VB6.ADODC
	Friend WithEvents dgvReport As System.Windows.Forms.DataGridView
	Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region 
End Class
