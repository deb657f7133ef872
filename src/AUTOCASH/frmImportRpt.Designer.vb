<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportRpt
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents lblACNo As System.Windows.Forms.Label
	Public WithEvents lblACName As System.Windows.Forms.Label
	Public WithEvents lblBatchName As System.Windows.Forms.Label
	Public WithEvents lblBatchID As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblTxType As System.Windows.Forms.Label
	Public WithEvents fraInfo1 As System.Windows.Forms.GroupBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents lblRejectCount As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents lblTotalCount As System.Windows.Forms.Label
	Public WithEvents lblInsertCount As System.Windows.Forms.Label
	Public WithEvents lblImportDateTime As System.Windows.Forms.Label
	Public WithEvents lblImportBy As System.Windows.Forms.Label
	Public WithEvents lblImportFileName As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents lblDescription As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.fraInfo1 = New System.Windows.Forms.GroupBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.lblACNo = New System.Windows.Forms.Label()
		Me.lblACName = New System.Windows.Forms.Label()
		Me.lblBatchName = New System.Windows.Forms.Label()
		Me.lblBatchID = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.lblTxType = New System.Windows.Forms.Label()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.lblRejectCount = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.lblTotalCount = New System.Windows.Forms.Label()
		Me.lblInsertCount = New System.Windows.Forms.Label()
		Me.lblImportDateTime = New System.Windows.Forms.Label()
		Me.lblImportBy = New System.Windows.Forms.Label()
		Me.lblImportFileName = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.lblDescription = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.tblImportRptHeader = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
		Me.tblImportRptDetail = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
		Me.DataGridView1 = New System.Windows.Forms.DataGridView()
		Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.fraInfo1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(557, 352)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 26
		Me.cmdCancel.Text = "&Exit"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(464, 352)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 33)
		Me.cmdOK.TabIndex = 25
		Me.cmdOK.Text = "&Print"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'fraInfo1
		'
		Me.fraInfo1.BackColor = System.Drawing.SystemColors.Control
		Me.fraInfo1.Controls.Add(Me.Label4)
		Me.fraInfo1.Controls.Add(Me.lblACNo)
		Me.fraInfo1.Controls.Add(Me.lblACName)
		Me.fraInfo1.Controls.Add(Me.lblBatchName)
		Me.fraInfo1.Controls.Add(Me.lblBatchID)
		Me.fraInfo1.Controls.Add(Me.Label12)
		Me.fraInfo1.Controls.Add(Me.Label1)
		Me.fraInfo1.Controls.Add(Me.Label2)
		Me.fraInfo1.Controls.Add(Me.Label3)
		Me.fraInfo1.Controls.Add(Me.lblTxType)
		Me.fraInfo1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraInfo1.Location = New System.Drawing.Point(8, 8)
		Me.fraInfo1.Name = "fraInfo1"
		Me.fraInfo1.Padding = New System.Windows.Forms.Padding(0)
		Me.fraInfo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraInfo1.Size = New System.Drawing.Size(462, 113)
		Me.fraInfo1.TabIndex = 0
		Me.fraInfo1.TabStop = False
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 32)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(105, 17)
		Me.Label4.TabIndex = 2
		Me.Label4.Text = "Batch Name :"
		'
		'lblACNo
		'
		Me.lblACNo.BackColor = System.Drawing.SystemColors.Control
		Me.lblACNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblACNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblACNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblACNo.Location = New System.Drawing.Point(112, 64)
		Me.lblACNo.Name = "lblACNo"
		Me.lblACNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblACNo.Size = New System.Drawing.Size(338, 17)
		Me.lblACNo.TabIndex = 10
		Me.lblACNo.Text = "Batch A/C No."
		'
		'lblACName
		'
		Me.lblACName.BackColor = System.Drawing.SystemColors.Control
		Me.lblACName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblACName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblACName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblACName.Location = New System.Drawing.Point(112, 80)
		Me.lblACName.Name = "lblACName"
		Me.lblACName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblACName.Size = New System.Drawing.Size(338, 25)
		Me.lblACName.TabIndex = 9
		Me.lblACName.Text = "Batch A/C Name"
		'
		'lblBatchName
		'
		Me.lblBatchName.BackColor = System.Drawing.SystemColors.Control
		Me.lblBatchName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBatchName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBatchName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBatchName.Location = New System.Drawing.Point(112, 32)
		Me.lblBatchName.Name = "lblBatchName"
		Me.lblBatchName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBatchName.Size = New System.Drawing.Size(201, 17)
		Me.lblBatchName.TabIndex = 8
		Me.lblBatchName.Text = "Batch Name"
		'
		'lblBatchID
		'
		Me.lblBatchID.BackColor = System.Drawing.SystemColors.Control
		Me.lblBatchID.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBatchID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBatchID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBatchID.Location = New System.Drawing.Point(112, 16)
		Me.lblBatchID.Name = "lblBatchID"
		Me.lblBatchID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBatchID.Size = New System.Drawing.Size(139, 17)
		Me.lblBatchID.TabIndex = 7
		Me.lblBatchID.Text = "Batch ID"
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(8, 48)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(106, 17)
		Me.Label12.TabIndex = 6
		Me.Label12.Text = "Transaction Type:"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(104, 17)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "Batch ID :"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 80)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(107, 17)
		Me.Label2.TabIndex = 4
		Me.Label2.Text = "Batch A/C Name :"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 64)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(104, 17)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "Batch A/C Number :"
		'
		'lblTxType
		'
		Me.lblTxType.BackColor = System.Drawing.SystemColors.Control
		Me.lblTxType.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTxType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTxType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTxType.Location = New System.Drawing.Point(112, 48)
		Me.lblTxType.Name = "lblTxType"
		Me.lblTxType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTxType.Size = New System.Drawing.Size(201, 17)
		Me.lblTxType.TabIndex = 1
		Me.lblTxType.Text = "Transaction Type"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Label17)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.lblRejectCount)
		Me.Frame1.Controls.Add(Me.Label15)
		Me.Frame1.Controls.Add(Me.Label14)
		Me.Frame1.Controls.Add(Me.Label13)
		Me.Frame1.Controls.Add(Me.Label11)
		Me.Frame1.Controls.Add(Me.lblTotalCount)
		Me.Frame1.Controls.Add(Me.lblInsertCount)
		Me.Frame1.Controls.Add(Me.lblImportDateTime)
		Me.Frame1.Controls.Add(Me.lblImportBy)
		Me.Frame1.Controls.Add(Me.lblImportFileName)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(476, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(305, 113)
		Me.Frame1.TabIndex = 11
		Me.Frame1.TabStop = False
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(7, 88)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(126, 17)
		Me.Label17.TabIndex = 23
		Me.Label17.Text = "Import By : "
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(7, 24)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(130, 17)
		Me.Label5.TabIndex = 12
		Me.Label5.Text = "No. of records imported : "
		'
		'lblRejectCount
		'
		Me.lblRejectCount.BackColor = System.Drawing.SystemColors.Control
		Me.lblRejectCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRejectCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRejectCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRejectCount.Location = New System.Drawing.Point(135, 40)
		Me.lblRejectCount.Name = "lblRejectCount"
		Me.lblRejectCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRejectCount.Size = New System.Drawing.Size(152, 17)
		Me.lblRejectCount.TabIndex = 22
		Me.lblRejectCount.Text = "RejectedRec"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(7, 56)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(123, 17)
		Me.Label15.TabIndex = 21
		Me.Label15.Text = "Import Date/Time : "
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(7, 72)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(120, 17)
		Me.Label14.TabIndex = 20
		Me.Label14.Text = "Import File Name : "
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(7, 8)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(129, 17)
		Me.Label13.TabIndex = 19
		Me.Label13.Text = "Total records :"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(7, 40)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(129, 17)
		Me.Label11.TabIndex = 18
		Me.Label11.Text = "No. of records rejected :"
		'
		'lblTotalCount
		'
		Me.lblTotalCount.BackColor = System.Drawing.SystemColors.Control
		Me.lblTotalCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotalCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTotalCount.Location = New System.Drawing.Point(135, 8)
		Me.lblTotalCount.Name = "lblTotalCount"
		Me.lblTotalCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalCount.Size = New System.Drawing.Size(149, 17)
		Me.lblTotalCount.TabIndex = 17
		Me.lblTotalCount.Text = "Total Records"
		'
		'lblInsertCount
		'
		Me.lblInsertCount.BackColor = System.Drawing.SystemColors.Control
		Me.lblInsertCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInsertCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInsertCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInsertCount.Location = New System.Drawing.Point(135, 24)
		Me.lblInsertCount.Name = "lblInsertCount"
		Me.lblInsertCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInsertCount.Size = New System.Drawing.Size(145, 17)
		Me.lblInsertCount.TabIndex = 16
		Me.lblInsertCount.Text = "ImportedRec"
		'
		'lblImportDateTime
		'
		Me.lblImportDateTime.BackColor = System.Drawing.SystemColors.Control
		Me.lblImportDateTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblImportDateTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblImportDateTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblImportDateTime.Location = New System.Drawing.Point(135, 56)
		Me.lblImportDateTime.Name = "lblImportDateTime"
		Me.lblImportDateTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblImportDateTime.Size = New System.Drawing.Size(161, 17)
		Me.lblImportDateTime.TabIndex = 15
		Me.lblImportDateTime.Text = "DateTime"
		'
		'lblImportBy
		'
		Me.lblImportBy.BackColor = System.Drawing.SystemColors.Control
		Me.lblImportBy.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblImportBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblImportBy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblImportBy.Location = New System.Drawing.Point(135, 88)
		Me.lblImportBy.Name = "lblImportBy"
		Me.lblImportBy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblImportBy.Size = New System.Drawing.Size(164, 17)
		Me.lblImportBy.TabIndex = 14
		Me.lblImportBy.Text = "Import By"
		'
		'lblImportFileName
		'
		Me.lblImportFileName.BackColor = System.Drawing.SystemColors.Control
		Me.lblImportFileName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblImportFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblImportFileName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblImportFileName.Location = New System.Drawing.Point(135, 72)
		Me.lblImportFileName.Name = "lblImportFileName"
		Me.lblImportFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblImportFileName.Size = New System.Drawing.Size(156, 17)
		Me.lblImportFileName.TabIndex = 13
		Me.lblImportFileName.Text = "ImportFileName"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 360)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(44, 25)
		Me.Label7.TabIndex = 29
		Me.Label7.Text = "Status : "
		'
		'lblDescription
		'
		Me.lblDescription.BackColor = System.Drawing.SystemColors.Control
		Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDescription.Location = New System.Drawing.Point(52, 360)
		Me.lblDescription.Name = "lblDescription"
		Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDescription.Size = New System.Drawing.Size(406, 25)
		Me.lblDescription.TabIndex = 27
		Me.lblDescription.Text = "Reject Reason : "
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 136)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(115, 17)
		Me.Label6.TabIndex = 24
		Me.Label6.Text = "Reject Records :"
		'
		'tblImportRptHeader
		'
		Me.tblImportRptHeader.BackColor = System.Drawing.SystemColors.Control
		Me.tblImportRptHeader.CommandTimeout = 0
		Me.tblImportRptHeader.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
		Me.tblImportRptHeader.ConnectionString = Nothing
		Me.tblImportRptHeader.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
		Me.tblImportRptHeader.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
		Me.tblImportRptHeader.Location = New System.Drawing.Point(199, 286)
		Me.tblImportRptHeader.LockType = ADODB.LockTypeEnum.adLockOptimistic
		Me.tblImportRptHeader.Name = "tblImportRptHeader"
		Me.tblImportRptHeader.RecordSource = "ImportRptHeader"
		Me.tblImportRptHeader.Size = New System.Drawing.Size(130, 26)
		Me.tblImportRptHeader.TabIndex = 30
		Me.tblImportRptHeader.Text = "ImportRptHeader"
		Me.tblImportRptHeader.Visible = False
		'
		'tblImportRptDetail
		'
		Me.tblImportRptDetail.BackColor = System.Drawing.SystemColors.Control
		Me.tblImportRptDetail.CommandTimeout = 0
		Me.tblImportRptDetail.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
		Me.tblImportRptDetail.ConnectionString = Nothing
		Me.tblImportRptDetail.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
		Me.tblImportRptDetail.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
		Me.tblImportRptDetail.Location = New System.Drawing.Point(343, 286)
		Me.tblImportRptDetail.LockType = ADODB.LockTypeEnum.adLockOptimistic
		Me.tblImportRptDetail.Name = "tblImportRptDetail"
		Me.tblImportRptDetail.RecordSource = "ImportRptDetail"
		Me.tblImportRptDetail.Size = New System.Drawing.Size(130, 26)
		Me.tblImportRptDetail.TabIndex = 31
		Me.tblImportRptDetail.Text = "ImportRptDetail"
		Me.tblImportRptDetail.Visible = False
		'
		'DataGridView1
		'
		Me.DataGridView1.AllowUserToAddRows = False
		Me.DataGridView1.AllowUserToDeleteRows = False
		Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Control
		Me.DataGridView1.ColumnHeadersHeight = 21
		Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column6, Me.Column3, Me.Column4, Me.Column5})
		Me.DataGridView1.Location = New System.Drawing.Point(12, 156)
		Me.DataGridView1.Name = "DataGridView1"
		Me.DataGridView1.ReadOnly = True
		Me.DataGridView1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		Me.DataGridView1.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DataGridView1.RowTemplate.Height = 19
		Me.DataGridView1.Size = New System.Drawing.Size(769, 193)
		Me.DataGridView1.TabIndex = 32
		'
		'Column1
		'
		Me.Column1.DataPropertyName = "LineNo"
		Me.Column1.HeaderText = "Line No."
		Me.Column1.Name = "Column1"
		Me.Column1.ReadOnly = True
		Me.Column1.Width = 75
		'
		'Column2
		'
		Me.Column2.DataPropertyName = "ACNo"
		Me.Column2.HeaderText = "A/C Number"
		Me.Column2.Name = "Column2"
		Me.Column2.ReadOnly = True
		Me.Column2.Width = 110
		'
		'Column6
		'
		Me.Column6.DataPropertyName = "ACName"
		Me.Column6.HeaderText = "A/C Name"
		Me.Column6.Name = "Column6"
		Me.Column6.ReadOnly = True
		Me.Column6.Width = 95
		'
		'Column3
		'
		Me.Column3.DataPropertyName = "Amount"
		Me.Column3.HeaderText = "Amount"
		Me.Column3.Name = "Column3"
		Me.Column3.ReadOnly = True
		Me.Column3.Width = 68
		'
		'Column4
		'
		Me.Column4.DataPropertyName = "Reference"
		Me.Column4.HeaderText = "Reference"
		Me.Column4.Name = "Column4"
		Me.Column4.ReadOnly = True
		Me.Column4.Width = 78
		'
		'Column5
		'
		Me.Column5.DataPropertyName = "RejectReason"
		Me.Column5.HeaderText = "Reject Reason"
		Me.Column5.Name = "Column5"
		Me.Column5.ReadOnly = True
		Me.Column5.Width = 533
		'
		'frmImportRpt
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(793, 398)
		Me.Controls.Add(Me.tblImportRptDetail)
		Me.Controls.Add(Me.tblImportRptHeader)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.fraInfo1)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.lblDescription)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.DataGridView1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmImportRpt"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "AC02 - Last Import Summary Report"
		Me.fraInfo1.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents tblImportRptHeader As Microsoft.VisualBasic.Compatibility.VB6.ADODC
	Friend WithEvents tblImportRptDetail As Microsoft.VisualBasic.Compatibility.VB6.ADODC
	Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
	Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region 
End Class
