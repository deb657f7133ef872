<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEncrypt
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
    Public WithEvents lblCapSourceFile As System.Windows.Forms.Label
    Public WithEvents txtSourceFile As System.Windows.Forms.TextBox
    Public WithEvents lblCapDestFile As System.Windows.Forms.Label
    Public WithEvents txtDestFile As System.Windows.Forms.TextBox
    Public WithEvents cmdBrowse As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblCapSourceFile = New System.Windows.Forms.Label()
        Me.txtSourceFile = New System.Windows.Forms.TextBox()
        Me.lblCapDestFile = New System.Windows.Forms.Label()
        Me.txtDestFile = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCapSourceFile
        '
        Me.lblCapSourceFile.Location = New System.Drawing.Point(16, 23)
        Me.lblCapSourceFile.Name = "lblCapSourceFile"
        Me.lblCapSourceFile.Size = New System.Drawing.Size(130, 17)
        Me.lblCapSourceFile.Text = "Source File (.DHB) :"
        '
        'txtSourceFile
        '
        Me.txtSourceFile.Location = New System.Drawing.Point(150, 20)
        Me.txtSourceFile.Name = "txtSourceFile"
        Me.txtSourceFile.Size = New System.Drawing.Size(260, 20)
        Me.txtSourceFile.TabIndex = 0
        '
        'lblCapDestFile
        '
        Me.lblCapDestFile.Location = New System.Drawing.Point(16, 53)
        Me.lblCapDestFile.Name = "lblCapDestFile"
        Me.lblCapDestFile.Size = New System.Drawing.Size(130, 17)
        Me.lblCapDestFile.Text = "Destination File (.PY2) :"
        '
        'txtDestFile
        '
        Me.txtDestFile.Location = New System.Drawing.Point(150, 50)
        Me.txtDestFile.Name = "txtDestFile"
        Me.txtDestFile.Size = New System.Drawing.Size(260, 20)
        Me.txtDestFile.TabIndex = 1
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(166, 88)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(76, 26)
        Me.cmdBrowse.TabIndex = 2
        Me.cmdBrowse.Text = "Browse..."
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(250, 88)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(76, 26)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(334, 88)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 26)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        '
        'frmEncrypt
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(430, 128)
        Me.Controls.Add(Me.lblCapSourceFile)
        Me.Controls.Add(Me.txtSourceFile)
        Me.Controls.Add(Me.lblCapDestFile)
        Me.Controls.Add(Me.txtDestFile)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEncrypt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Encrypt File"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
