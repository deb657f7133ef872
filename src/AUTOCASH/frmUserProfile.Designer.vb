<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserProfile
	Inherits System.Windows.Forms.Form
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
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdEdit As System.Windows.Forms.Button
    Public WithEvents cmdAdd As System.Windows.Forms.Button
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lblTotalCnt As System.Windows.Forms.Label
    Public WithEvents fraButtons As System.Windows.Forms.Panel
    Public WithEvents cmdSearch As System.Windows.Forms.Button
    Public WithEvents txtSearch As System.Windows.Forms.TextBox
    Public WithEvents optUserID As System.Windows.Forms.RadioButton
    Public WithEvents optUserName As System.Windows.Forms.RadioButton
    Public WithEvents fraSearch As System.Windows.Forms.GroupBox
    Public WithEvents cmdExit As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraButtons = New System.Windows.Forms.Panel()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTotalCnt = New System.Windows.Forms.Label()
        Me.fraSearch = New System.Windows.Forms.GroupBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.optUserID = New System.Windows.Forms.RadioButton()
        Me.optUserName = New System.Windows.Forms.RadioButton()
        Me.dgvProfile = New System.Windows.Forms.DataGridView()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.tblUserProfile = New Microsoft.VisualBasic.Compatibility.VB6.ADODC()
        Me.UserID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.userName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grading = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fraButtons.SuspendLayout()
        Me.fraSearch.SuspendLayout()
        CType(Me.dgvProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraButtons
        '
        Me.fraButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fraButtons.BackColor = System.Drawing.SystemColors.Control
        Me.fraButtons.Controls.Add(Me.cmdDelete)
        Me.fraButtons.Controls.Add(Me.cmdEdit)
        Me.fraButtons.Controls.Add(Me.cmdAdd)
        Me.fraButtons.Controls.Add(Me.Label11)
        Me.fraButtons.Controls.Add(Me.lblTotalCnt)
        Me.fraButtons.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraButtons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraButtons.Location = New System.Drawing.Point(16, 390)
        Me.fraButtons.Name = "fraButtons"
        Me.fraButtons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraButtons.Size = New System.Drawing.Size(377, 65)
        Me.fraButtons.TabIndex = 10
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(152, 24)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(73, 25)
        Me.cmdDelete.TabIndex = 6
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(80, 24)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(73, 25)
        Me.cmdEdit.TabIndex = 5
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(8, 24)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(73, 25)
        Me.cmdAdd.TabIndex = 4
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.UseVisualStyleBackColor = False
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
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Total Entries :"
        '
        'lblTotalCnt
        '
        Me.lblTotalCnt.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblTotalCnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCnt.Location = New System.Drawing.Point(80, 0)
        Me.lblTotalCnt.Name = "lblTotalCnt"
        Me.lblTotalCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCnt.Size = New System.Drawing.Size(81, 17)
        Me.lblTotalCnt.TabIndex = 11
        Me.lblTotalCnt.Text = "Total Count"
        '
        'fraSearch
        '
        Me.fraSearch.BackColor = System.Drawing.SystemColors.Control
        Me.fraSearch.Controls.Add(Me.cmdSearch)
        Me.fraSearch.Controls.Add(Me.txtSearch)
        Me.fraSearch.Controls.Add(Me.optUserID)
        Me.fraSearch.Controls.Add(Me.optUserName)
        Me.fraSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSearch.Location = New System.Drawing.Point(8, 0)
        Me.fraSearch.Name = "fraSearch"
        Me.fraSearch.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSearch.Size = New System.Drawing.Size(654, 49)
        Me.fraSearch.TabIndex = 7
        Me.fraSearch.TabStop = False
        Me.fraSearch.Text = "Search By"
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(384, 16)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(57, 25)
        Me.cmdSearch.TabIndex = 3
        Me.cmdSearch.Text = "&Search"
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'txtSearch
        '
        Me.txtSearch.AcceptsReturn = True
        Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
        Me.txtSearch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSearch.Location = New System.Drawing.Point(192, 16)
        Me.txtSearch.MaxLength = 0
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSearch.Size = New System.Drawing.Size(185, 20)
        Me.txtSearch.TabIndex = 2
        '
        'optUserID
        '
        Me.optUserID.BackColor = System.Drawing.SystemColors.Control
        Me.optUserID.Checked = True
        Me.optUserID.Cursor = System.Windows.Forms.Cursors.Default
        Me.optUserID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUserID.Location = New System.Drawing.Point(16, 16)
        Me.optUserID.Name = "optUserID"
        Me.optUserID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optUserID.Size = New System.Drawing.Size(73, 25)
        Me.optUserID.TabIndex = 0
        Me.optUserID.TabStop = True
        Me.optUserID.Text = "User ID"
        Me.optUserID.UseVisualStyleBackColor = False
        '
        'optUserName
        '
        Me.optUserName.BackColor = System.Drawing.SystemColors.Control
        Me.optUserName.Cursor = System.Windows.Forms.Cursors.Default
        Me.optUserName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUserName.Location = New System.Drawing.Point(96, 16)
        Me.optUserName.Name = "optUserName"
        Me.optUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optUserName.Size = New System.Drawing.Size(89, 25)
        Me.optUserName.TabIndex = 1
        Me.optUserName.TabStop = True
        Me.optUserName.Text = "User Name"
        Me.optUserName.UseVisualStyleBackColor = False
        '
        'dgvProfile
        '
        Me.dgvProfile.AllowUserToAddRows = False
        Me.dgvProfile.AllowUserToDeleteRows = False
        Me.dgvProfile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProfile.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvProfile.ColumnHeadersHeight = 19
        Me.dgvProfile.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UserID, Me.userName, Me.Column3, Me.Column4, Me.Grading, Me.Column7, Me.Column5, Me.Column6})
        Me.dgvProfile.Location = New System.Drawing.Point(8, 55)
        Me.dgvProfile.MultiSelect = False
        Me.dgvProfile.Name = "dgvProfile"
        Me.dgvProfile.ReadOnly = True
        Me.dgvProfile.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvProfile.Size = New System.Drawing.Size(664, 329)
        Me.dgvProfile.TabIndex = 13
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(584, 417)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(73, 25)
        Me.cmdExit.TabIndex = 8
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'tblUserProfile
        '
        Me.tblUserProfile.BackColor = System.Drawing.SystemColors.Control
        Me.tblUserProfile.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblUserProfile.CommandTimeout = 0
        Me.tblUserProfile.CommandType = ADODB.CommandTypeEnum.adCmdUnknown
        Me.tblUserProfile.ConnectionString = Nothing
        Me.tblUserProfile.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Me.tblUserProfile.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblUserProfile.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adStayEOF
        Me.tblUserProfile.Location = New System.Drawing.Point(399, 421)
        Me.tblUserProfile.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblUserProfile.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblUserProfile.Name = "tblUserProfile"
        Me.tblUserProfile.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblUserProfile.RecordSource = "UserProfile"
        Me.tblUserProfile.Size = New System.Drawing.Size(130, 26)
        Me.tblUserProfile.TabIndex = 12
        Me.tblUserProfile.Text = "UserProfile"
        Me.tblUserProfile.Visible = False
        '
        'UserID
        '
        Me.UserID.DataPropertyName = "UserID"
        Me.UserID.HeaderText = "User ID"
        Me.UserID.Name = "UserID"
        Me.UserID.ReadOnly = True
        Me.UserID.Width = 104
        '
        'userName
        '
        Me.userName.DataPropertyName = "UserName"
        Me.userName.HeaderText = "User Name"
        Me.userName.Name = "userName"
        Me.userName.ReadOnly = True
        Me.userName.Width = 120
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "Grading"
        Me.Column3.HeaderText = "Role"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "Status"
        Me.Column4.HeaderText = "Status"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Visible = False
        '
        'Grading
        '
        Me.Grading.DataPropertyName = "Password"
        Me.Grading.HeaderText = "Password"
        Me.Grading.Name = "Grading"
        Me.Grading.ReadOnly = True
        Me.Grading.Visible = False
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "Access"
        Me.Column7.HeaderText = "Status"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 95
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "LastLogin"
        Me.Column5.HeaderText = "Last Login"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 120
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "CreationDate"
        Me.Column6.HeaderText = "Creation Date"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 120
        '
        'frmUserProfile
        '
        Me.AcceptButton = Me.cmdSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdExit
        Me.ClientSize = New System.Drawing.Size(679, 457)
        Me.Controls.Add(Me.dgvProfile)
        Me.Controls.Add(Me.tblUserProfile)
        Me.Controls.Add(Me.fraButtons)
        Me.Controls.Add(Me.fraSearch)
        Me.Controls.Add(Me.cmdExit)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmUserProfile"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Profile Maintenance"
        Me.fraButtons.ResumeLayout(False)
        Me.fraSearch.ResumeLayout(False)
        Me.fraSearch.PerformLayout()
        CType(Me.dgvProfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Friend WithEvents tblUserProfile As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents dgvProfile As System.Windows.Forms.DataGridView
    Friend WithEvents UserID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents userName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grading As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
