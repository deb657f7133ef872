<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
    Public WithEvents lblProduct As System.Windows.Forms.Label
    Public WithEvents lblProductValue As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblVersionValue As System.Windows.Forms.Label
    Public WithEvents lblCompany As System.Windows.Forms.Label
    Public WithEvents lblCompanyValue As System.Windows.Forms.Label
    Public WithEvents cmdOK As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.lblProductValue = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblVersionValue = New System.Windows.Forms.Label()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblCompanyValue = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblProduct
        '
        Me.lblProduct.Location = New System.Drawing.Point(16, 23)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(130, 17)
        Me.lblProduct.Text = "Product :"
        '
        'lblProductValue
        '
        Me.lblProductValue.Location = New System.Drawing.Point(150, 20)
        Me.lblProductValue.Name = "lblProductValue"
        Me.lblProductValue.Size = New System.Drawing.Size(200, 20)
        Me.lblProductValue.TabIndex = 0
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(16, 53)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(130, 17)
        Me.lblVersion.Text = "Version :"
        '
        'lblVersionValue
        '
        Me.lblVersionValue.Location = New System.Drawing.Point(150, 50)
        Me.lblVersionValue.Name = "lblVersionValue"
        Me.lblVersionValue.Size = New System.Drawing.Size(200, 20)
        Me.lblVersionValue.TabIndex = 1
        '
        'lblCompany
        '
        Me.lblCompany.Location = New System.Drawing.Point(16, 83)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(130, 17)
        Me.lblCompany.Text = "Registered to :"
        '
        'lblCompanyValue
        '
        Me.lblCompanyValue.Location = New System.Drawing.Point(150, 80)
        Me.lblCompanyValue.Name = "lblCompanyValue"
        Me.lblCompanyValue.Size = New System.Drawing.Size(200, 20)
        Me.lblCompanyValue.TabIndex = 2
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(274, 118)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(76, 26)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "OK"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(370, 158)
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.lblProductValue)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblVersionValue)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.lblCompanyValue)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About AutoCash"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
