<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIfrmAPMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEnquire As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDuplicate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBatch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGenerateFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGenCGUFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGenMCQFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSp2a As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEncryptFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuInterfaceFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuInterfaceFileMCQ As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOldDHBFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNewPAYFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCGUDDFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMCQFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSp3b As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuOldBatch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuImport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintSetup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSP3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuRptAP01 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRptAP02 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRptAP03 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDefaultSetting As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSysSp1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuUserProfile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSysSp2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuChgPwd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSystem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOverView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNewUser As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFAQ As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLicense As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuContent As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSP6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLogoff As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExitSystem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents keyNewBatch As System.Windows.Forms.ToolStripButton
    Public WithEvents keyOpenBatch As System.Windows.Forms.ToolStripButton
    Public WithEvents keyDelBatch As System.Windows.Forms.ToolStripButton
    Public WithEvents keyDupBatch As System.Windows.Forms.ToolStripButton
    Public WithEvents _ctlToolbar_Button5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents keyGenFile As System.Windows.Forms.ToolStripButton
    Public WithEvents keyEncryptFile As System.Windows.Forms.ToolStripButton
    Public WithEvents _ctlToolbar_Button8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents keyPrintReport As System.Windows.Forms.ToolStripButton
    Public WithEvents _ctlToolbar_Button10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents keyLogoff As System.Windows.Forms.ToolStripButton
    Public WithEvents keyExit As System.Windows.Forms.ToolStripButton
    Public WithEvents ctlToolbar As System.Windows.Forms.ToolStrip
    Public WithEvents ctlTimer As System.Windows.Forms.Timer
    Public WithEvents _ctlStatusBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _ctlStatusBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _ctlStatusBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents ctlStatusBar As System.Windows.Forms.StatusStrip
    Public WithEvents ctlImageList As System.Windows.Forms.ImageList
    Public ctlDialogOpen As System.Windows.Forms.OpenFileDialog
    Public ctlDialog2Print As System.Windows.Forms.PrintDialog
    Friend WithEvents tblSystemPara As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents tblAPHeader As Microsoft.VisualBasic.Compatibility.VB6.ADODC
    Friend WithEvents mnuGenI2File As System.Windows.Forms.ToolStripMenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIfrmAPMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuBatch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEnquire = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDuplicate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGenerateFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGenCGUFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGenMCQFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGenI2File = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSp2a = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEncryptFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInterfaceFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInterfaceFileMCQ = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOldDHBFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewPAYFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCGUDDFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMCQFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSp3b = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOldBatch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSP3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRptAP01 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRptAP02 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRptAP03 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSystem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDefaultSetting = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSysSp1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUserProfile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSysSp2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuChgPwd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOverView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewUser = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFAQ = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLicense = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuContent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSP6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogoff = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExitSystem = New System.Windows.Forms.ToolStripMenuItem
        Me.ctlToolbar = New System.Windows.Forms.ToolStrip
        Me.ctlImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.keyNewBatch = New System.Windows.Forms.ToolStripButton
        Me.keyOpenBatch = New System.Windows.Forms.ToolStripButton
        Me.keyDelBatch = New System.Windows.Forms.ToolStripButton
        Me.keyDupBatch = New System.Windows.Forms.ToolStripButton
        Me._ctlToolbar_Button5 = New System.Windows.Forms.ToolStripSeparator
        Me.keyGenFile = New System.Windows.Forms.ToolStripButton
        Me.keyEncryptFile = New System.Windows.Forms.ToolStripButton
        Me._ctlToolbar_Button8 = New System.Windows.Forms.ToolStripSeparator
        Me.keyPrintReport = New System.Windows.Forms.ToolStripButton
        Me._ctlToolbar_Button10 = New System.Windows.Forms.ToolStripSeparator
        Me.keyLogoff = New System.Windows.Forms.ToolStripButton
        Me.keyExit = New System.Windows.Forms.ToolStripButton
        Me.ctlTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ctlStatusBar = New System.Windows.Forms.StatusStrip
        Me._ctlStatusBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me._ctlStatusBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me._ctlStatusBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ctlDialogOpen = New System.Windows.Forms.OpenFileDialog
        Me.ctlDialog2Print = New System.Windows.Forms.PrintDialog
        Me.tblSystemPara = New Microsoft.VisualBasic.Compatibility.VB6.ADODC
        Me.tblAPHeader = New Microsoft.VisualBasic.Compatibility.VB6.ADODC
        Me.MainMenu1.SuspendLayout()
        Me.ctlToolbar.SuspendLayout()
        Me.ctlStatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBatch, Me.mnuFile, Me.mnuImport, Me.mnuReport, Me.mnuSystem, Me.mnuHelp, Me.mnuExit})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(724, 24)
        Me.MainMenu1.TabIndex = 3
        '
        'mnuBatch
        '
        Me.mnuBatch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuOpen, Me.mnuEnquire, Me.mnuDelete, Me.mnuDuplicate})
        Me.mnuBatch.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuBatch.Name = "mnuBatch"
        Me.mnuBatch.Size = New System.Drawing.Size(58, 20)
        Me.mnuBatch.Text = "&Batch   "
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Size = New System.Drawing.Size(124, 22)
        Me.mnuNew.Text = "&New"
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(124, 22)
        Me.mnuOpen.Text = "&Edit"
        '
        'mnuEnquire
        '
        Me.mnuEnquire.Name = "mnuEnquire"
        Me.mnuEnquire.Size = New System.Drawing.Size(124, 22)
        Me.mnuEnquire.Text = "&Enquire"
        Me.mnuEnquire.Visible = False
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(124, 22)
        Me.mnuDelete.Text = "&Delete"
        '
        'mnuDuplicate
        '
        Me.mnuDuplicate.Name = "mnuDuplicate"
        Me.mnuDuplicate.Size = New System.Drawing.Size(124, 22)
        Me.mnuDuplicate.Text = "D&uplicate"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGenerateFile, Me.mnuGenCGUFile, Me.mnuGenMCQFile, Me.mnuGenI2File, Me.mnuSp2a, Me.mnuEncryptFile})
        Me.mnuFile.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(46, 20)
        Me.mnuFile.Text = "&File   "
        '
        'mnuGenerateFile
        '
        Me.mnuGenerateFile.Name = "mnuGenerateFile"
        Me.mnuGenerateFile.Size = New System.Drawing.Size(176, 22)
        Me.mnuGenerateFile.Text = "Generate .&PY2 File"
        '
        'mnuGenCGUFile
        '
        Me.mnuGenCGUFile.Name = "mnuGenCGUFile"
        Me.mnuGenCGUFile.Size = New System.Drawing.Size(176, 22)
        Me.mnuGenCGUFile.Text = "Generate .CGU File"
        '
        'mnuGenMCQFile
        '
        Me.mnuGenMCQFile.Name = "mnuGenMCQFile"
        Me.mnuGenMCQFile.Size = New System.Drawing.Size(176, 22)
        Me.mnuGenMCQFile.Text = "Generate .MCQ File"
        '
        'mnuGenI2File
        '
        Me.mnuGenI2File.Name = "mnuGenI2File"
        Me.mnuGenI2File.Size = New System.Drawing.Size(176, 22)
        Me.mnuGenI2File.Text = "Generate IDEAL file"
        '
        'mnuSp2a
        '
        Me.mnuSp2a.Name = "mnuSp2a"
        Me.mnuSp2a.Size = New System.Drawing.Size(173, 6)
        '
        'mnuEncryptFile
        '
        Me.mnuEncryptFile.Name = "mnuEncryptFile"
        Me.mnuEncryptFile.Size = New System.Drawing.Size(176, 22)
        Me.mnuEncryptFile.Text = "Encr&ypt .DHB File"
        '
        'mnuImport
        '
        Me.mnuImport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInterfaceFile, Me.mnuInterfaceFileMCQ, Me.mnuOldDHBFile, Me.mnuNewPAYFile, Me.mnuCGUDDFile, Me.mnuMCQFile, Me.mnuSp3b, Me.mnuOldBatch})
        Me.mnuImport.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuImport.Name = "mnuImport"
        Me.mnuImport.Size = New System.Drawing.Size(64, 20)
        Me.mnuImport.Text = "&Import   "
        Me.mnuImport.Visible = False
        '
        'mnuInterfaceFile
        '
        Me.mnuInterfaceFile.Name = "mnuInterfaceFile"
        Me.mnuInterfaceFile.Size = New System.Drawing.Size(180, 22)
        Me.mnuInterfaceFile.Text = "&Interface File"
        '
        'mnuInterfaceFileMCQ
        '
        Me.mnuInterfaceFileMCQ.Name = "mnuInterfaceFileMCQ"
        Me.mnuInterfaceFileMCQ.Size = New System.Drawing.Size(180, 22)
        Me.mnuInterfaceFileMCQ.Text = "Interface File (MCQ)"
        '
        'mnuOldDHBFile
        '
        Me.mnuOldDHBFile.Name = "mnuOldDHBFile"
        Me.mnuOldDHBFile.Size = New System.Drawing.Size(180, 22)
        Me.mnuOldDHBFile.Text = "Old .&DHB File"
        '
        'mnuNewPAYFile
        '
        Me.mnuNewPAYFile.Name = "mnuNewPAYFile"
        Me.mnuNewPAYFile.Size = New System.Drawing.Size(180, 22)
        Me.mnuNewPAYFile.Text = "New .&PY2 File"
        '
        'mnuCGUDDFile
        '
        Me.mnuCGUDDFile.Name = "mnuCGUDDFile"
        Me.mnuCGUDDFile.Size = New System.Drawing.Size(180, 22)
        Me.mnuCGUDDFile.Text = "&CGU DD File"
        '
        'mnuMCQFile
        '
        Me.mnuMCQFile.Name = "mnuMCQFile"
        Me.mnuMCQFile.Size = New System.Drawing.Size(180, 22)
        Me.mnuMCQFile.Text = "MCQ file"
        '
        'mnuSp3b
        '
        Me.mnuSp3b.Name = "mnuSp3b"
        Me.mnuSp3b.Size = New System.Drawing.Size(177, 6)
        '
        'mnuOldBatch
        '
        Me.mnuOldBatch.Name = "mnuOldBatch"
        Me.mnuOldBatch.Size = New System.Drawing.Size(180, 22)
        Me.mnuOldBatch.Text = "Old &Batch"
        '
        'mnuReport
        '
        Me.mnuReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintSetup, Me.mnuSP3, Me.mnuRptAP01, Me.mnuRptAP02, Me.mnuRptAP03})
        Me.mnuReport.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuReport.Name = "mnuReport"
        Me.mnuReport.Size = New System.Drawing.Size(63, 20)
        Me.mnuReport.Text = "&Report   "
        '
        'mnuPrintSetup
        '
        Me.mnuPrintSetup.Name = "mnuPrintSetup"
        Me.mnuPrintSetup.Size = New System.Drawing.Size(290, 22)
        Me.mnuPrintSetup.Text = "Print &Setup..."
        '
        'mnuSP3
        '
        Me.mnuSP3.Name = "mnuSP3"
        Me.mnuSP3.Size = New System.Drawing.Size(287, 6)
        '
        'mnuRptAP01
        '
        Me.mnuRptAP01.Name = "mnuRptAP01"
        Me.mnuRptAP01.Size = New System.Drawing.Size(290, 22)
        Me.mnuRptAP01.Text = "AC01 - Transaction List"
        '
        'mnuRptAP02
        '
        Me.mnuRptAP02.Name = "mnuRptAP02"
        Me.mnuRptAP02.Size = New System.Drawing.Size(290, 22)
        Me.mnuRptAP02.Text = "AC02 - Last Import Summary Report"
        '
        'mnuRptAP03
        '
        Me.mnuRptAP03.Name = "mnuRptAP03"
        Me.mnuRptAP03.Size = New System.Drawing.Size(290, 22)
        Me.mnuRptAP03.Text = "AC03 - Manager Cheque Issuance Report"
        '
        'mnuSystem
        '
        Me.mnuSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDefaultSetting, Me.mnuSysSp1, Me.mnuUserProfile, Me.mnuSysSp2, Me.mnuChgPwd})
        Me.mnuSystem.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuSystem.Name = "mnuSystem"
        Me.mnuSystem.Size = New System.Drawing.Size(66, 20)
        Me.mnuSystem.Text = "&System   "
        '
        'mnuDefaultSetting
        '
        Me.mnuDefaultSetting.Name = "mnuDefaultSetting"
        Me.mnuDefaultSetting.Size = New System.Drawing.Size(168, 22)
        Me.mnuDefaultSetting.Text = "Default &Settings"
        '
        'mnuSysSp1
        '
        Me.mnuSysSp1.Name = "mnuSysSp1"
        Me.mnuSysSp1.Size = New System.Drawing.Size(165, 6)
        '
        'mnuUserProfile
        '
        Me.mnuUserProfile.Name = "mnuUserProfile"
        Me.mnuUserProfile.Size = New System.Drawing.Size(168, 22)
        Me.mnuUserProfile.Text = "&User Profile"
        '
        'mnuSysSp2
        '
        Me.mnuSysSp2.Name = "mnuSysSp2"
        Me.mnuSysSp2.Size = New System.Drawing.Size(165, 6)
        '
        'mnuChgPwd
        '
        Me.mnuChgPwd.Name = "mnuChgPwd"
        Me.mnuChgPwd.Size = New System.Drawing.Size(168, 22)
        Me.mnuChgPwd.Text = "&Change Password"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOverView, Me.mnuNewUser, Me.mnuFAQ, Me.mnuLicense, Me.mnuContent, Me.mnuSP6, Me.mnuAbout})
        Me.mnuHelp.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(53, 20)
        Me.mnuHelp.Text = "&Help   "
        '
        'mnuOverView
        '
        Me.mnuOverView.Name = "mnuOverView"
        Me.mnuOverView.Size = New System.Drawing.Size(124, 22)
        Me.mnuOverView.Text = "&Overview"
        Me.mnuOverView.Visible = False
        '
        'mnuNewUser
        '
        Me.mnuNewUser.Name = "mnuNewUser"
        Me.mnuNewUser.Size = New System.Drawing.Size(124, 22)
        Me.mnuNewUser.Text = "&New User"
        Me.mnuNewUser.Visible = False
        '
        'mnuFAQ
        '
        Me.mnuFAQ.Name = "mnuFAQ"
        Me.mnuFAQ.Size = New System.Drawing.Size(124, 22)
        Me.mnuFAQ.Text = "&FAQ"
        Me.mnuFAQ.Visible = False
        '
        'mnuLicense
        '
        Me.mnuLicense.Name = "mnuLicense"
        Me.mnuLicense.Size = New System.Drawing.Size(124, 22)
        Me.mnuLicense.Text = "&License"
        Me.mnuLicense.Visible = False
        '
        'mnuContent
        '
        Me.mnuContent.Name = "mnuContent"
        Me.mnuContent.Size = New System.Drawing.Size(124, 22)
        Me.mnuContent.Text = "&Contents"
        '
        'mnuSP6
        '
        Me.mnuSP6.Name = "mnuSP6"
        Me.mnuSP6.Size = New System.Drawing.Size(121, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(124, 22)
        Me.mnuAbout.Text = "&About"
        '
        'mnuExit
        '
        Me.mnuExit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLogoff, Me.mnuExitSystem})
        Me.mnuExit.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(37, 20)
        Me.mnuExit.Text = "&Exit"
        '
        'mnuLogoff
        '
        Me.mnuLogoff.Name = "mnuLogoff"
        Me.mnuLogoff.Size = New System.Drawing.Size(133, 22)
        Me.mnuLogoff.Text = "&Logoff"
        '
        'mnuExitSystem
        '
        Me.mnuExitSystem.Name = "mnuExitSystem"
        Me.mnuExitSystem.Size = New System.Drawing.Size(133, 22)
        Me.mnuExitSystem.Text = "E&xit System"
        '
        'ctlToolbar
        '
        Me.ctlToolbar.ImageList = Me.ctlImageList
        Me.ctlToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.keyNewBatch, Me.keyOpenBatch, Me.keyDelBatch, Me.keyDupBatch, Me._ctlToolbar_Button5, Me.keyGenFile, Me.keyEncryptFile, Me._ctlToolbar_Button8, Me.keyPrintReport, Me._ctlToolbar_Button10, Me.keyLogoff, Me.keyExit})
        Me.ctlToolbar.Location = New System.Drawing.Point(0, 24)
        Me.ctlToolbar.Name = "ctlToolbar"
        Me.ctlToolbar.Size = New System.Drawing.Size(724, 25)
        Me.ctlToolbar.TabIndex = 1
        '
        'ctlImageList
        '
        Me.ctlImageList.ImageStream = CType(resources.GetObject("ctlImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ctlImageList.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlImageList.Images.SetKeyName(0, "")
        Me.ctlImageList.Images.SetKeyName(1, "")
        Me.ctlImageList.Images.SetKeyName(2, "")
        Me.ctlImageList.Images.SetKeyName(3, "")
        Me.ctlImageList.Images.SetKeyName(4, "")
        Me.ctlImageList.Images.SetKeyName(5, "")
        Me.ctlImageList.Images.SetKeyName(6, "")
        Me.ctlImageList.Images.SetKeyName(7, "")
        Me.ctlImageList.Images.SetKeyName(8, "")
        Me.ctlImageList.Images.SetKeyName(9, "")
        Me.ctlImageList.Images.SetKeyName(10, "")
        Me.ctlImageList.Images.SetKeyName(11, "")
        '
        'keyNewBatch
        '
        Me.keyNewBatch.ImageIndex = 5
        Me.keyNewBatch.Name = "keyNewBatch"
        Me.keyNewBatch.Size = New System.Drawing.Size(23, 22)
        Me.keyNewBatch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.keyNewBatch.ToolTipText = "Create new batch"
        '
        'keyOpenBatch
        '
        Me.keyOpenBatch.ImageIndex = 6
        Me.keyOpenBatch.Name = "keyOpenBatch"
        Me.keyOpenBatch.Size = New System.Drawing.Size(23, 22)
        Me.keyOpenBatch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.keyOpenBatch.ToolTipText = "Edit existing batch"
        '
        'keyDelBatch
        '
        Me.keyDelBatch.ImageIndex = 7
        Me.keyDelBatch.Name = "keyDelBatch"
        Me.keyDelBatch.Size = New System.Drawing.Size(23, 22)
        Me.keyDelBatch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.keyDelBatch.ToolTipText = "Delete existing batch"
        '
        'keyDupBatch
        '
        Me.keyDupBatch.ImageIndex = 3
        Me.keyDupBatch.Name = "keyDupBatch"
        Me.keyDupBatch.Size = New System.Drawing.Size(23, 22)
        Me.keyDupBatch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.keyDupBatch.ToolTipText = "Duplicate existing batch"
        '
        '_ctlToolbar_Button5
        '
        Me._ctlToolbar_Button5.Name = "_ctlToolbar_Button5"
        Me._ctlToolbar_Button5.Size = New System.Drawing.Size(6, 25)
        '
        'keyGenFile
        '
        Me.keyGenFile.ImageIndex = 9
        Me.keyGenFile.Name = "keyGenFile"
        Me.keyGenFile.Size = New System.Drawing.Size(23, 22)
        Me.keyGenFile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.keyGenFile.ToolTipText = "Generate .PY2 file "
        '
        'keyEncryptFile
        '
        Me.keyEncryptFile.ImageIndex = 8
        Me.keyEncryptFile.Name = "keyEncryptFile"
        Me.keyEncryptFile.Size = New System.Drawing.Size(23, 22)
        Me.keyEncryptFile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.keyEncryptFile.ToolTipText = "Encrypt .DHB file"
        '
        '_ctlToolbar_Button8
        '
        Me._ctlToolbar_Button8.Name = "_ctlToolbar_Button8"
        Me._ctlToolbar_Button8.Size = New System.Drawing.Size(6, 25)
        '
        'keyPrintReport
        '
        Me.keyPrintReport.ImageIndex = 1
        Me.keyPrintReport.Name = "keyPrintReport"
        Me.keyPrintReport.Size = New System.Drawing.Size(23, 22)
        Me.keyPrintReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.keyPrintReport.ToolTipText = "Print Report"
        '
        '_ctlToolbar_Button10
        '
        Me._ctlToolbar_Button10.Name = "_ctlToolbar_Button10"
        Me._ctlToolbar_Button10.Size = New System.Drawing.Size(6, 25)
        '
        'keyLogoff
        '
        Me.keyLogoff.ImageIndex = 10
        Me.keyLogoff.Name = "keyLogoff"
        Me.keyLogoff.Size = New System.Drawing.Size(23, 22)
        Me.keyLogoff.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.keyLogoff.ToolTipText = "Logoff"
        '
        'keyExit
        '
        Me.keyExit.ImageIndex = 11
        Me.keyExit.Name = "keyExit"
        Me.keyExit.Size = New System.Drawing.Size(23, 22)
        Me.keyExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.keyExit.ToolTipText = "Exit System"
        '
        'ctlTimer
        '
        Me.ctlTimer.Enabled = True
        Me.ctlTimer.Interval = 1000
        '
        'ctlStatusBar
        '
        Me.ctlStatusBar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ctlStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._ctlStatusBar_Panel1, Me._ctlStatusBar_Panel2, Me._ctlStatusBar_Panel3})
        Me.ctlStatusBar.Location = New System.Drawing.Point(0, 474)
        Me.ctlStatusBar.Name = "ctlStatusBar"
        Me.ctlStatusBar.Size = New System.Drawing.Size(724, 22)
        Me.ctlStatusBar.TabIndex = 0
        '
        '_ctlStatusBar_Panel1
        '
        Me._ctlStatusBar_Panel1.AutoSize = False
        Me._ctlStatusBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._ctlStatusBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._ctlStatusBar_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._ctlStatusBar_Panel1.Name = "_ctlStatusBar_Panel1"
        Me._ctlStatusBar_Panel1.Size = New System.Drawing.Size(96, 22)
        Me._ctlStatusBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_ctlStatusBar_Panel2
        '
        Me._ctlStatusBar_Panel2.AutoSize = False
        Me._ctlStatusBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._ctlStatusBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._ctlStatusBar_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._ctlStatusBar_Panel2.Name = "_ctlStatusBar_Panel2"
        Me._ctlStatusBar_Panel2.Size = New System.Drawing.Size(96, 22)
        Me._ctlStatusBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_ctlStatusBar_Panel3
        '
        Me._ctlStatusBar_Panel3.AutoSize = False
        Me._ctlStatusBar_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._ctlStatusBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._ctlStatusBar_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._ctlStatusBar_Panel3.Name = "_ctlStatusBar_Panel3"
        Me._ctlStatusBar_Panel3.Size = New System.Drawing.Size(517, 22)
        Me._ctlStatusBar_Panel3.Spring = True
        Me._ctlStatusBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctlDialog2Print
        '
        Me.ctlDialog2Print.UseEXDialog = True
        '
        'tblSystemPara
        '
        Me.tblSystemPara.BackColor = System.Drawing.SystemColors.Control
        Me.tblSystemPara.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblSystemPara.CommandTimeout = 0
        Me.tblSystemPara.CommandType = ADODB.CommandTypeEnum.adCmdTable
        Me.tblSystemPara.ConnectionString = Nothing
        Me.tblSystemPara.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Me.tblSystemPara.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblSystemPara.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adDoMoveLast
        Me.tblSystemPara.Location = New System.Drawing.Point(0, 93)
        Me.tblSystemPara.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblSystemPara.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblSystemPara.Name = "tblSystemPara"
        Me.tblSystemPara.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblSystemPara.RecordSource = "SystemParameter"
        Me.tblSystemPara.Size = New System.Drawing.Size(130, 26)
        Me.tblSystemPara.TabIndex = 4
        Me.tblSystemPara.Text = "tblSystemPara"
        Me.tblSystemPara.Visible = False
        '
        'tblAPHeader
        '
        Me.tblAPHeader.BackColor = System.Drawing.SystemColors.Control
        Me.tblAPHeader.BOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.BOFActionEnum.adDoMoveFirst
        Me.tblAPHeader.CommandTimeout = 0
        Me.tblAPHeader.CommandType = ADODB.CommandTypeEnum.adCmdTable
        Me.tblAPHeader.ConnectionString = Nothing
        Me.tblAPHeader.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Me.tblAPHeader.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Me.tblAPHeader.EOFAction = Microsoft.VisualBasic.Compatibility.VB6.ADODC.EOFActionEnum.adDoMoveLast
        Me.tblAPHeader.Location = New System.Drawing.Point(0, 61)
        Me.tblAPHeader.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Me.tblAPHeader.Mode = ADODB.ConnectModeEnum.adModeUnknown
        Me.tblAPHeader.Name = "tblAPHeader"
        Me.tblAPHeader.Orientation = Microsoft.VisualBasic.Compatibility.VB6.ADODC.OrientationEnum.adHorizontal
        Me.tblAPHeader.RecordSource = "APHEADER"
        Me.tblAPHeader.Size = New System.Drawing.Size(130, 26)
        Me.tblAPHeader.TabIndex = 5
        Me.tblAPHeader.Text = "tblAPHeader"
        Me.tblAPHeader.Visible = False
        '
        'MDIfrmAPMain
        '
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(724, 496)
        Me.Controls.Add(Me.ctlToolbar)
        Me.Controls.Add(Me.tblAPHeader)
        Me.Controls.Add(Me.tblSystemPara)
        Me.Controls.Add(Me.ctlStatusBar)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(9, 42)
        Me.Name = "MDIfrmAPMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ALNOVIA AutoCash System"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ctlToolbar.ResumeLayout(False)
        Me.ctlToolbar.PerformLayout()
        Me.ctlStatusBar.ResumeLayout(False)
        Me.ctlStatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
