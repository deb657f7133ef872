<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDuplicate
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
	Public WithEvents txtOCustName2 As System.Windows.Forms.TextBox
	Public WithEvents txtOCustName1 As System.Windows.Forms.TextBox
	Public WithEvents txtNewBatchName As System.Windows.Forms.TextBox
	Public WithEvents txtNewBatchID As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cboBatchID As System.Windows.Forms.ComboBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblAcctName As System.Windows.Forms.Label
	Public WithEvents lblAcctNumber As System.Windows.Forms.Label
	Public WithEvents lblBatchName As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtOCustName2 = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.tblRemDetailMCQ = New Microsoft.VisualBasic.Compatibility.VB6.ADODC
        Me.tblDetailMCQ = New Microsoft.VisualBasic.Compatibility.VB6.ADODC
        Me.tblAPHeader = New Microsoft.VisualBasic.Compatibility.VB6.ADODC
        Me.tblBatchHeader = New Microsoft.VisualBasic.Compatibility.VB6.ADODC
        Me.tblAPHeader2 = New Microsoft.VisualBasic.Compatibility.VB6.ADODC
        Me.txtOCustName1 = New System.Windows.Forms.TextBox
        Me.txtNewBatchName = New System.Windows.Forms.TextBox
        Me.txtNewBatchID = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cboBatchID = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblAcctName = New System.Windows.Forms.Label
        Me.lblAcctNumber = New System.Windows.Forms.Label
        Me.lblBatchName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtOCustName2
        '
        Me.txtOCustName2.AcceptsReturn = True
        Me.txtOCustName2.BackColor = System.Drawing.SystemColors.Control
        Me.txtOCustName2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOCustName2.Enabled = False
        Me.txtOCustName2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOCustName2.Location = New System.Drawing.Point(176, 281)
        Me.txtOCustName2.MaxLength = 0
        Me.txtOCustName2.Name = "txtOCustName2"
        Me.txtOCustName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOCustName2.Size = New System.Drawing.Size(185, 20)
        Me.txtOCustName2.TabIndex = 17
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.tblRemDetailMCQ)
        Me.Frame2.Controls.Add(Me.tblDetailMCQ)
        Me.Frame2.Controls.Add(Me.tblAPHeader)
        Me.Frame2.Controls.Add(Me.tblBatchHeader)
        Me.Frame2.Controls.Add(Me.tblAPHeader2)
        Me.Frame2.Controls.Add(Me.txtOCustName1)
        Me.Frame2.Controls.Add(Me.txtNewBatchName)
        Me.Frame2.Controls.Add(Me.txtNewBatchID)
        Me.Frame2.Controls.Add(Me.cmdOK)
        Me.Frame2.Controls.Add(Me.cmdCancel)
        Me.Frame2.Controls.Add(Me.cboBatchID)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.lblAcctName)
        Me.Frame2.Controls.Add(Me.lblAcctNumber)
        Me.Frame2.Controls.Add(Me.lblBatchName)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(506, 384)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        '
        'tblRemDetailMCQ
        '
        Me.tblRemDetailMCQ.BackColor = System.Drawing.SystemColors.Control
        Me.tblRemDetailMCQ.CommandTimeout = 0
        Me.tblRemDetailMCQ.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblRemDetailMCQ.ConnectionString = Nothing
        Me.tblRemDetailMCQ.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblRemDetailMCQ.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblRemDetailMCQ.Location = New System.Drawing.Point(88, 344)
        Me.tblRemDetailMCQ.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblRemDetailMCQ.Name = "tblRemDetailMCQ"
        Me.tblRemDetailMCQ.RecordSource = "MCQ_txnDTRD"
        Me.tblRemDetailMCQ.Size = New System.Drawing.Size(130, 26)
        Me.tblRemDetailMCQ.TabIndex = 22
        Me.tblRemDetailMCQ.Text = "tblRemDetailMCQ"
        Me.tblRemDetailMCQ.Visible = False
        '
        'tblDetailMCQ
        '
        Me.tblDetailMCQ.BackColor = System.Drawing.SystemColors.Control
        Me.tblDetailMCQ.CommandTimeout = 0
        Me.tblDetailMCQ.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblDetailMCQ.ConnectionString = Nothing
        Me.tblDetailMCQ.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblDetailMCQ.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblDetailMCQ.Location = New System.Drawing.Point(-8, 344)
        Me.tblDetailMCQ.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblDetailMCQ.Name = "tblDetailMCQ"
        Me.tblDetailMCQ.RecordSource = "MCQ_txnDTPR"
        Me.tblDetailMCQ.Size = New System.Drawing.Size(130, 26)
        Me.tblDetailMCQ.TabIndex = 21
        Me.tblDetailMCQ.Text = "tblDetailMCQ"
        Me.tblDetailMCQ.Visible = False
        '
        'tblAPHeader
        '
        Me.tblAPHeader.BackColor = System.Drawing.SystemColors.Control
        Me.tblAPHeader.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adStayBOF
        Me.tblAPHeader.CommandTimeout = 0
        Me.tblAPHeader.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblAPHeader.ConnectionString = Nothing
        Me.tblAPHeader.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblAPHeader.Location = New System.Drawing.Point(0, 317)
        Me.tblAPHeader.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPHeader.Name = "tblAPHeader"
        Me.tblAPHeader.RecordSource = "APHEADER"
        Me.tblAPHeader.Size = New System.Drawing.Size(130, 26)
        Me.tblAPHeader.TabIndex = 20
        Me.tblAPHeader.Text = "tblAPHeader"
        Me.tblAPHeader.Visible = False
        '
        'tblBatchHeader
        '
        Me.tblBatchHeader.BackColor = System.Drawing.SystemColors.Control
        Me.tblBatchHeader.CommandTimeout = 0
        Me.tblBatchHeader.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblBatchHeader.ConnectionString = Nothing
        Me.tblBatchHeader.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblBatchHeader.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblBatchHeader.Location = New System.Drawing.Point(97, 312)
        Me.tblBatchHeader.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblBatchHeader.Name = "tblBatchHeader"
        Me.tblBatchHeader.RecordSource = "BatchHeader"
        Me.tblBatchHeader.Size = New System.Drawing.Size(105, 26)
        Me.tblBatchHeader.TabIndex = 19
        Me.tblBatchHeader.Text = "tblBatchHeader"
        Me.tblBatchHeader.Visible = False
        '
        'tblAPHeader2
        '
        Me.tblAPHeader2.BackColor = System.Drawing.SystemColors.Control
        Me.tblAPHeader2.CommandTimeout = 0
        Me.tblAPHeader2.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblAPHeader2.ConnectionString = Nothing
        Me.tblAPHeader2.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblAPHeader2.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblAPHeader2.Location = New System.Drawing.Point(0, 294)
        Me.tblAPHeader2.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPHeader2.Name = "tblAPHeader2"
        Me.tblAPHeader2.RecordSource = "APHEADER"
        Me.tblAPHeader2.Size = New System.Drawing.Size(130, 26)
        Me.tblAPHeader2.TabIndex = 18
        Me.tblAPHeader2.Text = "tblAPHeader2"
        Me.tblAPHeader2.Visible = False
        '
        'txtOCustName1
        '
        Me.txtOCustName1.AcceptsReturn = True
        Me.txtOCustName1.BackColor = System.Drawing.SystemColors.Control
        Me.txtOCustName1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOCustName1.Enabled = False
        Me.txtOCustName1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOCustName1.Location = New System.Drawing.Point(168, 249)
        Me.txtOCustName1.MaxLength = 0
        Me.txtOCustName1.Name = "txtOCustName1"
        Me.txtOCustName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOCustName1.Size = New System.Drawing.Size(185, 20)
        Me.txtOCustName1.TabIndex = 16
        '
        'txtNewBatchName
        '
        Me.txtNewBatchName.AcceptsReturn = True
        Me.txtNewBatchName.BackColor = System.Drawing.SystemColors.Window
        Me.txtNewBatchName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNewBatchName.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewBatchName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNewBatchName.Location = New System.Drawing.Point(168, 225)
        Me.txtNewBatchName.MaxLength = 50
        Me.txtNewBatchName.Name = "txtNewBatchName"
        Me.txtNewBatchName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNewBatchName.Size = New System.Drawing.Size(177, 23)
        Me.txtNewBatchName.TabIndex = 3
        Me.txtNewBatchName.Text = "txtNewBatchName"
        '
        'txtNewBatchID
        '
        Me.txtNewBatchID.AcceptsReturn = True
        Me.txtNewBatchID.BackColor = System.Drawing.SystemColors.Window
        Me.txtNewBatchID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNewBatchID.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewBatchID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNewBatchID.Location = New System.Drawing.Point(168, 201)
        Me.txtNewBatchID.MaxLength = 5
        Me.txtNewBatchID.Name = "txtNewBatchID"
        Me.txtNewBatchID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNewBatchID.Size = New System.Drawing.Size(65, 23)
        Me.txtNewBatchID.TabIndex = 2
        Me.txtNewBatchID.Text = "txtNewBatchID"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(208, 321)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(304, 321)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cboBatchID
        '
        Me.cboBatchID.BackColor = System.Drawing.SystemColors.Window
        Me.cboBatchID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBatchID.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBatchID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBatchID.IntegralHeight = False
        Me.cboBatchID.Location = New System.Drawing.Point(168, 24)
        Me.cboBatchID.Name = "cboBatchID"
        Me.cboBatchID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBatchID.Size = New System.Drawing.Size(81, 25)
        Me.cboBatchID.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(40, 257)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(122, 34)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Ordering Customer Name :"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(40, 225)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(121, 17)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "New Batch Name :"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(40, 201)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(121, 17)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "New Batch ID :"
        '
        'lblAcctName
        '
        Me.lblAcctName.BackColor = System.Drawing.SystemColors.Control
        Me.lblAcctName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAcctName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAcctName.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAcctName.Location = New System.Drawing.Point(168, 104)
        Me.lblAcctName.Name = "lblAcctName"
        Me.lblAcctName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAcctName.Size = New System.Drawing.Size(327, 90)
        Me.lblAcctName.TabIndex = 12
        Me.lblAcctName.Text = "lblAcctName"
        '
        'lblAcctNumber
        '
        Me.lblAcctNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblAcctNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAcctNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAcctNumber.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAcctNumber.Location = New System.Drawing.Point(168, 80)
        Me.lblAcctNumber.Name = "lblAcctNumber"
        Me.lblAcctNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAcctNumber.Size = New System.Drawing.Size(327, 19)
        Me.lblAcctNumber.TabIndex = 11
        Me.lblAcctNumber.Text = "lblAcctNumber"
        '
        'lblBatchName
        '
        Me.lblBatchName.BackColor = System.Drawing.SystemColors.Control
        Me.lblBatchName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBatchName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBatchName.Font = New System.Drawing.Font("Courier New", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatchName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatchName.Location = New System.Drawing.Point(168, 56)
        Me.lblBatchName.Name = "lblBatchName"
        Me.lblBatchName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatchName.Size = New System.Drawing.Size(177, 19)
        Me.lblBatchName.TabIndex = 10
        Me.lblBatchName.Text = "lblBatchName"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(40, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(122, 25)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Batch ID :"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(40, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(121, 25)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Account Number :"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(121, 17)
        Me.Label7.TabIndex = 7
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
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Batch Name :"
        '
        'frmDuplicate
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(535, 404)
        Me.Controls.Add(Me.txtOCustName2)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDuplicate"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Duplicate Batch"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tblRemDetailMCQ As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblDetailMCQ As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblAPHeader As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblBatchHeader As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblAPHeader2 As Microsoft.VisualBasic.Compatibility.VB6.ADODC
#End Region 
End Class
