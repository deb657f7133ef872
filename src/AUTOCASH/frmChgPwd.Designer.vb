<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChgPwd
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
    Public WithEvents lblOldPwd As System.Windows.Forms.Label
    Public WithEvents txtOldPwd As System.Windows.Forms.TextBox
    Public WithEvents lblNewPwd As System.Windows.Forms.Label
    Public WithEvents txtNewPwd As System.Windows.Forms.TextBox
    Public WithEvents lblConfirmPwd As System.Windows.Forms.Label
    Public WithEvents txtConfirmPwd As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblOldPwd = New System.Windows.Forms.Label()
        Me.txtOldPwd = New System.Windows.Forms.TextBox()
        Me.lblNewPwd = New System.Windows.Forms.Label()
        Me.txtNewPwd = New System.Windows.Forms.TextBox()
        Me.lblConfirmPwd = New System.Windows.Forms.Label()
        Me.txtConfirmPwd = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblOldPwd
        '
        Me.lblOldPwd.Location = New System.Drawing.Point(16, 23)
        Me.lblOldPwd.Name = "lblOldPwd"
        Me.lblOldPwd.Size = New System.Drawing.Size(130, 17)
        Me.lblOldPwd.Text = "Current Password :"
        '
        'txtOldPwd
        '
        Me.txtOldPwd.Location = New System.Drawing.Point(150, 20)
        Me.txtOldPwd.Name = "txtOldPwd"
        Me.txtOldPwd.Size = New System.Drawing.Size(200, 20)
        Me.txtOldPwd.TabIndex = 0
        Me.txtOldPwd.MaxLength = 20
        Me.txtOldPwd.PasswordChar = ChrW(42)
        '
        'lblNewPwd
        '
        Me.lblNewPwd.Location = New System.Drawing.Point(16, 53)
        Me.lblNewPwd.Name = "lblNewPwd"
        Me.lblNewPwd.Size = New System.Drawing.Size(130, 17)
        Me.lblNewPwd.Text = "New Password :"
        '
        'txtNewPwd
        '
        Me.txtNewPwd.Location = New System.Drawing.Point(150, 50)
        Me.txtNewPwd.Name = "txtNewPwd"
        Me.txtNewPwd.Size = New System.Drawing.Size(200, 20)
        Me.txtNewPwd.TabIndex = 1
        Me.txtNewPwd.MaxLength = 20
        Me.txtNewPwd.PasswordChar = ChrW(42)
        '
        'lblConfirmPwd
        '
        Me.lblConfirmPwd.Location = New System.Drawing.Point(16, 83)
        Me.lblConfirmPwd.Name = "lblConfirmPwd"
        Me.lblConfirmPwd.Size = New System.Drawing.Size(130, 17)
        Me.lblConfirmPwd.Text = "Confirm Password :"
        '
        'txtConfirmPwd
        '
        Me.txtConfirmPwd.Location = New System.Drawing.Point(150, 80)
        Me.txtConfirmPwd.Name = "txtConfirmPwd"
        Me.txtConfirmPwd.Size = New System.Drawing.Size(200, 20)
        Me.txtConfirmPwd.TabIndex = 2
        Me.txtConfirmPwd.MaxLength = 20
        Me.txtConfirmPwd.PasswordChar = ChrW(42)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(190, 118)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(76, 26)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(274, 118)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 26)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        '
        'frmChgPwd
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(370, 158)
        Me.Controls.Add(Me.lblOldPwd)
        Me.Controls.Add(Me.txtOldPwd)
        Me.Controls.Add(Me.lblNewPwd)
        Me.Controls.Add(Me.txtNewPwd)
        Me.Controls.Add(Me.lblConfirmPwd)
        Me.Controls.Add(Me.txtConfirmPwd)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChgPwd"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
