<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectBatch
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
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.dgvBatch = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblAPDetail = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblRemDetailMCQ = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblAPDetailMCQ = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblAPHeaderMCQ = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblAPHeader = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Frame3.SuspendLayout()
        CType(Me.dgvBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.dgvBatch)
        Me.Frame3.Controls.Add(Me.tblAPDetail)
        Me.Frame3.Controls.Add(Me.tblRemDetailMCQ)
        Me.Frame3.Controls.Add(Me.tblAPDetailMCQ)
        Me.Frame3.Controls.Add(Me.tblAPHeaderMCQ)
        Me.Frame3.Controls.Add(Me.tblAPHeader)
        Me.Frame3.Controls.Add(Me.cmdOK)
        Me.Frame3.Controls.Add(Me.cmdCancel)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(553, 273)
        Me.Frame3.TabIndex = 0
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Please select one record"
        '
        'dgvBatch
        '
        Me.dgvBatch.AllowUserToAddRows = False
        Me.dgvBatch.AllowUserToDeleteRows = False
        Me.dgvBatch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBatch.BackgroundColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBatch.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1
        Me.dgvBatch.ColumnHeadersHeight = 19
        Me.dgvBatch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.dgvBatch.Location = New System.Drawing.Point(4, 16)
        Me.dgvBatch.MultiSelect = False
        Me.dgvBatch.Name = "dgvBatch"
        Me.dgvBatch.ReadOnly = True
        Me.dgvBatch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBatch.Size = New System.Drawing.Size(546, 194)
        Me.dgvBatch.TabIndex = 12
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "name1"
        Me.Column1.FillWeight = 49.86185!
        Me.Column1.HeaderText = "Batch ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 98
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "name2"
        Me.Column2.FillWeight = 97.85389!
        Me.Column2.HeaderText = "Transaction Type"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 170
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "name3"
        Me.Column3.FillWeight = 152.2843!
        Me.Column3.HeaderText = "Batch Name"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 235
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
        Me.tblAPDetail.Location = New System.Drawing.Point(24, 247)
        Me.tblAPDetail.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPDetail.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblAPDetail.Name = "tblAPDetail"
        Me.tblAPDetail.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblAPDetail.RecordSource = "APDETAIL"
        Me.tblAPDetail.Size = New System.Drawing.Size(130, 26)
        Me.tblAPDetail.TabIndex = 11
        Me.tblAPDetail.Text = "APDetail"
        Me.tblAPDetail.Visible = False
        '
        'tblRemDetailMCQ
        '
        Me.tblRemDetailMCQ.BackColor = System.Drawing.SystemColors.Control
        Me.tblRemDetailMCQ.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblRemDetailMCQ.CommandTimeout = 0
        Me.tblRemDetailMCQ.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblRemDetailMCQ.ConnectionString = Nothing
        Me.tblRemDetailMCQ.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Me.tblRemDetailMCQ.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblRemDetailMCQ.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adDoMoveLast
        Me.tblRemDetailMCQ.Location = New System.Drawing.Point(216, 226)
        Me.tblRemDetailMCQ.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblRemDetailMCQ.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblRemDetailMCQ.Name = "tblRemDetailMCQ"
        Me.tblRemDetailMCQ.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblRemDetailMCQ.RecordSource = "MCQ_txnDTRD"
        Me.tblRemDetailMCQ.Size = New System.Drawing.Size(130, 26)
        Me.tblRemDetailMCQ.TabIndex = 10
        Me.tblRemDetailMCQ.Text = "APDetail"
        Me.tblRemDetailMCQ.Visible = False
        '
        'tblAPDetailMCQ
        '
        Me.tblAPDetailMCQ.BackColor = System.Drawing.SystemColors.Control
        Me.tblAPDetailMCQ.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblAPDetailMCQ.CommandTimeout = 0
        Me.tblAPDetailMCQ.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblAPDetailMCQ.ConnectionString = Nothing
        Me.tblAPDetailMCQ.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Me.tblAPDetailMCQ.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblAPDetailMCQ.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblAPDetailMCQ.Location = New System.Drawing.Point(160, 244)
        Me.tblAPDetailMCQ.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPDetailMCQ.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblAPDetailMCQ.Name = "tblAPDetailMCQ"
        Me.tblAPDetailMCQ.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblAPDetailMCQ.RecordSource = "MCQ_txnDTPR"
        Me.tblAPDetailMCQ.Size = New System.Drawing.Size(130, 26)
        Me.tblAPDetailMCQ.TabIndex = 9
        Me.tblAPDetailMCQ.Text = "APDetail"
        Me.tblAPDetailMCQ.Visible = False
        '
        'tblAPHeaderMCQ
        '
        Me.tblAPHeaderMCQ.BackColor = System.Drawing.SystemColors.Control
        Me.tblAPHeaderMCQ.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblAPHeaderMCQ.CommandTimeout = 0
        Me.tblAPHeaderMCQ.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblAPHeaderMCQ.ConnectionString = Nothing
        Me.tblAPHeaderMCQ.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Me.tblAPHeaderMCQ.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblAPHeaderMCQ.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adDoMoveLast
        Me.tblAPHeaderMCQ.Location = New System.Drawing.Point(160, 216)
        Me.tblAPHeaderMCQ.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPHeaderMCQ.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblAPHeaderMCQ.Name = "tblAPHeaderMCQ"
        Me.tblAPHeaderMCQ.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblAPHeaderMCQ.RecordSource = "APHEADER"
        Me.tblAPHeaderMCQ.Size = New System.Drawing.Size(130, 26)
        Me.tblAPHeaderMCQ.TabIndex = 8
        Me.tblAPHeaderMCQ.Text = "APHeaderMCQ"
        Me.tblAPHeaderMCQ.Visible = False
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
        Me.tblAPHeader.Location = New System.Drawing.Point(24, 216)
        Me.tblAPHeader.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPHeader.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblAPHeader.Name = "tblAPHeader"
        Me.tblAPHeader.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblAPHeader.RecordSource = "APHEADER"
        Me.tblAPHeader.Size = New System.Drawing.Size(130, 26)
        Me.tblAPHeader.TabIndex = 7
        Me.tblAPHeader.Text = "APHeader"
        Me.tblAPHeader.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(352, 226)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(448, 226)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'frmSelectBatch
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(572, 288)
        Me.Controls.Add(Me.Frame3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(243, 261)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectBatch"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Open Batch"
        Me.Frame3.ResumeLayout(False)
        CType(Me.dgvBatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Friend WithEvents tblAPDetail As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblRemDetailMCQ As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblAPDetailMCQ As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblAPHeaderMCQ As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblAPHeader As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents dgvBatch As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
