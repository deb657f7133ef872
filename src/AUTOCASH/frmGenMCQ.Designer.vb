<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenMCQ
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
    Public WithEvents lblCapBatchID As System.Windows.Forms.Label
    Public WithEvents cboBatchID As System.Windows.Forms.ComboBox
    Public WithEvents lblCapBatchName As System.Windows.Forms.Label
    Public WithEvents lblBatchName As System.Windows.Forms.Label
    Public WithEvents lblCapACNo As System.Windows.Forms.Label
    Public WithEvents lblACNo As System.Windows.Forms.Label
    Public WithEvents lblCapPathname As System.Windows.Forms.Label
    Public WithEvents txtPathname As System.Windows.Forms.TextBox
    Public WithEvents lblCapFileName As System.Windows.Forms.Label
    Public WithEvents txtFileName As System.Windows.Forms.TextBox
    Public WithEvents ctlProgressBar As System.Windows.Forms.ProgressBar
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblCapBatchID = New System.Windows.Forms.Label()
        Me.cboBatchID = New System.Windows.Forms.ComboBox()
        Me.lblCapBatchName = New System.Windows.Forms.Label()
        Me.lblBatchName = New System.Windows.Forms.Label()
        Me.lblCapACNo = New System.Windows.Forms.Label()
        Me.lblACNo = New System.Windows.Forms.Label()
        Me.lblCapPathname = New System.Windows.Forms.Label()
        Me.txtPathname = New System.Windows.Forms.TextBox()
        Me.lblCapFileName = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.ctlProgressBar = New System.Windows.Forms.ProgressBar()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCapBatchID
        '
        Me.lblCapBatchID.Location = New System.Drawing.Point(16, 23)
        Me.lblCapBatchID.Name = "lblCapBatchID"
        Me.lblCapBatchID.Size = New System.Drawing.Size(130, 17)
        Me.lblCapBatchID.Text = "Batch ID :"
        '
        'cboBatchID
        '
        Me.cboBatchID.Location = New System.Drawing.Point(150, 20)
        Me.cboBatchID.Name = "cboBatchID"
        Me.cboBatchID.Size = New System.Drawing.Size(260, 20)
        Me.cboBatchID.TabIndex = 0
        Me.cboBatchID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblCapBatchName
        '
        Me.lblCapBatchName.Location = New System.Drawing.Point(16, 53)
        Me.lblCapBatchName.Name = "lblCapBatchName"
        Me.lblCapBatchName.Size = New System.Drawing.Size(130, 17)
        Me.lblCapBatchName.Text = "Batch Name :"
        '
        'lblBatchName
        '
        Me.lblBatchName.Location = New System.Drawing.Point(150, 50)
        Me.lblBatchName.Name = "lblBatchName"
        Me.lblBatchName.Size = New System.Drawing.Size(260, 20)
        Me.lblBatchName.TabIndex = 1
        '
        'lblCapACNo
        '
        Me.lblCapACNo.Location = New System.Drawing.Point(16, 83)
        Me.lblCapACNo.Name = "lblCapACNo"
        Me.lblCapACNo.Size = New System.Drawing.Size(130, 17)
        Me.lblCapACNo.Text = "A/C No. :"
        '
        'lblACNo
        '
        Me.lblACNo.Location = New System.Drawing.Point(150, 80)
        Me.lblACNo.Name = "lblACNo"
        Me.lblACNo.Size = New System.Drawing.Size(260, 20)
        Me.lblACNo.TabIndex = 2
        '
        'lblCapPathname
        '
        Me.lblCapPathname.Location = New System.Drawing.Point(16, 113)
        Me.lblCapPathname.Name = "lblCapPathname"
        Me.lblCapPathname.Size = New System.Drawing.Size(130, 17)
        Me.lblCapPathname.Text = "Destination Folder :"
        '
        'txtPathname
        '
        Me.txtPathname.Location = New System.Drawing.Point(150, 110)
        Me.txtPathname.Name = "txtPathname"
        Me.txtPathname.Size = New System.Drawing.Size(260, 20)
        Me.txtPathname.TabIndex = 3
        '
        'lblCapFileName
        '
        Me.lblCapFileName.Location = New System.Drawing.Point(16, 143)
        Me.lblCapFileName.Name = "lblCapFileName"
        Me.lblCapFileName.Size = New System.Drawing.Size(130, 17)
        Me.lblCapFileName.Text = "File Name :"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(150, 140)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(260, 20)
        Me.txtFileName.TabIndex = 4
        '
        'ctlProgressBar
        '
        Me.ctlProgressBar.Location = New System.Drawing.Point(16, 170)
        Me.ctlProgressBar.Name = "ctlProgressBar"
        Me.ctlProgressBar.Size = New System.Drawing.Size(394, 16)
        Me.ctlProgressBar.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(250, 202)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(76, 26)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(334, 202)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 26)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        '
        'frmGenMCQ
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(430, 242)
        Me.Controls.Add(Me.lblCapBatchID)
        Me.Controls.Add(Me.cboBatchID)
        Me.Controls.Add(Me.lblCapBatchName)
        Me.Controls.Add(Me.lblBatchName)
        Me.Controls.Add(Me.lblCapACNo)
        Me.Controls.Add(Me.lblACNo)
        Me.Controls.Add(Me.lblCapPathname)
        Me.Controls.Add(Me.txtPathname)
        Me.Controls.Add(Me.lblCapFileName)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.ctlProgressBar)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGenMCQ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generate MCQ File"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
