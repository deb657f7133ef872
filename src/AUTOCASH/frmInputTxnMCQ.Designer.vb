<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputTxnMCQ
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
	Public WithEvents cmdNewDetails As System.Windows.Forms.Button
	Public WithEvents txtMailAddr4 As System.Windows.Forms.TextBox
	Public WithEvents txtMailAddr3 As System.Windows.Forms.TextBox
	Public WithEvents txtMailAddr2 As System.Windows.Forms.TextBox
	Public WithEvents txtMailAddr1 As System.Windows.Forms.TextBox
	Public WithEvents txtPayeeName2 As System.Windows.Forms.TextBox
	Public WithEvents txtPickLoc As System.Windows.Forms.TextBox
	Public WithEvents txtFaxNo As System.Windows.Forms.TextBox
	Public WithEvents txtEmail As System.Windows.Forms.TextBox
	Public WithEvents obCountry2 As System.Windows.Forms.RadioButton
	Public WithEvents obCountry1 As System.Windows.Forms.RadioButton
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents frameCountry As System.Windows.Forms.GroupBox
	Public WithEvents txtRemDetails As System.Windows.Forms.TextBox
	Public WithEvents MSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents lblSeqNo As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents cboDeliMethod As System.Windows.Forms.ComboBox
	Public WithEvents txtRef As System.Windows.Forms.TextBox
	Public WithEvents cmdNext As System.Windows.Forms.Button
	Public WithEvents cmdPrevious As System.Windows.Forms.Button
	Public WithEvents txtPayeeName1 As System.Windows.Forms.TextBox
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents mskValueDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents mskAmount As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents tblPRDetailMCQ As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblRDDetailMCQ As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Public WithEvents cmdCancelDetails As System.Windows.Forms.Button
    Public WithEvents cmdDeleteDetails As System.Windows.Forms.Button
    Public WithEvents cmdUpdateDetails As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputTxnMCQ))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtMailAddr4 = New System.Windows.Forms.TextBox()
        Me.txtMailAddr3 = New System.Windows.Forms.TextBox()
        Me.txtMailAddr2 = New System.Windows.Forms.TextBox()
        Me.txtMailAddr1 = New System.Windows.Forms.TextBox()
        Me.txtPayeeName2 = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.tblPRDetailMCQ = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblRDDetailMCQ = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.txtPickLoc = New System.Windows.Forms.TextBox()
        Me.txtFaxNo = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.frameCountry = New System.Windows.Forms.GroupBox()
        Me.obCountry2 = New System.Windows.Forms.RadioButton()
        Me.obCountry1 = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cmdCancelDetails = New System.Windows.Forms.Button()
        Me.cmdDeleteDetails = New System.Windows.Forms.Button()
        Me.cmdUpdateDetails = New System.Windows.Forms.Button()
        Me.txtRemDetails = New System.Windows.Forms.TextBox()
        Me.cmdNewDetails = New System.Windows.Forms.Button()
        Me.MSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSeqNo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboDeliMethod = New System.Windows.Forms.ComboBox()
        Me.txtRef = New System.Windows.Forms.TextBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.txtPayeeName1 = New System.Windows.Forms.TextBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.mskValueDate = New System.Windows.Forms.MaskedTextBox()
        Me.mskAmount = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.frameCountry.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtMailAddr4
        '
        Me.txtMailAddr4.AcceptsReturn = True
        Me.txtMailAddr4.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailAddr4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMailAddr4.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMailAddr4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMailAddr4.Location = New System.Drawing.Point(152, 142)
        Me.txtMailAddr4.MaxLength = 35
        Me.txtMailAddr4.Name = "txtMailAddr4"
        Me.txtMailAddr4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMailAddr4.Size = New System.Drawing.Size(313, 22)
        Me.txtMailAddr4.TabIndex = 6
        Me.txtMailAddr4.Text = "12345678901234567890123456789012345"
        '
        'txtMailAddr3
        '
        Me.txtMailAddr3.AcceptsReturn = True
        Me.txtMailAddr3.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailAddr3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMailAddr3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMailAddr3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMailAddr3.Location = New System.Drawing.Point(152, 118)
        Me.txtMailAddr3.MaxLength = 35
        Me.txtMailAddr3.Name = "txtMailAddr3"
        Me.txtMailAddr3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMailAddr3.Size = New System.Drawing.Size(313, 22)
        Me.txtMailAddr3.TabIndex = 5
        Me.txtMailAddr3.Text = "12345678901234567890123456789012345"
        '
        'txtMailAddr2
        '
        Me.txtMailAddr2.AcceptsReturn = True
        Me.txtMailAddr2.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailAddr2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMailAddr2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMailAddr2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMailAddr2.Location = New System.Drawing.Point(152, 94)
        Me.txtMailAddr2.MaxLength = 35
        Me.txtMailAddr2.Name = "txtMailAddr2"
        Me.txtMailAddr2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMailAddr2.Size = New System.Drawing.Size(313, 22)
        Me.txtMailAddr2.TabIndex = 4
        Me.txtMailAddr2.Text = "12345678901234567890123456789012345"
        '
        'txtMailAddr1
        '
        Me.txtMailAddr1.AcceptsReturn = True
        Me.txtMailAddr1.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailAddr1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMailAddr1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMailAddr1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMailAddr1.Location = New System.Drawing.Point(152, 70)
        Me.txtMailAddr1.MaxLength = 35
        Me.txtMailAddr1.Name = "txtMailAddr1"
        Me.txtMailAddr1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMailAddr1.Size = New System.Drawing.Size(313, 22)
        Me.txtMailAddr1.TabIndex = 3
        Me.txtMailAddr1.Text = "12345678901234567890123456789012345"
        '
        'txtPayeeName2
        '
        Me.txtPayeeName2.AcceptsReturn = True
        Me.txtPayeeName2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPayeeName2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayeeName2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayeeName2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayeeName2.Location = New System.Drawing.Point(152, 42)
        Me.txtPayeeName2.MaxLength = 35
        Me.txtPayeeName2.Name = "txtPayeeName2"
        Me.txtPayeeName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayeeName2.Size = New System.Drawing.Size(313, 22)
        Me.txtPayeeName2.TabIndex = 2
        Me.txtPayeeName2.Text = "12345678901234567890123456789012345"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.tblPRDetailMCQ)
        Me.Frame1.Controls.Add(Me.tblRDDetailMCQ)
        Me.Frame1.Controls.Add(Me.txtPickLoc)
        Me.Frame1.Controls.Add(Me.txtFaxNo)
        Me.Frame1.Controls.Add(Me.txtEmail)
        Me.Frame1.Controls.Add(Me.frameCountry)
        Me.Frame1.Controls.Add(Me.Frame2)
        Me.Frame1.Controls.Add(Me.cboDeliMethod)
        Me.Frame1.Controls.Add(Me.txtRef)
        Me.Frame1.Controls.Add(Me.cmdNext)
        Me.Frame1.Controls.Add(Me.cmdPrevious)
        Me.Frame1.Controls.Add(Me.txtPayeeName1)
        Me.Frame1.Controls.Add(Me.txtPayeeName2)
        Me.Frame1.Controls.Add(Me.txtMailAddr4)
        Me.Frame1.Controls.Add(Me.txtMailAddr3)
        Me.Frame1.Controls.Add(Me.txtMailAddr2)
        Me.Frame1.Controls.Add(Me.txtMailAddr1)
        Me.Frame1.Controls.Add(Me.cmdSave)
        Me.Frame1.Controls.Add(Me.cmdCancel)
        Me.Frame1.Controls.Add(Me.cmdDelete)
        Me.Frame1.Controls.Add(Me.mskValueDate)
        Me.Frame1.Controls.Add(Me.mskAmount)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 0)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(705, 561)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'tblPRDetailMCQ
        '
        Me.tblPRDetailMCQ.BackColor = System.Drawing.SystemColors.Control
        Me.tblPRDetailMCQ.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblPRDetailMCQ.CommandTimeout = 0
        Me.tblPRDetailMCQ.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblPRDetailMCQ.ConnectionString = Nothing
        Me.tblPRDetailMCQ.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Me.tblPRDetailMCQ.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblPRDetailMCQ.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblPRDetailMCQ.Location = New System.Drawing.Point(511, 266)
        Me.tblPRDetailMCQ.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblPRDetailMCQ.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblPRDetailMCQ.Name = "tblPRDetailMCQ"
        Me.tblPRDetailMCQ.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblPRDetailMCQ.RecordSource = "MCQ_TxnDTPR"
        Me.tblPRDetailMCQ.Size = New System.Drawing.Size(130, 26)
        Me.tblPRDetailMCQ.TabIndex = 24
        Me.tblPRDetailMCQ.Text = "APDetail"
        Me.tblPRDetailMCQ.Visible = False
        '
        'tblRDDetailMCQ
        '
        Me.tblRDDetailMCQ.BackColor = System.Drawing.SystemColors.Control
        Me.tblRDDetailMCQ.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblRDDetailMCQ.CommandTimeout = 0
        Me.tblRDDetailMCQ.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblRDDetailMCQ.ConnectionString = Nothing
        Me.tblRDDetailMCQ.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Me.tblRDDetailMCQ.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblRDDetailMCQ.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblRDDetailMCQ.Location = New System.Drawing.Point(511, 298)
        Me.tblRDDetailMCQ.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblRDDetailMCQ.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblRDDetailMCQ.Name = "tblRDDetailMCQ"
        Me.tblRDDetailMCQ.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblRDDetailMCQ.RecordSource = "MCQ_TxnDTRD"
        Me.tblRDDetailMCQ.Size = New System.Drawing.Size(130, 26)
        Me.tblRDDetailMCQ.TabIndex = 25
        Me.tblRDDetailMCQ.Text = "APDetail"
        Me.tblRDDetailMCQ.Visible = False
        '
        'txtPickLoc
        '
        Me.txtPickLoc.AcceptsReturn = True
        Me.txtPickLoc.BackColor = System.Drawing.SystemColors.Window
        Me.txtPickLoc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPickLoc.Enabled = False
        Me.txtPickLoc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPickLoc.Location = New System.Drawing.Point(344, 216)
        Me.txtPickLoc.MaxLength = 20
        Me.txtPickLoc.Name = "txtPickLoc"
        Me.txtPickLoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPickLoc.Size = New System.Drawing.Size(313, 20)
        Me.txtPickLoc.TabIndex = 42
        Me.txtPickLoc.Visible = False
        '
        'txtFaxNo
        '
        Me.txtFaxNo.AcceptsReturn = True
        Me.txtFaxNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtFaxNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFaxNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFaxNo.Location = New System.Drawing.Point(152, 296)
        Me.txtFaxNo.MaxLength = 15
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFaxNo.Size = New System.Drawing.Size(313, 20)
        Me.txtFaxNo.TabIndex = 13
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(152, 272)
        Me.txtEmail.MaxLength = 60
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(313, 20)
        Me.txtEmail.TabIndex = 12
        '
        'frameCountry
        '
        Me.frameCountry.BackColor = System.Drawing.SystemColors.Control
        Me.frameCountry.Controls.Add(Me.obCountry2)
        Me.frameCountry.Controls.Add(Me.obCountry1)
        Me.frameCountry.Controls.Add(Me.Label11)
        Me.frameCountry.Controls.Add(Me.Label6)
        Me.frameCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameCountry.Location = New System.Drawing.Point(488, 72)
        Me.frameCountry.Name = "frameCountry"
        Me.frameCountry.Padding = New System.Windows.Forms.Padding(0)
        Me.frameCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameCountry.Size = New System.Drawing.Size(169, 41)
        Me.frameCountry.TabIndex = 8
        Me.frameCountry.TabStop = False
        Me.frameCountry.Text = "Country"
        '
        'obCountry2
        '
        Me.obCountry2.BackColor = System.Drawing.SystemColors.Control
        Me.obCountry2.Cursor = System.Windows.Forms.Cursors.Default
        Me.obCountry2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.obCountry2.Location = New System.Drawing.Point(88, 16)
        Me.obCountry2.Name = "obCountry2"
        Me.obCountry2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.obCountry2.Size = New System.Drawing.Size(17, 17)
        Me.obCountry2.TabIndex = 2
        Me.obCountry2.TabStop = True
        Me.obCountry2.Text = "Option2"
        Me.obCountry2.UseVisualStyleBackColor = False
        '
        'obCountry1
        '
        Me.obCountry1.BackColor = System.Drawing.SystemColors.Control
        Me.obCountry1.Checked = True
        Me.obCountry1.Cursor = System.Windows.Forms.Cursors.Default
        Me.obCountry1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.obCountry1.Location = New System.Drawing.Point(16, 16)
        Me.obCountry1.Name = "obCountry1"
        Me.obCountry1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.obCountry1.Size = New System.Drawing.Size(17, 17)
        Me.obCountry1.TabIndex = 8
        Me.obCountry1.TabStop = True
        Me.obCountry1.Text = "Option1"
        Me.obCountry1.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(104, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(49, 17)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Overseas"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(32, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(41, 17)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Local"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdCancelDetails)
        Me.Frame2.Controls.Add(Me.cmdDeleteDetails)
        Me.Frame2.Controls.Add(Me.cmdUpdateDetails)
        Me.Frame2.Controls.Add(Me.txtRemDetails)
        Me.Frame2.Controls.Add(Me.cmdNewDetails)
        Me.Frame2.Controls.Add(Me.MSFlexGrid1)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.lblSeqNo)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(16, 368)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(617, 185)
        Me.Frame2.TabIndex = 30
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Remittance Details"
        '
        'cmdCancelDetails
        '
        Me.cmdCancelDetails.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelDetails.Location = New System.Drawing.Point(443, 144)
        Me.cmdCancelDetails.Name = "cmdCancelDetails"
        Me.cmdCancelDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelDetails.Size = New System.Drawing.Size(73, 25)
        Me.cmdCancelDetails.TabIndex = 38
        Me.cmdCancelDetails.Text = "Cancel"
        Me.cmdCancelDetails.UseVisualStyleBackColor = False
        '
        'cmdDeleteDetails
        '
        Me.cmdDeleteDetails.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteDetails.Location = New System.Drawing.Point(443, 117)
        Me.cmdDeleteDetails.Name = "cmdDeleteDetails"
        Me.cmdDeleteDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteDetails.Size = New System.Drawing.Size(73, 25)
        Me.cmdDeleteDetails.TabIndex = 37
        Me.cmdDeleteDetails.Text = "Delete"
        Me.cmdDeleteDetails.UseVisualStyleBackColor = False
        '
        'cmdUpdateDetails
        '
        Me.cmdUpdateDetails.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpdateDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpdateDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpdateDetails.Location = New System.Drawing.Point(443, 90)
        Me.cmdUpdateDetails.Name = "cmdUpdateDetails"
        Me.cmdUpdateDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpdateDetails.Size = New System.Drawing.Size(73, 25)
        Me.cmdUpdateDetails.TabIndex = 36
        Me.cmdUpdateDetails.Text = "Update"
        Me.cmdUpdateDetails.UseVisualStyleBackColor = False
        '
        'txtRemDetails
        '
        Me.txtRemDetails.AcceptsReturn = True
        Me.txtRemDetails.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemDetails.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemDetails.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemDetails.Location = New System.Drawing.Point(184, 24)
        Me.txtRemDetails.MaxLength = 80
        Me.txtRemDetails.Name = "txtRemDetails"
        Me.txtRemDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemDetails.Size = New System.Drawing.Size(417, 20)
        Me.txtRemDetails.TabIndex = 35
        Me.txtRemDetails.Text = "1234567890123456789012345678901234567890123456789012345678901234567890"
        '
        'cmdNewDetails
        '
        Me.cmdNewDetails.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNewDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewDetails.Location = New System.Drawing.Point(443, 64)
        Me.cmdNewDetails.Name = "cmdNewDetails"
        Me.cmdNewDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNewDetails.Size = New System.Drawing.Size(73, 25)
        Me.cmdNewDetails.TabIndex = 17
        Me.cmdNewDetails.Text = "New"
        Me.cmdNewDetails.UseVisualStyleBackColor = False
        '
        'MSFlexGrid1
        '
        Me.MSFlexGrid1.Location = New System.Drawing.Point(16, 64)
        Me.MSFlexGrid1.Name = "MSFlexGrid1"
        Me.MSFlexGrid1.OcxState = CType(resources.GetObject("MSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSFlexGrid1.Size = New System.Drawing.Size(385, 105)
        Me.MSFlexGrid1.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(128, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(49, 25)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Details :"
        '
        'lblSeqNo
        '
        Me.lblSeqNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSeqNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSeqNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeqNo.Location = New System.Drawing.Point(80, 24)
        Me.lblSeqNo.Name = "lblSeqNo"
        Me.lblSeqNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSeqNo.Size = New System.Drawing.Size(33, 25)
        Me.lblSeqNo.TabIndex = 33
        Me.lblSeqNo.Text = "0"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(57, 25)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Seq No."
        '
        'cboDeliMethod
        '
        Me.cboDeliMethod.BackColor = System.Drawing.SystemColors.Window
        Me.cboDeliMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDeliMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeliMethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDeliMethod.Items.AddRange(New Object() {"Hold for Pickup", "Mail to Payee", "Mail to Payer", "Courier to Payee", "Courier to Payer"})
        Me.cboDeliMethod.Location = New System.Drawing.Point(152, 216)
        Me.cboDeliMethod.Name = "cboDeliMethod"
        Me.cboDeliMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDeliMethod.Size = New System.Drawing.Size(169, 21)
        Me.cboDeliMethod.TabIndex = 10
        '
        'txtRef
        '
        Me.txtRef.AcceptsReturn = True
        Me.txtRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef.Location = New System.Drawing.Point(152, 240)
        Me.txtRef.MaxLength = 16
        Me.txtRef.Name = "txtRef"
        Me.txtRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef.Size = New System.Drawing.Size(169, 23)
        Me.txtRef.TabIndex = 11
        Me.txtRef.Text = "1234567890123456"
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Location = New System.Drawing.Point(96, 336)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(121, 25)
        Me.cmdNext.TabIndex = 14
        Me.cmdNext.Text = "Save and &Add New"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'cmdPrevious
        '
        Me.cmdPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrevious.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrevious.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrevious.Location = New System.Drawing.Point(24, 336)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrevious.Size = New System.Drawing.Size(73, 25)
        Me.cmdPrevious.TabIndex = 22
        Me.cmdPrevious.Text = "&Previous"
        Me.cmdPrevious.UseVisualStyleBackColor = False
        Me.cmdPrevious.Visible = False
        '
        'txtPayeeName1
        '
        Me.txtPayeeName1.AcceptsReturn = True
        Me.txtPayeeName1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPayeeName1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayeeName1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayeeName1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayeeName1.Location = New System.Drawing.Point(152, 16)
        Me.txtPayeeName1.MaxLength = 35
        Me.txtPayeeName1.Name = "txtPayeeName1"
        Me.txtPayeeName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayeeName1.Size = New System.Drawing.Size(313, 22)
        Me.txtPayeeName1.TabIndex = 1
        Me.txtPayeeName1.Text = "12345678901234567890123456789012345"
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(248, 336)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(73, 25)
        Me.cmdSave.TabIndex = 15
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(328, 336)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 25)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(248, 336)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(73, 25)
        Me.cmdDelete.TabIndex = 21
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'mskValueDate
        '
        Me.mskValueDate.AllowPromptAsInput = False
        Me.mskValueDate.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskValueDate.Location = New System.Drawing.Point(152, 192)
        Me.mskValueDate.Mask = "####/##/##"
        Me.mskValueDate.Name = "mskValueDate"
        Me.mskValueDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mskValueDate.ResetOnPrompt = False
        Me.mskValueDate.Size = New System.Drawing.Size(169, 23)
        Me.mskValueDate.TabIndex = 9
        '
        'mskAmount
        '
        Me.mskAmount.AllowPromptAsInput = False
        Me.mskAmount.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAmount.Location = New System.Drawing.Point(152, 168)
        Me.mskAmount.Name = "mskAmount"
        Me.mskAmount.Size = New System.Drawing.Size(169, 23)
        Me.mskAmount.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(32, 296)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(89, 17)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Fax number :"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(32, 272)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(73, 25)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "email :"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(32, 216)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 25)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Delivery Method :"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(344, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 25)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "( YYYY/MM/DD )"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(32, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 25)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Mailing Address :"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(32, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(105, 17)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Payee Name:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(32, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(121, 17)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Cheque Amount :"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(32, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(97, 17)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Value Date :"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(32, 240)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(97, 25)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Reference :"
        '
        'frmInputTxnMCQ
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(725, 573)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(11, -124)
        Me.Name = "frmInputTxnMCQ"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transaction Window"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.frameCountry.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
