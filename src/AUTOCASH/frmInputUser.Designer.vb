<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputUser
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
    Public WithEvents lblUserID As System.Windows.Forms.Label
    Public WithEvents txtUserID As System.Windows.Forms.TextBox
    Public WithEvents lblUserName As System.Windows.Forms.Label
    Public WithEvents txtUserName As System.Windows.Forms.TextBox
    Public WithEvents lblGrading As System.Windows.Forms.Label
    Public WithEvents cboGrading As System.Windows.Forms.ComboBox
    Public WithEvents lblAccess As System.Windows.Forms.Label
    Public WithEvents cboAccess As System.Windows.Forms.ComboBox
    Public WithEvents lblPassword As System.Windows.Forms.Label
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents lblConfirmPwd As System.Windows.Forms.Label
    Public WithEvents txtConfirmPwd As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.lblGrading = New System.Windows.Forms.Label()
        Me.cboGrading = New System.Windows.Forms.ComboBox()
        Me.lblAccess = New System.Windows.Forms.Label()
        Me.cboAccess = New System.Windows.Forms.ComboBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblConfirmPwd = New System.Windows.Forms.Label()
        Me.txtConfirmPwd = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblUserID
        '
        Me.lblUserID.Location = New System.Drawing.Point(16, 23)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(130, 17)
        Me.lblUserID.Text = "User ID :"
        '
        'txtUserID
        '
        Me.txtUserID.Location = New System.Drawing.Point(150, 20)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(200, 20)
        Me.txtUserID.TabIndex = 0
        Me.txtUserID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUserID.MaxLength = 20
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(16, 53)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(130, 17)
        Me.lblUserName.Text = "User Name :"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(150, 50)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(200, 20)
        Me.txtUserName.TabIndex = 1
        Me.txtUserName.MaxLength = 50
        '
        'lblGrading
        '
        Me.lblGrading.Location = New System.Drawing.Point(16, 83)
        Me.lblGrading.Name = "lblGrading"
        Me.lblGrading.Size = New System.Drawing.Size(130, 17)
        Me.lblGrading.Text = "Role :"
        '
        'cboGrading
        '
        Me.cboGrading.Location = New System.Drawing.Point(150, 80)
        Me.cboGrading.Name = "cboGrading"
        Me.cboGrading.Size = New System.Drawing.Size(200, 20)
        Me.cboGrading.TabIndex = 2
        Me.cboGrading.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblAccess
        '
        Me.lblAccess.Location = New System.Drawing.Point(16, 113)
        Me.lblAccess.Name = "lblAccess"
        Me.lblAccess.Size = New System.Drawing.Size(130, 17)
        Me.lblAccess.Text = "Access :"
        '
        'cboAccess
        '
        Me.cboAccess.Location = New System.Drawing.Point(150, 110)
        Me.cboAccess.Name = "cboAccess"
        Me.cboAccess.Size = New System.Drawing.Size(200, 20)
        Me.cboAccess.TabIndex = 3
        Me.cboAccess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(16, 143)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(130, 17)
        Me.lblPassword.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(150, 140)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.MaxLength = 20
        Me.txtPassword.PasswordChar = ChrW(42)
        '
        'lblConfirmPwd
        '
        Me.lblConfirmPwd.Location = New System.Drawing.Point(16, 173)
        Me.lblConfirmPwd.Name = "lblConfirmPwd"
        Me.lblConfirmPwd.Size = New System.Drawing.Size(130, 17)
        Me.lblConfirmPwd.Text = "Confirm Password :"
        '
        'txtConfirmPwd
        '
        Me.txtConfirmPwd.Location = New System.Drawing.Point(150, 170)
        Me.txtConfirmPwd.Name = "txtConfirmPwd"
        Me.txtConfirmPwd.Size = New System.Drawing.Size(200, 20)
        Me.txtConfirmPwd.TabIndex = 5
        Me.txtConfirmPwd.MaxLength = 20
        Me.txtConfirmPwd.PasswordChar = ChrW(42)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(190, 208)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(76, 26)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(274, 208)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 26)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'frmInputUser
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(370, 248)
        Me.Controls.Add(Me.lblUserID)
        Me.Controls.Add(Me.txtUserID)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.lblGrading)
        Me.Controls.Add(Me.cboGrading)
        Me.Controls.Add(Me.lblAccess)
        Me.Controls.Add(Me.cboAccess)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblConfirmPwd)
        Me.Controls.Add(Me.txtConfirmPwd)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInputUser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Profile"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
