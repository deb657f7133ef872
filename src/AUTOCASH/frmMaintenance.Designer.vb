<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaintenance
#Region "Windows Form Designer generated code "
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
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdDuplicate As System.Windows.Forms.Button
	Public WithEvents cmdDelAmt As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdEdit As System.Windows.Forms.Button
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents lblDelAmtCnt As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents lblTotalCnt As System.Windows.Forms.Label
	Public WithEvents lblTotalAmt As System.Windows.Forms.Label
	Public WithEvents fraButtons As System.Windows.Forms.Panel
	Public WithEvents lblTxType As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents lblFileName As System.Windows.Forms.Label
	Public WithEvents lblRef As System.Windows.Forms.Label
	Public WithEvents lblACName As System.Windows.Forms.Label
	Public WithEvents lblCode As System.Windows.Forms.Label
	Public WithEvents lblACNo As System.Windows.Forms.Label
	Public WithEvents fraInfo As System.Windows.Forms.Panel
	Public WithEvents cboSearch As System.Windows.Forms.ComboBox
	Public WithEvents txtSearch As System.Windows.Forms.TextBox
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents fraSearch As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.fraButtons = New System.Windows.Forms.Panel()
        Me.cmdDuplicate = New System.Windows.Forms.Button()
        Me.cmdDelAmt = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.lblDelAmtCnt = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblTotalCnt = New System.Windows.Forms.Label()
        Me.lblTotalAmt = New System.Windows.Forms.Label()
        Me.fraInfo = New System.Windows.Forms.Panel()
        Me.lblTxType = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblRef = New System.Windows.Forms.Label()
        Me.lblACName = New System.Windows.Forms.Label()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.lblACNo = New System.Windows.Forms.Label()
        Me.fraSearch = New System.Windows.Forms.GroupBox()
        Me.cboSearch = New System.Windows.Forms.ComboBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.tblTmp = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblAPHeader = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblAPDetail = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblImportRptHeader = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblImportRptDetail = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.dgvAmount = New System.Windows.Forms.DataGridView()
        Me.SpFileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpPayID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpACName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpAcNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SptmpACNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpAmtDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpPayRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fraButtons.SuspendLayout()
        Me.fraInfo.SuspendLayout()
        Me.fraSearch.SuspendLayout()
        CType(Me.dgvAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(720, 573)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(73, 25)
        Me.cmdExit.TabIndex = 26
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'fraButtons
        '
        Me.fraButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraButtons.BackColor = System.Drawing.SystemColors.Control
        Me.fraButtons.Controls.Add(Me.cmdDuplicate)
        Me.fraButtons.Controls.Add(Me.cmdDelAmt)
        Me.fraButtons.Controls.Add(Me.cmdDelete)
        Me.fraButtons.Controls.Add(Me.cmdEdit)
        Me.fraButtons.Controls.Add(Me.cmdAdd)
        Me.fraButtons.Controls.Add(Me.lblDelAmtCnt)
        Me.fraButtons.Controls.Add(Me.Label6)
        Me.fraButtons.Controls.Add(Me.Label11)
        Me.fraButtons.Controls.Add(Me.Label5)
        Me.fraButtons.Controls.Add(Me.lblTotalCnt)
        Me.fraButtons.Controls.Add(Me.lblTotalAmt)
        Me.fraButtons.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraButtons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraButtons.Location = New System.Drawing.Point(8, 541)
        Me.fraButtons.Name = "fraButtons"
        Me.fraButtons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraButtons.Size = New System.Drawing.Size(793, 65)
        Me.fraButtons.TabIndex = 17
        '
        'cmdDuplicate
        '
        Me.cmdDuplicate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDuplicate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDuplicate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDuplicate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDuplicate.Location = New System.Drawing.Point(216, 32)
        Me.cmdDuplicate.Name = "cmdDuplicate"
        Me.cmdDuplicate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDuplicate.Size = New System.Drawing.Size(73, 25)
        Me.cmdDuplicate.TabIndex = 22
        Me.cmdDuplicate.Text = "D&uplicate"
        Me.cmdDuplicate.UseVisualStyleBackColor = False
        '
        'cmdDelAmt
        '
        Me.cmdDelAmt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDelAmt.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelAmt.Location = New System.Drawing.Point(304, 32)
        Me.cmdDelAmt.Name = "cmdDelAmt"
        Me.cmdDelAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelAmt.Size = New System.Drawing.Size(97, 25)
        Me.cmdDelAmt.TabIndex = 24
        Me.cmdDelAmt.Text = "Delete Amount"
        Me.cmdDelAmt.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(144, 32)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(73, 25)
        Me.cmdDelete.TabIndex = 20
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(72, 32)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(73, 25)
        Me.cmdEdit.TabIndex = 18
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(0, 32)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(73, 25)
        Me.cmdAdd.TabIndex = 16
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'lblDelAmtCnt
        '
        Me.lblDelAmtCnt.BackColor = System.Drawing.SystemColors.Control
        Me.lblDelAmtCnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDelAmtCnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelAmtCnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDelAmtCnt.Location = New System.Drawing.Point(536, 0)
        Me.lblDelAmtCnt.Name = "lblDelAmtCnt"
        Me.lblDelAmtCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDelAmtCnt.Size = New System.Drawing.Size(81, 17)
        Me.lblDelAmtCnt.TabIndex = 29
        Me.lblDelAmtCnt.Text = "DelAmt Count"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(416, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(122, 17)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Delete Amount Entries :"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(73, 17)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Total Entries :"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(168, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Total Amount:"
        '
        'lblTotalCnt
        '
        Me.lblTotalCnt.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCnt.Location = New System.Drawing.Point(80, 0)
        Me.lblTotalCnt.Name = "lblTotalCnt"
        Me.lblTotalCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCnt.Size = New System.Drawing.Size(81, 17)
        Me.lblTotalCnt.TabIndex = 21
        Me.lblTotalCnt.Text = "Total Count"
        '
        'lblTotalAmt
        '
        Me.lblTotalAmt.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalAmt.Location = New System.Drawing.Point(240, 0)
        Me.lblTotalAmt.Name = "lblTotalAmt"
        Me.lblTotalAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalAmt.Size = New System.Drawing.Size(153, 17)
        Me.lblTotalAmt.TabIndex = 19
        Me.lblTotalAmt.Text = "Total Amount"
        '
        'fraInfo
        '
        Me.fraInfo.BackColor = System.Drawing.SystemColors.Control
        Me.fraInfo.Controls.Add(Me.lblTxType)
        Me.fraInfo.Controls.Add(Me.Label4)
        Me.fraInfo.Controls.Add(Me.Label3)
        Me.fraInfo.Controls.Add(Me.Label2)
        Me.fraInfo.Controls.Add(Me.Label1)
        Me.fraInfo.Controls.Add(Me.Label12)
        Me.fraInfo.Controls.Add(Me.lblFileName)
        Me.fraInfo.Controls.Add(Me.lblRef)
        Me.fraInfo.Controls.Add(Me.lblACName)
        Me.fraInfo.Controls.Add(Me.lblCode)
        Me.fraInfo.Controls.Add(Me.lblACNo)
        Me.fraInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraInfo.Location = New System.Drawing.Point(8, 8)
        Me.fraInfo.Name = "fraInfo"
        Me.fraInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraInfo.Size = New System.Drawing.Size(458, 136)
        Me.fraInfo.TabIndex = 5
        '
        'lblTxType
        '
        Me.lblTxType.BackColor = System.Drawing.SystemColors.Control
        Me.lblTxType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTxType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTxType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxType.Location = New System.Drawing.Point(120, 40)
        Me.lblTxType.Name = "lblTxType"
        Me.lblTxType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTxType.Size = New System.Drawing.Size(201, 17)
        Me.lblTxType.TabIndex = 27
        Me.lblTxType.Text = "Transaction Type"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Batch Name :"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(111, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Batch A/C Number :"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(105, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Batch A/C Name :"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(97, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Batch ID :"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(97, 17)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Transaction Type:"
        '
        'lblFileName
        '
        Me.lblFileName.BackColor = System.Drawing.SystemColors.Control
        Me.lblFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFileName.Location = New System.Drawing.Point(120, 8)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileName.Size = New System.Drawing.Size(81, 17)
        Me.lblFileName.TabIndex = 10
        Me.lblFileName.Text = "Batch ID"
        '
        'lblRef
        '
        Me.lblRef.BackColor = System.Drawing.SystemColors.Control
        Me.lblRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRef.Location = New System.Drawing.Point(120, 24)
        Me.lblRef.Name = "lblRef"
        Me.lblRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRef.Size = New System.Drawing.Size(217, 17)
        Me.lblRef.TabIndex = 9
        Me.lblRef.Text = "Batch Name"
        '
        'lblACName
        '
        Me.lblACName.BackColor = System.Drawing.SystemColors.Control
        Me.lblACName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblACName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblACName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblACName.Location = New System.Drawing.Point(120, 72)
        Me.lblACName.Name = "lblACName"
        Me.lblACName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblACName.Size = New System.Drawing.Size(335, 64)
        Me.lblACName.TabIndex = 8
        Me.lblACName.Text = "Batch A/C Name"
        '
        'lblCode
        '
        Me.lblCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCode.Location = New System.Drawing.Point(272, 8)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCode.Size = New System.Drawing.Size(41, 17)
        Me.lblCode.TabIndex = 7
        Me.lblCode.Text = "Code"
        Me.lblCode.Visible = False
        '
        'lblACNo
        '
        Me.lblACNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblACNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblACNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblACNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblACNo.Location = New System.Drawing.Point(120, 56)
        Me.lblACNo.Name = "lblACNo"
        Me.lblACNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblACNo.Size = New System.Drawing.Size(335, 17)
        Me.lblACNo.TabIndex = 6
        Me.lblACNo.Text = "Batch A/C No."
        '
        'fraSearch
        '
        Me.fraSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraSearch.BackColor = System.Drawing.SystemColors.Control
        Me.fraSearch.Controls.Add(Me.cboSearch)
        Me.fraSearch.Controls.Add(Me.txtSearch)
        Me.fraSearch.Controls.Add(Me.cmdSearch)
        Me.fraSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSearch.Location = New System.Drawing.Point(481, 8)
        Me.fraSearch.Name = "fraSearch"
        Me.fraSearch.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSearch.Size = New System.Drawing.Size(320, 136)
        Me.fraSearch.TabIndex = 11
        Me.fraSearch.TabStop = False
        Me.fraSearch.Text = "Search By"
        '
        'cboSearch
        '
        Me.cboSearch.BackColor = System.Drawing.SystemColors.Window
        Me.cboSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearch.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearch.IntegralHeight = False
        Me.cboSearch.Items.AddRange(New Object() {"All fields", "Account Name", "Account Number", "Reference", "Amount"})
        Me.cboSearch.Location = New System.Drawing.Point(16, 24)
        Me.cboSearch.Name = "cboSearch"
        Me.cboSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearch.Size = New System.Drawing.Size(169, 25)
        Me.cboSearch.TabIndex = 0
        '
        'txtSearch
        '
        Me.txtSearch.AcceptsReturn = True
        Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
        Me.txtSearch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSearch.Location = New System.Drawing.Point(16, 59)
        Me.txtSearch.MaxLength = 0
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSearch.Size = New System.Drawing.Size(169, 20)
        Me.txtSearch.TabIndex = 2
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(200, 56)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(57, 25)
        Me.cmdSearch.TabIndex = 3
        Me.cmdSearch.Text = "&Search"
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'tblTmp
        '
        Me.tblTmp.BackColor = System.Drawing.SystemColors.Control
        Me.tblTmp.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adStayBOF
        Me.tblTmp.CommandTimeout = 0
        Me.tblTmp.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblTmp.ConnectionString = Nothing
        Me.tblTmp.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblTmp.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblTmp.Location = New System.Drawing.Point(115, 176)
        Me.tblTmp.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblTmp.Name = "tblTmp"
        Me.tblTmp.RecordSource = "APHeader"
        Me.tblTmp.Size = New System.Drawing.Size(130, 26)
        Me.tblTmp.TabIndex = 32
        Me.tblTmp.Text = "TmpData"
        Me.tblTmp.Visible = False
        '
        'tblAPHeader
        '
        Me.tblAPHeader.BackColor = System.Drawing.SystemColors.Control
        Me.tblAPHeader.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adStayBOF
        Me.tblAPHeader.CommandTimeout = 0
        Me.tblAPHeader.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblAPHeader.ConnectionString = Nothing
        Me.tblAPHeader.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblAPHeader.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblAPHeader.Location = New System.Drawing.Point(115, 209)
        Me.tblAPHeader.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPHeader.Name = "tblAPHeader"
        Me.tblAPHeader.RecordSource = "APHeader"
        Me.tblAPHeader.Size = New System.Drawing.Size(130, 26)
        Me.tblAPHeader.TabIndex = 33
        Me.tblAPHeader.Text = "APHeader"
        Me.tblAPHeader.Visible = False
        '
        'tblAPDetail
        '
        Me.tblAPDetail.BackColor = System.Drawing.SystemColors.Control
        Me.tblAPDetail.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adStayBOF
        Me.tblAPDetail.CommandTimeout = 0
        Me.tblAPDetail.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblAPDetail.ConnectionString = Nothing
        Me.tblAPDetail.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblAPDetail.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblAPDetail.Location = New System.Drawing.Point(115, 241)
        Me.tblAPDetail.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPDetail.Name = "tblAPDetail"
        Me.tblAPDetail.RecordSource = "APDetail"
        Me.tblAPDetail.Size = New System.Drawing.Size(130, 26)
        Me.tblAPDetail.TabIndex = 34
        Me.tblAPDetail.Text = "APDetail"
        Me.tblAPDetail.Visible = False
        '
        'tblImportRptHeader
        '
        Me.tblImportRptHeader.BackColor = System.Drawing.SystemColors.Control
        Me.tblImportRptHeader.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adStayBOF
        Me.tblImportRptHeader.CommandTimeout = 0
        Me.tblImportRptHeader.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblImportRptHeader.ConnectionString = Nothing
        Me.tblImportRptHeader.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblImportRptHeader.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblImportRptHeader.Location = New System.Drawing.Point(115, 273)
        Me.tblImportRptHeader.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblImportRptHeader.Name = "tblImportRptHeader"
        Me.tblImportRptHeader.RecordSource = "ImportRptHeader"
        Me.tblImportRptHeader.Size = New System.Drawing.Size(130, 26)
        Me.tblImportRptHeader.TabIndex = 35
        Me.tblImportRptHeader.Text = "ImportRptHeader"
        Me.tblImportRptHeader.Visible = False
        '
        'tblImportRptDetail
        '
        Me.tblImportRptDetail.BackColor = System.Drawing.SystemColors.Control
        Me.tblImportRptDetail.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adStayBOF
        Me.tblImportRptDetail.CommandTimeout = 0
        Me.tblImportRptDetail.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblImportRptDetail.ConnectionString = Nothing
        Me.tblImportRptDetail.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblImportRptDetail.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblImportRptDetail.Location = New System.Drawing.Point(115, 305)
        Me.tblImportRptDetail.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblImportRptDetail.Name = "tblImportRptDetail"
        Me.tblImportRptDetail.RecordSource = "ImportRptDetail"
        Me.tblImportRptDetail.Size = New System.Drawing.Size(130, 26)
        Me.tblImportRptDetail.TabIndex = 36
        Me.tblImportRptDetail.Text = "ImportRptDetail"
        Me.tblImportRptDetail.Visible = False
        '
        'dgvAmount
        '
        Me.dgvAmount.AllowUserToAddRows = False
        Me.dgvAmount.AllowUserToDeleteRows = False
        Me.dgvAmount.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAmount.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvAmount.ColumnHeadersHeight = 19
        Me.dgvAmount.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SpFileName, Me.SpCode, Me.SpPayID, Me.SpACName, Me.Column5, Me.Column6, Me.SpAcNo, Me.SptmpACNo, Me.SpAmtDesc, Me.spAmount, Me.SpPayRef, Me.SpRef})
        Me.dgvAmount.Location = New System.Drawing.Point(8, 150)
        Me.dgvAmount.MultiSelect = False
        Me.dgvAmount.Name = "dgvAmount"
        Me.dgvAmount.ReadOnly = True
        Me.dgvAmount.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAmount.Size = New System.Drawing.Size(793, 385)
        Me.dgvAmount.TabIndex = 37
        '
        'SpFileName
        '
        Me.SpFileName.DataPropertyName = "SpFileName"
        Me.SpFileName.HeaderText = "SpFileName"
        Me.SpFileName.Name = "SpFileName"
        Me.SpFileName.ReadOnly = True
        Me.SpFileName.Visible = False
        '
        'SpCode
        '
        Me.SpCode.DataPropertyName = "SpCode"
        Me.SpCode.HeaderText = "SpCode"
        Me.SpCode.Name = "SpCode"
        Me.SpCode.ReadOnly = True
        Me.SpCode.Visible = False
        '
        'SpPayID
        '
        Me.SpPayID.DataPropertyName = "SpPayID"
        Me.SpPayID.HeaderText = "Payee ID"
        Me.SpPayID.Name = "SpPayID"
        Me.SpPayID.ReadOnly = True
        Me.SpPayID.Visible = False
        '
        'SpACName
        '
        Me.SpACName.DataPropertyName = "SpACName"
        Me.SpACName.HeaderText = "AccountName"
        Me.SpACName.Name = "SpACName"
        Me.SpACName.ReadOnly = True
        Me.SpACName.Width = 160
        '
        'Column5
        '
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Visible = False
        '
        'Column6
        '
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Visible = False
        '
        'SpAcNo
        '
        Me.SpAcNo.DataPropertyName = "SpAcNo"
        Me.SpAcNo.HeaderText = "SpAcNo"
        Me.SpAcNo.Name = "SpAcNo"
        Me.SpAcNo.ReadOnly = True
        Me.SpAcNo.Visible = False
        '
        'SptmpACNo
        '
        Me.SptmpACNo.DataPropertyName = "SptmpACNo"
        Me.SptmpACNo.HeaderText = "Account Number"
        Me.SptmpACNo.Name = "SptmpACNo"
        Me.SptmpACNo.ReadOnly = True
        Me.SptmpACNo.Width = 145
        '
        'SpAmtDesc
        '
        Me.SpAmtDesc.DataPropertyName = "SpAmtDesc"
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.SpAmtDesc.DefaultCellStyle = DataGridViewCellStyle3
        Me.SpAmtDesc.HeaderText = "Amount"
        Me.SpAmtDesc.Name = "SpAmtDesc"
        Me.SpAmtDesc.ReadOnly = True
        Me.SpAmtDesc.Width = 130
        '
        'spAmount
        '
        Me.spAmount.DataPropertyName = "spAmount"
        Me.spAmount.HeaderText = "spAmount"
        Me.spAmount.Name = "spAmount"
        Me.spAmount.ReadOnly = True
        Me.spAmount.Visible = False
        '
        'SpPayRef
        '
        Me.SpPayRef.DataPropertyName = "SpPayRef"
        Me.SpPayRef.HeaderText = "Reference"
        Me.SpPayRef.Name = "SpPayRef"
        Me.SpPayRef.ReadOnly = True
        Me.SpPayRef.Width = 200
        '
        'SpRef
        '
        Me.SpRef.DataPropertyName = "SpRef"
        Me.SpRef.HeaderText = "SpRef"
        Me.SpRef.Name = "SpRef"
        Me.SpRef.ReadOnly = True
        Me.SpRef.Visible = False
        '
        'frmMaintenance
        '
        Me.AcceptButton = Me.cmdSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdExit
        Me.ClientSize = New System.Drawing.Size(810, 609)
        Me.Controls.Add(Me.tblImportRptDetail)
        Me.Controls.Add(Me.tblImportRptHeader)
        Me.Controls.Add(Me.tblAPDetail)
        Me.Controls.Add(Me.tblAPHeader)
        Me.Controls.Add(Me.tblTmp)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.fraButtons)
        Me.Controls.Add(Me.fraInfo)
        Me.Controls.Add(Me.fraSearch)
        Me.Controls.Add(Me.dgvAmount)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(3, 23)
        Me.Name = "frmMaintenance"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AutoCash Instruction Maintenance"
        Me.fraButtons.ResumeLayout(False)
        Me.fraInfo.ResumeLayout(False)
        Me.fraSearch.ResumeLayout(False)
        Me.fraSearch.PerformLayout()
        CType(Me.dgvAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
	Friend WithEvents tblTmp As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblAPHeader As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblAPDetail As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblImportRptHeader As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblImportRptDetail As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents dgvAmount As DataGridView
    Friend WithEvents SpFileName As DataGridViewTextBoxColumn
    Friend WithEvents SpCode As DataGridViewTextBoxColumn
    Friend WithEvents SpPayID As DataGridViewTextBoxColumn
    Friend WithEvents SpACName As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents SpAcNo As DataGridViewTextBoxColumn
    Friend WithEvents SptmpACNo As DataGridViewTextBoxColumn
    Friend WithEvents SpAmtDesc As DataGridViewTextBoxColumn
    Friend WithEvents spAmount As DataGridViewTextBoxColumn
    Friend WithEvents SpPayRef As DataGridViewTextBoxColumn
    Friend WithEvents SpRef As DataGridViewTextBoxColumn
End Class
