<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmNewBatch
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
    Public WithEvents oCustNameText2 As System.Windows.Forms.TextBox
    Public WithEvents oCustNameText1 As System.Windows.Forms.TextBox
    Public WithEvents txtFileName As System.Windows.Forms.TextBox
    Public WithEvents txtACName As System.Windows.Forms.TextBox
    Public WithEvents txtRef As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cboPayCode As System.Windows.Forms.ComboBox
    Public WithEvents mskACNO As System.Windows.Forms.MaskedTextBox
    Public WithEvents oCustNameLabel As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
#End Region
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.oCustNameText2 = New System.Windows.Forms.TextBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.tblBatchHeader = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblAPHeader = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblSystemPara = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.oCustNameText1 = New System.Windows.Forms.TextBox()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.txtACName = New System.Windows.Forms.TextBox()
        Me.txtRef = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cboPayCode = New System.Windows.Forms.ComboBox()
        Me.mskACNO = New System.Windows.Forms.MaskedTextBox()
        Me.oCustNameLabel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'oCustNameText2
        '
        Me.oCustNameText2.AcceptsReturn = True
        Me.oCustNameText2.BackColor = System.Drawing.SystemColors.Window
        Me.oCustNameText2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.oCustNameText2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oCustNameText2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oCustNameText2.Location = New System.Drawing.Point(168, 275)
        Me.oCustNameText2.MaxLength = 35
        Me.oCustNameText2.Name = "oCustNameText2"
        Me.oCustNameText2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oCustNameText2.Size = New System.Drawing.Size(289, 21)
        Me.oCustNameText2.TabIndex = 7
        Me.oCustNameText2.Text = "12345678901234567890123456789012345"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.tblBatchHeader)
        Me.Frame2.Controls.Add(Me.tblAPHeader)
        Me.Frame2.Controls.Add(Me.tblSystemPara)
        Me.Frame2.Controls.Add(Me.oCustNameText1)
        Me.Frame2.Controls.Add(Me.txtFileName)
        Me.Frame2.Controls.Add(Me.txtACName)
        Me.Frame2.Controls.Add(Me.txtRef)
        Me.Frame2.Controls.Add(Me.cmdOK)
        Me.Frame2.Controls.Add(Me.cmdCancel)
        Me.Frame2.Controls.Add(Me.cboPayCode)
        Me.Frame2.Controls.Add(Me.mskACNO)
        Me.Frame2.Controls.Add(Me.oCustNameLabel)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label17)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(510, 424)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Please Input The Following Information :"
        '
        'tblBatchHeader
        '
        Me.tblBatchHeader.BackColor = System.Drawing.SystemColors.Control
        Me.tblBatchHeader.CommandTimeout = 0
        Me.tblBatchHeader.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblBatchHeader.ConnectionString = Nothing
        Me.tblBatchHeader.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        Me.tblBatchHeader.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblBatchHeader.Location = New System.Drawing.Point(15, 376)
        Me.tblBatchHeader.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblBatchHeader.Name = "tblBatchHeader"
        Me.tblBatchHeader.RecordSource = "BatchHeader"
        Me.tblBatchHeader.Size = New System.Drawing.Size(130, 26)
        Me.tblBatchHeader.TabIndex = 18
        Me.tblBatchHeader.Text = "BatchHeader"
        Me.tblBatchHeader.Visible = False
        '
        'tblAPHeader
        '
        Me.tblAPHeader.BackColor = System.Drawing.SystemColors.Control
        Me.tblAPHeader.CommandTimeout = 0
        Me.tblAPHeader.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblAPHeader.ConnectionString = Nothing
        Me.tblAPHeader.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblAPHeader.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblAPHeader.Location = New System.Drawing.Point(15, 340)
        Me.tblAPHeader.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPHeader.Name = "tblAPHeader"
        Me.tblAPHeader.RecordSource = "APHEADER"
        Me.tblAPHeader.Size = New System.Drawing.Size(130, 26)
        Me.tblAPHeader.TabIndex = 17
        Me.tblAPHeader.Text = "APHeader"
        Me.tblAPHeader.Visible = False
        '
        'tblSystemPara
        '
        Me.tblSystemPara.BackColor = System.Drawing.SystemColors.Control
        Me.tblSystemPara.CommandTimeout = 0
        Me.tblSystemPara.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblSystemPara.ConnectionString = Nothing
        Me.tblSystemPara.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblSystemPara.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblSystemPara.Location = New System.Drawing.Point(15, 308)
        Me.tblSystemPara.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblSystemPara.Name = "tblSystemPara"
        Me.tblSystemPara.RecordSource = "SystemParameter"
        Me.tblSystemPara.Size = New System.Drawing.Size(130, 26)
        Me.tblSystemPara.TabIndex = 16
        Me.tblSystemPara.Text = "SystemPara"
        Me.tblSystemPara.Visible = False
        '
        'oCustNameText1
        '
        Me.oCustNameText1.AcceptsReturn = True
        Me.oCustNameText1.BackColor = System.Drawing.SystemColors.Window
        Me.oCustNameText1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.oCustNameText1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oCustNameText1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oCustNameText1.Location = New System.Drawing.Point(160, 235)
        Me.oCustNameText1.MaxLength = 35
        Me.oCustNameText1.Name = "oCustNameText1"
        Me.oCustNameText1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oCustNameText1.Size = New System.Drawing.Size(289, 21)
        Me.oCustNameText1.TabIndex = 6
        Me.oCustNameText1.Text = "12345678901234567890123456789012345"
        '
        'txtFileName
        '
        Me.txtFileName.AcceptsReturn = True
        Me.txtFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFileName.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFileName.Location = New System.Drawing.Point(160, 24)
        Me.txtFileName.MaxLength = 5
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFileName.Size = New System.Drawing.Size(57, 23)
        Me.txtFileName.TabIndex = 1
        Me.txtFileName.Text = "12345"
        '
        'txtACName
        '
        Me.txtACName.AcceptsReturn = True
        Me.txtACName.BackColor = System.Drawing.SystemColors.Window
        Me.txtACName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtACName.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtACName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtACName.Location = New System.Drawing.Point(160, 154)
        Me.txtACName.MaxLength = 140
        Me.txtACName.Multiline = True
        Me.txtACName.Name = "txtACName"
        Me.txtACName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtACName.Size = New System.Drawing.Size(336, 75)
        Me.txtACName.TabIndex = 5
        Me.txtACName.Text = "12345678901234567890123456789012345678901234567890123456789012345678901234567890" &
    "123456789012345678901234567890123456789012345678901234567890"
        '
        'txtRef
        '
        Me.txtRef.AcceptsReturn = True
        Me.txtRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef.Location = New System.Drawing.Point(160, 56)
        Me.txtRef.MaxLength = 25
        Me.txtRef.Name = "txtRef"
        Me.txtRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef.Size = New System.Drawing.Size(225, 23)
        Me.txtRef.TabIndex = 2
        Me.txtRef.Text = "1234567890123456789012345"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(232, 340)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(328, 340)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cboPayCode
        '
        Me.cboPayCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboPayCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayCode.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayCode.IntegralHeight = False
        Me.cboPayCode.Items.AddRange(New Object() {"Direct Debit", "Sundry Credit", "Salary Credit", "Manager Cheque Issuance"})
        Me.cboPayCode.Location = New System.Drawing.Point(160, 86)
        Me.cboPayCode.Name = "cboPayCode"
        Me.cboPayCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayCode.Size = New System.Drawing.Size(233, 25)
        Me.cboPayCode.TabIndex = 3
        '
        'mskACNO
        '
        Me.mskACNO.AllowPromptAsInput = False
        Me.mskACNO.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskACNO.Location = New System.Drawing.Point(160, 120)
        Me.mskACNO.Mask = "###-###-###############################"
        Me.mskACNO.Name = "mskACNO"
        Me.mskACNO.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mskACNO.ResetOnPrompt = False
        Me.mskACNO.Size = New System.Drawing.Size(336, 23)
        Me.mskACNO.TabIndex = 4
        '
        'oCustNameLabel
        '
        Me.oCustNameLabel.BackColor = System.Drawing.SystemColors.Control
        Me.oCustNameLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.oCustNameLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.oCustNameLabel.Location = New System.Drawing.Point(40, 235)
        Me.oCustNameLabel.Name = "oCustNameLabel"
        Me.oCustNameLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oCustNameLabel.Size = New System.Drawing.Size(107, 35)
        Me.oCustNameLabel.TabIndex = 15
        Me.oCustNameLabel.Text = "Ordering Customer Name :"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(40, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(113, 25)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Batch ID :"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(40, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(121, 25)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Account Number :"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(121, 25)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Account Name :"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(40, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(121, 25)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Batch Name :"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(40, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(105, 25)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "Transaction Type :"
        '
        'frmNewBatch
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(528, 438)
        Me.Controls.Add(Me.oCustNameText2)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(2, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewBatch"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Batch "
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tblBatchHeader As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblAPHeader As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblSystemPara As Microsoft.VisualBasic.Compatibility.VB6.ADODC
End Class
