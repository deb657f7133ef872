<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDefaultSettings
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = My.Forms.MDIfrmAPMain
		My.Forms.MDIfrmAPMain.Show()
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
	Public WithEvents txtOCName2 As System.Windows.Forms.TextBox
	Public WithEvents txtOCName1 As System.Windows.Forms.TextBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents txtDefACName As System.Windows.Forms.TextBox
	Public WithEvents txtDefFileName As System.Windows.Forms.TextBox
	Public WithEvents txtDefRef As System.Windows.Forms.TextBox
	Public WithEvents cboDefPayCode As System.Windows.Forms.ComboBox
	Public WithEvents txtPathname As System.Windows.Forms.TextBox
	Public WithEvents mskDefACNO As System.Windows.Forms.MaskedTextBox
	Public WithEvents LblOCName As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents Line1 As AUTOCASH.LineShapeArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._Line1_0 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.txtOCName2 = New System.Windows.Forms.TextBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.tblSystemPara = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.txtOCName1 = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtDefACName = New System.Windows.Forms.TextBox()
        Me.txtDefFileName = New System.Windows.Forms.TextBox()
        Me.txtDefRef = New System.Windows.Forms.TextBox()
        Me.cboDefPayCode = New System.Windows.Forms.ComboBox()
        Me.txtPathname = New System.Windows.Forms.TextBox()
        Me.mskDefACNO = New System.Windows.Forms.MaskedTextBox()
        Me.LblOCName = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._Line1_0})
        Me.ShapeContainer1.Size = New System.Drawing.Size(513, 396)
        Me.ShapeContainer1.TabIndex = 20
        Me.ShapeContainer1.TabStop = False
        '
        '_Line1_0
        '
        Me._Line1_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Line1_0.Name = "_Line1_0"
        Me._Line1_0.X1 = 8
        Me._Line1_0.X2 = 488
        Me._Line1_0.Y1 = 251
        Me._Line1_0.Y2 = 251
        '
        'txtOCName2
        '
        Me.txtOCName2.AcceptsReturn = True
        Me.txtOCName2.BackColor = System.Drawing.SystemColors.Window
        Me.txtOCName2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOCName2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOCName2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOCName2.Location = New System.Drawing.Point(176, 264)
        Me.txtOCName2.MaxLength = 0
        Me.txtOCName2.Name = "txtOCName2"
        Me.txtOCName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOCName2.Size = New System.Drawing.Size(297, 21)
        Me.txtOCName2.TabIndex = 19
        Me.txtOCName2.Text = "12345678901234567890123456789012345"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.tblSystemPara)
        Me.Frame5.Controls.Add(Me.txtOCName1)
        Me.Frame5.Controls.Add(Me.cmdCancel)
        Me.Frame5.Controls.Add(Me.cmdOK)
        Me.Frame5.Controls.Add(Me.txtDefACName)
        Me.Frame5.Controls.Add(Me.txtDefFileName)
        Me.Frame5.Controls.Add(Me.txtDefRef)
        Me.Frame5.Controls.Add(Me.cboDefPayCode)
        Me.Frame5.Controls.Add(Me.txtPathname)
        Me.Frame5.Controls.Add(Me.mskDefACNO)
        Me.Frame5.Controls.Add(Me.LblOCName)
        Me.Frame5.Controls.Add(Me.Label12)
        Me.Frame5.Controls.Add(Me.Label13)
        Me.Frame5.Controls.Add(Me.Label14)
        Me.Frame5.Controls.Add(Me.Label15)
        Me.Frame5.Controls.Add(Me.Label16)
        Me.Frame5.Controls.Add(Me.Label4)
        Me.Frame5.Controls.Add(Me.Label2)
        Me.Frame5.Controls.Add(Me.Label3)
        Me.Frame5.Controls.Add(Me.ShapeContainer1)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 8)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(513, 409)
        Me.Frame5.TabIndex = 0
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Please Input The Following System Default Value :"
        '
        'tblSystemPara
        '
        Me.tblSystemPara.BackColor = System.Drawing.SystemColors.Control
        Me.tblSystemPara.CommandTimeout = 0
        Me.tblSystemPara.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblSystemPara.ConnectionString = Nothing
        Me.tblSystemPara.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblSystemPara.Location = New System.Drawing.Point(31, 360)
        Me.tblSystemPara.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblSystemPara.Name = "tblSystemPara"
        Me.tblSystemPara.RecordSource = "SystemParameter"
        Me.tblSystemPara.Size = New System.Drawing.Size(130, 26)
        Me.tblSystemPara.TabIndex = 21
        Me.tblSystemPara.Text = "SystemPara"
        Me.tblSystemPara.Visible = False
        '
        'txtOCName1
        '
        Me.txtOCName1.AcceptsReturn = True
        Me.txtOCName1.BackColor = System.Drawing.SystemColors.Window
        Me.txtOCName1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOCName1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOCName1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOCName1.Location = New System.Drawing.Point(168, 224)
        Me.txtOCName1.MaxLength = 0
        Me.txtOCName1.Name = "txtOCName1"
        Me.txtOCName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOCName1.Size = New System.Drawing.Size(297, 21)
        Me.txtOCName1.TabIndex = 18
        Me.txtOCName1.Text = "12345678901234567890123456789012345"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(416, 360)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(320, 360)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'txtDefACName
        '
        Me.txtDefACName.AcceptsReturn = True
        Me.txtDefACName.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefACName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefACName.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefACName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefACName.Location = New System.Drawing.Point(168, 123)
        Me.txtDefACName.MaxLength = 140
        Me.txtDefACName.Multiline = True
        Me.txtDefACName.Name = "txtDefACName"
        Me.txtDefACName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefACName.Size = New System.Drawing.Size(329, 63)
        Me.txtDefACName.TabIndex = 4
        Me.txtDefACName.Text = "12345678901234567890"
        '
        'txtDefFileName
        '
        Me.txtDefFileName.AcceptsReturn = True
        Me.txtDefFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefFileName.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefFileName.Location = New System.Drawing.Point(168, 48)
        Me.txtDefFileName.MaxLength = 5
        Me.txtDefFileName.Name = "txtDefFileName"
        Me.txtDefFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefFileName.Size = New System.Drawing.Size(57, 23)
        Me.txtDefFileName.TabIndex = 1
        Me.txtDefFileName.Text = "12345"
        '
        'txtDefRef
        '
        Me.txtDefRef.AcceptsReturn = True
        Me.txtDefRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefRef.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefRef.Location = New System.Drawing.Point(168, 72)
        Me.txtDefRef.MaxLength = 25
        Me.txtDefRef.Name = "txtDefRef"
        Me.txtDefRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefRef.Size = New System.Drawing.Size(233, 23)
        Me.txtDefRef.TabIndex = 2
        Me.txtDefRef.Text = "1234567890123456789012345"
        '
        'cboDefPayCode
        '
        Me.cboDefPayCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboDefPayCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDefPayCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefPayCode.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDefPayCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDefPayCode.Items.AddRange(New Object() {"Direct Debit", "Sundry Credit", "Salary Credit", "Manager Cheque Issuance"})
        Me.cboDefPayCode.Location = New System.Drawing.Point(168, 192)
        Me.cboDefPayCode.Name = "cboDefPayCode"
        Me.cboDefPayCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDefPayCode.Size = New System.Drawing.Size(233, 25)
        Me.cboDefPayCode.TabIndex = 5
        '
        'txtPathname
        '
        Me.txtPathname.AcceptsReturn = True
        Me.txtPathname.BackColor = System.Drawing.SystemColors.Window
        Me.txtPathname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPathname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPathname.Location = New System.Drawing.Point(160, 312)
        Me.txtPathname.MaxLength = 0
        Me.txtPathname.Name = "txtPathname"
        Me.txtPathname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPathname.Size = New System.Drawing.Size(241, 20)
        Me.txtPathname.TabIndex = 6
        Me.txtPathname.Text = "A:\"
        '
        'mskDefACNO
        '
        Me.mskDefACNO.AllowPromptAsInput = False
        Me.mskDefACNO.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDefACNO.Location = New System.Drawing.Point(168, 96)
        Me.mskDefACNO.Mask = "###-###-###############################"
        Me.mskDefACNO.Name = "mskDefACNO"
        Me.mskDefACNO.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mskDefACNO.ResetOnPrompt = False
        Me.mskDefACNO.Size = New System.Drawing.Size(329, 23)
        Me.mskDefACNO.TabIndex = 3
        '
        'LblOCName
        '
        Me.LblOCName.BackColor = System.Drawing.SystemColors.Control
        Me.LblOCName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOCName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblOCName.Location = New System.Drawing.Point(40, 224)
        Me.LblOCName.Name = "LblOCName"
        Me.LblOCName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblOCName.Size = New System.Drawing.Size(105, 41)
        Me.LblOCName.TabIndex = 17
        Me.LblOCName.Text = "Ordering Customer Name :"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(40, 120)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(121, 25)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Account Name :"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(40, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(137, 25)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Account Number :"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(40, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(113, 25)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Batch ID :"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(40, 192)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(121, 17)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Transaction Type :"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(40, 72)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(113, 17)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Batch Name :"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(329, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Default Originating or Employer Account Information"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 288)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(305, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Default Directory of Generated Batch File"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(40, 312)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Path :"
        '
        'frmDefaultSettings
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(530, 424)
        Me.Controls.Add(Me.txtOCName2)
        Me.Controls.Add(Me.Frame5)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(2, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDefaultSettings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Default Settings"
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents tblSystemPara As Microsoft.VisualBasic.Compatibility.VB6.ADODC
	Private WithEvents _Line1_0 As Microsoft.VisualBasic.PowerPacks.LineShape
	Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
#End Region 
End Class
