<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenI2File
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.MdiParent = MDIfrmAPMain
        MDIfrmAPMain.Show()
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
    Public WithEvents txtPathname As System.Windows.Forms.TextBox
    Public WithEvents cboBatchID As System.Windows.Forms.ComboBox
    Public WithEvents mskPostDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents ctlProgressBar As System.Windows.Forms.ProgressBar
    Public WithEvents txtpgtool As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents lblRef As System.Windows.Forms.Label
    Public WithEvents lblTxType As System.Windows.Forms.Label
    Public WithEvents lblACNo As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents fraGenFile As System.Windows.Forms.GroupBox
    Public WithEvents labe1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraGenFile = New System.Windows.Forms.GroupBox()
        Me.txtOrgID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tblAPHeader = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblAPDetail = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.tblSystemPara = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtPathname = New System.Windows.Forms.TextBox()
        Me.cboBatchID = New System.Windows.Forms.ComboBox()
        Me.mskPostDate = New System.Windows.Forms.MaskedTextBox()
        Me.ctlProgressBar = New System.Windows.Forms.ProgressBar()
        Me.txtpgtool = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblRef = New System.Windows.Forms.Label()
        Me.lblTxType = New System.Windows.Forms.Label()
        Me.lblACNo = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.labe1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.fraGenFile.SuspendLayout()
        CType(Me.labe1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraGenFile
        '
        Me.fraGenFile.BackColor = System.Drawing.SystemColors.Control
        Me.fraGenFile.Controls.Add(Me.txtOrgID)
        Me.fraGenFile.Controls.Add(Me.Label5)
        Me.fraGenFile.Controls.Add(Me.txtFileName)
        Me.fraGenFile.Controls.Add(Me.Label2)
        Me.fraGenFile.Controls.Add(Me.tblAPHeader)
        Me.fraGenFile.Controls.Add(Me.tblAPDetail)
        Me.fraGenFile.Controls.Add(Me.tblSystemPara)
        Me.fraGenFile.Controls.Add(Me.cmdCancel)
        Me.fraGenFile.Controls.Add(Me.cmdOK)
        Me.fraGenFile.Controls.Add(Me.txtPathname)
        Me.fraGenFile.Controls.Add(Me.cboBatchID)
        Me.fraGenFile.Controls.Add(Me.mskPostDate)
        Me.fraGenFile.Controls.Add(Me.ctlProgressBar)
        Me.fraGenFile.Controls.Add(Me.txtpgtool)
        Me.fraGenFile.Controls.Add(Me.Label6)
        Me.fraGenFile.Controls.Add(Me.Label4)
        Me.fraGenFile.Controls.Add(Me.Label12)
        Me.fraGenFile.Controls.Add(Me.lblRef)
        Me.fraGenFile.Controls.Add(Me.lblTxType)
        Me.fraGenFile.Controls.Add(Me.lblACNo)
        Me.fraGenFile.Controls.Add(Me.Label18)
        Me.fraGenFile.Controls.Add(Me.Label3)
        Me.fraGenFile.Controls.Add(Me.Label1)
        Me.fraGenFile.Controls.Add(Me.Label24)
        Me.fraGenFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraGenFile.Location = New System.Drawing.Point(8, 0)
        Me.fraGenFile.Name = "fraGenFile"
        Me.fraGenFile.Padding = New System.Windows.Forms.Padding(0)
        Me.fraGenFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGenFile.Size = New System.Drawing.Size(545, 265)
        Me.fraGenFile.TabIndex = 2
        Me.fraGenFile.TabStop = False
        '
        'txtOrgID
        '
        Me.txtOrgID.AcceptsReturn = True
        Me.txtOrgID.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrgID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrgID.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrgID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrgID.Location = New System.Drawing.Point(128, 57)
        Me.txtOrgID.MaxLength = 8
        Me.txtOrgID.Name = "txtOrgID"
        Me.txtOrgID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrgID.Size = New System.Drawing.Size(96, 23)
        Me.txtOrgID.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(25, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(96, 32)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "IDEAL Organization ID:"
        '
        'txtFileName
        '
        Me.txtFileName.AcceptsReturn = True
        Me.txtFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFileName.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFileName.Location = New System.Drawing.Point(127, 149)
        Me.txtFileName.MaxLength = 20
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFileName.Size = New System.Drawing.Size(194, 23)
        Me.txtFileName.TabIndex = 29
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(25, 154)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "File Name:"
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
        Me.tblAPHeader.Location = New System.Drawing.Point(156, 231)
        Me.tblAPHeader.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPHeader.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblAPHeader.Name = "tblAPHeader"
        Me.tblAPHeader.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblAPHeader.RecordSource = "APHEADER"
        Me.tblAPHeader.Size = New System.Drawing.Size(130, 26)
        Me.tblAPHeader.TabIndex = 27
        Me.tblAPHeader.Text = "APHEADER"
        Me.tblAPHeader.Visible = False
        '
        'tblAPDetail
        '
        Me.tblAPDetail.BackColor = System.Drawing.SystemColors.Control
        Me.tblAPDetail.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblAPDetail.CommandTimeout = 0
        Me.tblAPDetail.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblAPDetail.ConnectionString = Nothing
        Me.tblAPDetail.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Me.tblAPDetail.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        Me.tblAPDetail.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblAPDetail.Location = New System.Drawing.Point(4, 231)
        Me.tblAPDetail.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPDetail.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblAPDetail.Name = "tblAPDetail"
        Me.tblAPDetail.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblAPDetail.RecordSource = "APDETAIL"
        Me.tblAPDetail.Size = New System.Drawing.Size(130, 26)
        Me.tblAPDetail.TabIndex = 26
        Me.tblAPDetail.Text = "APDETAIL"
        Me.tblAPDetail.Visible = False
        '
        'tblSystemPara
        '
        Me.tblSystemPara.BackColor = System.Drawing.SystemColors.Control
        Me.tblSystemPara.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblSystemPara.CommandTimeout = 0
        Me.tblSystemPara.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblSystemPara.ConnectionString = Nothing
        Me.tblSystemPara.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Me.tblSystemPara.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblSystemPara.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblSystemPara.Location = New System.Drawing.Point(375, 85)
        Me.tblSystemPara.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblSystemPara.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblSystemPara.Name = "tblSystemPara"
        Me.tblSystemPara.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblSystemPara.RecordSource = "SystemParameter"
        Me.tblSystemPara.Size = New System.Drawing.Size(130, 26)
        Me.tblSystemPara.TabIndex = 25
        Me.tblSystemPara.Text = "SystemPara"
        Me.tblSystemPara.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(456, 224)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(368, 224)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 20
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'txtPathname
        '
        Me.txtPathname.AcceptsReturn = True
        Me.txtPathname.BackColor = System.Drawing.SystemColors.Window
        Me.txtPathname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPathname.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPathname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPathname.Location = New System.Drawing.Point(128, 120)
        Me.txtPathname.MaxLength = 250
        Me.txtPathname.Name = "txtPathname"
        Me.txtPathname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPathname.Size = New System.Drawing.Size(281, 23)
        Me.txtPathname.TabIndex = 3
        Me.txtPathname.Text = "txtPathname"
        '
        'cboBatchID
        '
        Me.cboBatchID.BackColor = System.Drawing.SystemColors.Window
        Me.cboBatchID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBatchID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBatchID.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBatchID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBatchID.IntegralHeight = False
        Me.cboBatchID.Location = New System.Drawing.Point(128, 24)
        Me.cboBatchID.Name = "cboBatchID"
        Me.cboBatchID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBatchID.Size = New System.Drawing.Size(89, 25)
        Me.cboBatchID.TabIndex = 0
        '
        'mskPostDate
        '
        Me.mskPostDate.AllowPromptAsInput = False
        Me.mskPostDate.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPostDate.Location = New System.Drawing.Point(128, 88)
        Me.mskPostDate.Mask = "##/##/####"
        Me.mskPostDate.Name = "mskPostDate"
        Me.mskPostDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mskPostDate.ResetOnPrompt = False
        Me.mskPostDate.Size = New System.Drawing.Size(105, 23)
        Me.mskPostDate.TabIndex = 1
        '
        'ctlProgressBar
        '
        Me.ctlProgressBar.Location = New System.Drawing.Point(8, 184)
        Me.ctlProgressBar.Name = "ctlProgressBar"
        Me.ctlProgressBar.Size = New System.Drawing.Size(513, 25)
        Me.ctlProgressBar.TabIndex = 5
        Me.ctlProgressBar.Visible = False
        '
        'txtpgtool
        '
        Me.txtpgtool.AcceptsReturn = True
        Me.txtpgtool.BackColor = System.Drawing.SystemColors.Menu
        Me.txtpgtool.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtpgtool.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpgtool.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtpgtool.Location = New System.Drawing.Point(8, 184)
        Me.txtpgtool.MaxLength = 0
        Me.txtpgtool.Name = "txtpgtool"
        Me.txtpgtool.ReadOnly = True
        Me.txtpgtool.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtpgtool.Size = New System.Drawing.Size(513, 26)
        Me.txtpgtool.TabIndex = 24
        Me.txtpgtool.Text = "txtpgtool"
        Me.txtpgtool.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(240, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(97, 17)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Batch Name :"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(240, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(94, 17)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Batch A/C No. :"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(240, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(96, 17)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Transaction Type:"
        '
        'lblRef
        '
        Me.lblRef.BackColor = System.Drawing.SystemColors.Control
        Me.lblRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRef.Location = New System.Drawing.Point(336, 56)
        Me.lblRef.Name = "lblRef"
        Me.lblRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRef.Size = New System.Drawing.Size(185, 17)
        Me.lblRef.TabIndex = 15
        Me.lblRef.Text = "Batch Name"
        '
        'lblTxType
        '
        Me.lblTxType.BackColor = System.Drawing.SystemColors.Control
        Me.lblTxType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTxType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTxType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxType.Location = New System.Drawing.Point(336, 24)
        Me.lblTxType.Name = "lblTxType"
        Me.lblTxType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTxType.Size = New System.Drawing.Size(145, 17)
        Me.lblTxType.TabIndex = 14
        Me.lblTxType.Text = "Transaction Type"
        '
        'lblACNo
        '
        Me.lblACNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblACNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblACNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblACNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblACNo.Location = New System.Drawing.Point(336, 40)
        Me.lblACNo.Name = "lblACNo"
        Me.lblACNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblACNo.Size = New System.Drawing.Size(169, 17)
        Me.lblACNo.TabIndex = 13
        Me.lblACNo.Text = "Batch A/C No."
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(24, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(96, 25)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Posting Date :"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(24, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(105, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Source Batch ID:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(97, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Destination Path:"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(232, 96)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(89, 17)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "(DD/MM/YYYY)"
        '
        'frmGenI2File
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(563, 276)
        Me.Controls.Add(Me.fraGenFile)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGenI2File"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generate Ideal File"
        Me.fraGenFile.ResumeLayout(False)
        Me.fraGenFile.PerformLayout()
        CType(Me.labe1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblAPHeader As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblAPDetail As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblSystemPara As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Public WithEvents txtOrgID As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtFileName As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
#End Region
End Class
