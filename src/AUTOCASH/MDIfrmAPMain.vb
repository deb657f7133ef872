' Main MDI window that loads the system parameter record into the ugSystem flags, shows or hides
' menus and toolbar items from those flags and the user's role, and routes every command to
' another form. Toolbar clicks are matched by item name and passed to the matching menu handler,
' so both paths run the same code. Most data-driven handlers first point the shared tblAPHeader
' control at a query and stop with a message when it returns no rows. Load must fill the flags
' before EnableFunction runs, and InitForm and MenuEnable only hide items after that. Reset undoes
' the role-based hiding at logoff.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Friend Class MDIfrmAPMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Help object kept for the form's lifetime; mnuContent_Click sets its help file and window and
    ''' then opens the contents page.
    ''' </summary>
    Public hHelp As New HTMLHelp

    ''' <summary>
    ''' Writes the current date into status panel 0 and the time into panel 1. Load also calls this
    ''' directly, so both panels have text before the timer first fires.
    ''' </summary>
    Private Sub ctlTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ctlTimer.Tick
        ctlStatusBar.Items.Item(0).Text = VB6.Format(Today, "dd/mm/yyyy")
        ctlStatusBar.Items.Item(1).Text = VB6.Format(TimeOfDay, "HH:MM:SS")
    End Sub


    ''' <summary>
    ''' Single handler for the toolbar. It maps each item, by name, onto the matching menu handler,
    ''' so a toolbar button and its menu entry share one code path and one set of checks.
    ''' </summary>
    Private Sub ctlToolbar_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles keyDelBatch.Click, keyGenFile.Click, keyPrintReport.Click, keyNewBatch.Click, keyOpenBatch.Click, keyDupBatch.Click, keyExit.Click, keyLogoff.Click, keyEncryptFile.Click, _ctlToolbar_Button5.Click, _ctlToolbar_Button8.Click, _ctlToolbar_Button10.Click
        ' Every control in the Handles list is a ToolStripItem, so this cast holds for each
        ' sender.
        Dim eventSenderItem As ToolStripItem = CType(eventSender, ToolStripItem)
        Dim sTemp As String = ""

        ' Clears status panel 2 before any command runs, so a message left by an earlier action
        ' does not stay on screen.
        Call Message(sTemp)

        Logger.GetInstance().WriteLog("APMain.ctlToolbar_ButtonClick start:" & eventSenderItem.Name, LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' Dispatch depends on the item's Name, so renaming a toolbar item sends it to Case Else.
        ' Any handled item whose name has no case here also reaches Case Else.
        Select Case eventSenderItem.Name
            Case "keyNewBatch"
                Call mnuNew_Click(mnuNew, New System.EventArgs())
            Case "keyOpenBatch"
                Call mnuOpen_Click(mnuOpen, New System.EventArgs())
            Case "keyDelBatch"
                Call mnuDelete_Click(mnuDelete, New System.EventArgs())
            Case "keyDupBatch"
                Call mnuDuplicate_Click(mnuDuplicate, New System.EventArgs())
            ' Picks one generator by priority: PAY first, then MCQ, and CGU whenever neither of
            ' those flags is set. For example, with bPayFunc False and bMCQFunc True, the MCQ
            ' generator opens. This order matches the tooltip that EnableFunction gives item 5.
            Case "keyGenFile"
                If ugSystem.bPayFunc Then
                    Call mnuGenerateFile_Click(mnuGenerateFile, New System.EventArgs())
                Else
                    If ugSystem.bMCQFunc Then
                        Call mnuGenMCQFile_Click(mnuGenMCQFile, New System.EventArgs())
                    Else
                        Call mnuGenCGUFile_Click(mnuGenCGUFile, New System.EventArgs())
                    End If
                End If
            Case "keyEncryptFile"
                Call mnuEncryptFile_Click(mnuEncryptFile, New System.EventArgs())
            ' The MCQ flag alone decides the report: AC03 through frmPrintRptMCQ when it is set,
            ' otherwise AC01.
            Case "keyPrintReport"
                If Not ugSystem.bMCQFunc Then
                    Call mnuRptAP01_Click(mnuRptAP01, New System.EventArgs())
                Else
                    Call mnuRptAP03_Click(mnuRptAP03, New System.EventArgs())
                End If
            Case "keyLogoff"
                Call mnuLogoff_Click(mnuLogoff, New System.EventArgs())
            Case "keyExit"
                Call mnuExitSystem_Click(mnuExitSystem, New System.EventArgs())
            Case Else
                MsgBox("Invalid Button")
        End Select

        Logger.GetInstance().WriteLog("APMain.ctlToolbar_ButtonClick end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

    End Sub


    Private Sub MDIfrmAPMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
    End Sub


    ''' <summary>
    ''' Clears the status message panel in the same way as the menu-header handlers below.
    ''' </summary>
    Private Sub MDIForm_Click()
        Dim sTemp As String = ""

        Call Message(sTemp)
    End Sub


    Private Sub MDIfrmAPMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Logger.GetInstance().WriteLog("APMain.MDIfrmAPMain_Load start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' Fills the date and time panels at once rather than waiting for the first tick.
        Call ctlTimer_Tick(ctlTimer, New System.EventArgs())

        ' Every query in this form builds its connection string from the same database file name
        ' and second argument.
        tblSystemPara.ConnectionString = clsDBHelper.GetConnectString("acmaster.mdb", "DHBG0000")
        ' Loads the parameter table. The fields below are read from the record the refreshed
        ' recordset is positioned on.
        clsDBHelper.ADODCRefresh(tblSystemPara)

        'Registration Company
        If IsDBNull(tblSystemPara.Recordset.Fields("RegCompanyName").Value) Then
            ' A null company name or key is stored as an empty string, so later string code never
            ' receives DBNull.
            ugSystem.sCompanyName = ""
        Else
            ugSystem.sCompanyName = tblSystemPara.Recordset.Fields("RegCompanyName").Value
        End If

        'Registration Key
        If IsDBNull(tblSystemPara.Recordset.Fields("RegKey").Value) Then
            ugSystem.sRegKey = ""
        Else
            ugSystem.sRegKey = tblSystemPara.Recordset.Fields("RegKey").Value
        End If

        'RegisteredFlag
        ugSystem.bRegistered = tblSystemPara.Recordset.Fields("RegisteredFlag").Value

        'Func1
        ugSystem.bPayFunc = tblSystemPara.Recordset.Fields("Func1").Value

        'Func2
        ugSystem.bDHBFunc = tblSystemPara.Recordset.Fields("Func2").Value

        'Func3
        ugSystem.bCGUFunc = tblSystemPara.Recordset.Fields("Func3").Value

        'Func4
        ugSystem.bMCQFunc = tblSystemPara.Recordset.Fields("Func4").Value

        'Func5
        ugSystem.bUserFunc = tblSystemPara.Recordset.Fields("Func5").Value

        'Func6
        ugSystem.bReportFunc = tblSystemPara.Recordset.Fields("Func6").Value

        ' Starts logged out. EnableFunction must run after all the flag assignments above, because
        ' it reads each of them.
        ugSystem.bLogin = False

        Call EnableFunction()

        ' Runs only after the flags and menus are in place, so whatever Main shows sees the
        ' configured menu state.
        ModAPmain.Main()

        Logger.GetInstance().WriteLog("APMain.MDIfrmAPMain_Load end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' End stops the whole application at once, so closing this window ends the program whatever
    ''' other forms are open. mnuExitSystem_Click reaches this through Me.Close.
    ''' </summary>
    Private Sub MDIfrmAPMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        End
    End Sub

	''' <summary>
	''' Each click creates a new modeless instance, so repeated clicks open separate windows.
	''' </summary>
	Public Sub mnuEncryptFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEncryptFile.Click
        Dim frmEncrypt As New frmEncrypt

        Call frmEncrypt.Show()
	End Sub

	''' <summary>
	''' Shown modally, so the main window waits until the About box closes.
	''' </summary>
	Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAbout.Click
        Dim frmAbout As New frmAbout

        Call frmAbout.ShowDialog()
	End Sub


	''' <summary>
	''' Opens a new modeless password window on each click.
	''' </summary>
	Public Sub mnuChgPwd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChgPwd.Click
        Dim frmChgPwd As New frmChgPwd

        frmChgPwd.Show()
	End Sub


	''' <summary>
	''' Help file 1 is selected and the window name is cleared before the contents open, with this
	''' form's handle as the owner window.
	''' </summary>
	Public Sub mnuContent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContent.Click
		With hHelp
			.CHMFile = .HHSetHelpFile(1)
			.HHWindow = ""
            .HHDisplayContents(Me.Handle.ToInt32)
		End With
	End Sub


	''' <summary>
	''' Opens a new modeless default-settings window on each click.
	''' </summary>
	Public Sub mnuDefaultSetting_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDefaultSetting.Click
        Dim frmDefaultSettings As New frmDefaultSettings

        frmDefaultSettings.Show()
	End Sub

	''' <summary>
	''' Users graded "S" are stopped before the batch list opens. Their early exit also skips the
	''' closing trace entry.
	''' </summary>
	Public Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        Logger.GetInstance().WriteLog("APMain.mnuDelete_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        If sgCurUserGrading = "S" Then
            MsgBox("User not allow to delete data")
            Exit Sub
        End If

        ' frmSelectBatch receives a task code, and the same form serves edit, delete, enquiry and
        ' old-batch import.
        Dim objSelectBatch As New frmSelectBatch

        ' frmSelectBatch.Display receives TASK_EDIT from Edit, TASK_DELETE from Delete,
        ' TASK_INQUIRE from Enquire and TASK_IMPORT_BATCH from Old Batch.
        Call objSelectBatch.Display(TASK_DELETE)

        Logger.GetInstance().WriteLog("APMain.mnuDelete_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
	End Sub

	''' <summary>
	''' Combines both header tables into one three-column list named name1 to name3. BatchHeader
	''' rows all carry the fixed description 'Manager Cheque Issuance'. UNION drops identical rows,
	''' and "order by 1" sorts on name1.
	''' </summary>
	Public Sub mnuDuplicate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDuplicate.Click
        Logger.GetInstance().WriteLog("mnuDuplicate_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.mdb", "DHBG0000")
        tblAPHeader.RecordSource = "select FpFileName as name1, FpTxTypeDesc as name2, FpRef as name3 from APHEADER Union select batch_id as name1, 'Manager Cheque Issuance' as name2, batch_name as name3 from BatchHeader order by 1"

        clsDBHelper.ADODCRefresh(tblAPHeader)
        ' With no rows in either table the duplicate form is never opened, and the closing trace
        ' entry is not written.
        If tblAPHeader.Recordset.RecordCount = 0 Then
            MsgBox("No record in the system.", MsgBoxStyle.Exclamation, "No Record")
            Exit Sub
        End If

        Dim objDuplicate As New frmDuplicate

        Call objDuplicate.Show()

        Logger.GetInstance().WriteLog("mnuDuplicate_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
	End Sub


	''' <summary>
	''' Opens the batch list in read-only enquiry mode through the TASK_INQUIRE code.
	''' </summary>
	Public Sub mnuEnquire_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnquire.Click
        Logger.GetInstance().WriteLog("mnuEnquire_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Dim objSelectBatch As New frmSelectBatch

        Call objSelectBatch.Display(TASK_INQUIRE)

        Logger.GetInstance().WriteLog("mnuEnquire_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
	End Sub

	''' <summary>
	''' Menu headers such as this one only clear the status message when clicked.
	''' </summary>
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Dim sTemp As String = ""

        Call Message(sTemp)
	End Sub


    ''' <summary>
    ''' Closing raises FormClosed, whose End statement terminates the application.
    ''' </summary>
    Public Sub mnuExitSystem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExitSystem.Click
        Me.Close()
    End Sub


    Public Sub mnuFAQ_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFAQ.Click
    End Sub


	Public Sub mnuBatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBatch.Click
        Dim sTemp As String = ""

        Call Message(sTemp)
	End Sub

	''' <summary>
	''' Only headers with pay code '08' count here, so headers with other pay codes alone still
	''' produce the "No record" message.
	''' </summary>
	Public Sub mnuGenCGUFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGenCGUFile.Click
        Logger.GetInstance().WriteLog("mnuGenCGUFile_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.mdb", "DHBG0000")
        tblAPHeader.RecordSource = "select * from apheader where fppaycode='08' order by fpfilename"
        clsDBHelper.ADODCRefresh(tblAPHeader)
        If tblAPHeader.Recordset.RecordCount = 0 Then
            MsgBox("No record in the system.", MsgBoxStyle.Exclamation, "No Record")
            Exit Sub
        End If

        Dim objGenFile As New frmGenFile

        Call objGenFile.Display(TASK_GEN_CGU)

        Logger.GetInstance().WriteLog("mnuGenCGUFile_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
	End Sub


    ''' <summary>
    ''' Unlike the CGU path, every APHEADER row counts, and the generator opens with TASK_GEN_PAY.
    ''' </summary>
    Public Sub mnuGenerateFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGenerateFile.Click
        Logger.GetInstance().WriteLog("mnuGenerateFile_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.mdb", "DHBG0000")
        tblAPHeader.RecordSource = "select * from apheader order by fpfilename"

        clsDBHelper.ADODCRefresh(tblAPHeader)
        If tblAPHeader.Recordset.RecordCount = 0 Then
            MsgBox("No record in the system.", MsgBoxStyle.Exclamation, "No Record")
            Exit Sub
        End If

        Dim objGenFile As New frmGenFile

        Call objGenFile.Display(TASK_GEN_PAY)

        Logger.GetInstance().WriteLog("mnuGenerateFile_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


	Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        Dim sTemp As String = ""

        Call Message(sTemp)
	End Sub


	Public Sub mnuImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImport.Click
        Dim sTemp As String = ""

        Call Message(sTemp)
    End Sub

    Public Sub mnuLicense_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLicense.Click
    End Sub

    ''' <summary>
    ''' DefaultButton2 makes No the default, so pressing Enter keeps the user logged in.
    ''' </summary>
    Public Sub mnuLogoff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLogoff.Click
        If MsgBox("Are you sure to log off the system?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Logoff") = MsgBoxResult.Yes Then
            Logger.GetInstance().WriteLog("mnuLogoff_Click: user log off", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

            ' Reset closes open forms and restores every menu before the login dialog appears, so
            ' the next login starts from the full flag-based menu state.
            Call Reset()

            ' Shown modally: the main window stays blocked until login finishes.
            Dim objFrmLogin As New frmLogin

            objFrmLogin.ShowDialog()
        End If
    End Sub


    ''' <summary>
    ''' New batch entry is modal, unlike most other windows opened here.
    ''' </summary>
    Public Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        Dim frmNewBatch As New frmNewBatch

        frmNewBatch.ShowDialog()
    End Sub


    Public Sub mnuNewUser_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNewUser.Click
    End Sub

    ''' <summary>
    ''' The four import handlers that follow share one pattern: clear the file name, open the dialog
    ''' in the DATA folder under the program directory, and import only when a name came back.
    ''' </summary>
    Public Sub mnuInterfaceFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInterfaceFile.Click
        Logger.GetInstance().WriteLog("mnuInterfaceFile_Click start: begin to ImportTXTfile ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' Clearing the name first means a cancelled dialog leaves it empty, so the import call
        ' below is skipped.
        ctlDialogOpen.FileName = ""
        ctlDialogOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\DATA"
        ctlDialogOpen.Filter = "Text File (*.TXT)|*.txt"
        ctlDialogOpen.ShowDialog()

        If ctlDialogOpen.FileName <> "" Then
            ' The import runs on the frmMaintenance default instance, not on a new form object.
            Call frmMaintenance.ImportTXTfile(ctlDialogOpen.FileName)
        End If

        Logger.GetInstance().WriteLog("mnuInterfaceFile_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    ''' <summary>
    ''' Checks for source rows before opening the batch list in import mode.
    ''' </summary>
    Public Sub mnuOldBatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOldBatch.Click
        Logger.GetInstance().WriteLog("mnuOldBatch_Click start: begin to import data from old batch", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.mdb", "DHBG0000")
        ' Transaction type "81" reads from BatchHeader by batch_id. Every other type reads
        ' APHEADER by file name. Both paths stop with the same message when empty.
        If sgCurTxType <> "81" Then
            tblAPHeader.RecordSource = "select * from apheader order by fpfilename"
            clsDBHelper.ADODCRefresh(tblAPHeader)
            If tblAPHeader.Recordset.RecordCount = 0 Then
                MsgBox("Record specified not found in system.  Please try with another record.", MsgBoxStyle.Exclamation, "Record Not Found")
                Exit Sub
            End If
        Else
            tblAPHeader.RecordSource = "select * from BatchHeader order by batch_id"
            clsDBHelper.ADODCRefresh(tblAPHeader)
            If tblAPHeader.Recordset.RecordCount = 0 Then
                MsgBox("Record specified not found in system.  Please try with another record.", MsgBoxStyle.Exclamation, "Record Not Found")
                Exit Sub
            End If
        End If

        Dim objSelectBatch As New frmSelectBatch

        Call objSelectBatch.Display(TASK_IMPORT_BATCH)

        Logger.GetInstance().WriteLog("mnuOldBatch_Click end, task:" & TASK_IMPORT_BATCH, LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Same dialog pattern, filtered to .dhb files, with frmMaintenance doing the import.
    ''' </summary>
    Public Sub mnuOldDHBFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOldDHBFile.Click
        Logger.GetInstance().WriteLog("mnuOldDHBFile_Click start : begin to ImportDHBfile ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ctlDialogOpen.FileName = ""
        ctlDialogOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\DATA"
        ctlDialogOpen.Filter = "Text File (*.DHB)|*.dhb"
        ctlDialogOpen.ShowDialog()

        If ctlDialogOpen.FileName <> "" Then
            Call frmMaintenance.ImportDHBfile(ctlDialogOpen.FileName)
        End If

        Logger.GetInstance().WriteLog("mnuOldDHBFile_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
	End Sub

    ''' <summary>
    ''' Same dialog pattern, filtered to .PY2 payment files.
    ''' </summary>
    Public Sub mnuNewPAYFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNewPAYFile.Click
        Logger.GetInstance().WriteLog("mnuNewPAYFile_Click start: begin to ImportPAYfile", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ctlDialogOpen.FileName = ""
        ctlDialogOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\DATA"
        ctlDialogOpen.Filter = "Payment Encrypted File (*.PY2)|*.PY2"
        ctlDialogOpen.ShowDialog()

        If ctlDialogOpen.FileName <> "" Then
            Call frmMaintenance.ImportPAYfile(ctlDialogOpen.FileName)
        End If

        Logger.GetInstance().WriteLog("mnuNewPAYFile_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' This filter accepts any file name, and frmMaintenance.ImportCGUDDfile gets whatever the user
    ''' picks.
    ''' </summary>
    Public Sub mnuCGUDDFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCGUDDFile.Click
        Logger.GetInstance().WriteLog("mnuCGUDDFile_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ctlDialogOpen.FileName = ""
        ctlDialogOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\DATA"
        ctlDialogOpen.Filter = "Text File (*.*)|*.*"
        ctlDialogOpen.ShowDialog()

        If ctlDialogOpen.FileName <> "" Then
            Call frmMaintenance.ImportCGUDDfile(ctlDialogOpen.FileName)
        End If

        Logger.GetInstance().WriteLog("mnuCGUDDFile_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Opens the batch list in edit mode through the TASK_EDIT code.
    ''' </summary>
    Public Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        Logger.GetInstance().WriteLog("mnuOpen_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Dim objSelectBatch As New frmSelectBatch

        Call objSelectBatch.Display(TASK_EDIT)

        Logger.GetInstance().WriteLog("mnuOpen_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    Public Sub mnuOverView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOverView.Click
    End Sub


    ''' <summary>
    ''' Opens the print setup dialog held on this form.
    ''' </summary>
    Public Sub mnuPrintSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintSetup.Click
        Call ctlDialog2Print.ShowDialog()
    End Sub


    Public Sub mnuReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReport.Click
        Dim sTemp As String = ""

        Call Message(sTemp)
    End Sub


    ''' <summary>
    ''' gPrintFile is cleared before the report form opens, so it starts in its non-file print
    ''' state. The AC03 handler below does the same.
    ''' </summary>
    Public Sub mnuRptAP01_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRptAP01.Click
        Logger.GetInstance().WriteLog("mnuRptAP01_Click clicked", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        gPrintFile = False

        Dim objPrintReport As New frmPrintReport

        Call objPrintReport.Display("AC01")
    End Sub


    ''' <summary>
    ''' Opens the import report window through its Display method, which takes no task code.
    ''' </summary>
    Public Sub mnuRptAP02_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRptAP02.Click
        Logger.GetInstance().WriteLog("mnuRptAP02_Click clicked", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Dim objImportRpt As New frmImportRpt

        Call objImportRpt.Display()
    End Sub


    Public Sub mnuSystem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSystem.Click
        Dim sTemp As String = ""

        Call Message(sTemp)
    End Sub


    ''' <summary>
    ''' Uses the default form instance, so a second click reuses the same window rather than
    ''' creating another.
    ''' </summary>
    Public Sub mnuUserProfile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUserProfile.Click
        Logger.GetInstance().WriteLog("mnuUserProfile_Click clicked", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        frmUserProfile.Show()
    End Sub


    ''' <summary>
    ''' Only hides items and never re-shows them, so it must follow EnableFunction. Role "O" loses
    ''' the FILE group, default settings and user profile. Role "S" loses the BATCH group and user
    ''' profile. Any other role keeps what the flags allow. The title adds the user name, plus a
    ''' demo tag when bg_Demo is set.
    ''' </summary>
    Public Sub InitForm(ByRef sUserName As String, ByRef sRole As String)
        Logger.GetInstance().WriteLog("InitForm() start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        If bg_Demo = True Then
            Me.Text = "ALNOVIA AutoCash System - (" & sUserName & ") -- [DEMO]"
        Else
            Me.Text = "ALNOVIA AutoCash System - (" & sUserName & ")"
        End If

        Select Case sRole
            Case "O"        'User can only import data to system
                Call MenuEnable("FILE", False)
                mnuDefaultSetting.Visible = False
                mnuSysSp1.Visible = False
                mnuUserProfile.Visible = False
                mnuSysSp2.Visible = False
            Case "S"
                Call MenuEnable("BATCH", False)
                mnuUserProfile.Visible = False
                mnuSysSp2.Visible = False
            Case Else
        End Select

        Logger.GetInstance().WriteLog("InitForm() end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Returns the window to its logged-out state. It closes the default instances of the worker
    ''' forms, restores the plain title, re-shows the BATCH and FILE groups and default settings,
    ''' then reapplies EnableFunction. That last call also restores the user-profile items from
    ''' bUserFunc, which this method does not set directly.
    ''' </summary>
    Private Sub Reset()
        Logger.GetInstance().WriteLog("Reset_Renamed() start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Call frmChgPwd.Close()
        Call frmDefaultSettings.Close()
        Call frmDuplicate.Close()
        Call frmEncrypt.Close()
        Call frmGenFile.Close()
        Call frmMaintenance.Close()
        Call frmNewBatch.Close()
        Call frmPreview.Close()
        Call frmPrintReport.Close()
        Call frmSelectBatch.Close()
        Call frmUserProfile.Close()

        Me.Text = "ALNOVIA AutoCash System"

        Call MenuEnable("BATCH", True)
        Call MenuEnable("FILE", True)
        mnuDefaultSetting.Visible = True
        mnuSysSp1.Visible = True

        ' Runs after MenuEnable("FILE", True), so its own values for toolbar items 5 to 7 are the
        ' ones that remain.
        Call EnableFunction()

        ' MdiChildren returns an array, so closing children inside the loop does not disturb the
        ' iteration.
        If Me.MdiChildren.Length > 0 Then
            For Each ChildForm As Form In Me.MdiChildren
                ChildForm.Close()
            Next
        End If

        Logger.GetInstance().WriteLog("Reset_Renamed() end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Sets a named group's visibility. The name is trimmed, and a name with no case changes
    ''' nothing. Toolbar items 0 to 4 belong to BATCH and 5 to 7 to FILE. bVisible is an Object that
    ''' Option Strict Off converts to Boolean on assignment.
    ''' </summary>
    Public Sub MenuEnable(ByRef sFunc As String, ByRef bVisible As Object)
        Select Case Trim(sFunc)
            Case "IMPORT"
                mnuImport.Visible = bVisible

            Case "BATCH"
                mnuBatch.Visible = bVisible
                ctlToolbar.Items.Item(0).Visible = bVisible
                ctlToolbar.Items.Item(1).Visible = bVisible
                ctlToolbar.Items.Item(2).Visible = bVisible
                ctlToolbar.Items.Item(3).Visible = bVisible
                ctlToolbar.Items.Item(4).Visible = bVisible
            ' File buttons also depend on the flags. For example, with bVisible True, PAY False,
            ' CGU True and DHB True: item 5 shows (PAY or CGU), item 6 hides (needs PAY and DHB),
            ' and separator 7 shows because item 5 does.
            Case "FILE"
                mnuFile.Visible = bVisible
                ctlToolbar.Items.Item(5).Visible = bVisible And (ugSystem.bPayFunc Or ugSystem.bCGUFunc)
                ctlToolbar.Items.Item(6).Visible = bVisible And (ugSystem.bPayFunc And ugSystem.bDHBFunc)
                ctlToolbar.Items.Item(7).Visible = ctlToolbar.Items.Item(5).Visible Or ctlToolbar.Items.Item(6).Visible
        End Select
    End Sub


    ''' <summary>
    ''' Sets each feature group's menus and buttons from one ugSystem flag. Toolbar item 5 is
    ''' assigned several times, and only the If chain further down decides its final state.
    ''' </summary>
    Public Sub EnableFunction()
        'MCQ function control
        mnuGenMCQFile.Visible = ugSystem.bMCQFunc
        mnuMCQFile.Visible = ugSystem.bMCQFunc
        mnuInterfaceFileMCQ.Visible = ugSystem.bMCQFunc
        ctlToolbar.Items.Item(5).Visible = ugSystem.bMCQFunc
        mnuRptAP03.Visible = ugSystem.bMCQFunc

        'PAY function control
        mnuGenerateFile.Visible = ugSystem.bPayFunc
        mnuNewPAYFile.Visible = ugSystem.bPayFunc
        ctlToolbar.Items.Item(5).Visible = ugSystem.bPayFunc
        mnuGenI2File.Visible = ugSystem.bPayFunc

        'DHB function control
        mnuOldDHBFile.Visible = ugSystem.bDHBFunc
        ' Encryption needs both the PAY and DHB flags, as does toolbar item 6.
        mnuEncryptFile.Visible = ugSystem.bPayFunc And ugSystem.bDHBFunc
        ctlToolbar.Items.Item(6).Visible = ugSystem.bPayFunc And ugSystem.bDHBFunc

        'CGU function control
        mnuGenCGUFile.Visible = ugSystem.bCGUFunc
        mnuCGUDDFile.Visible = ugSystem.bCGUFunc
        ' Both AP01 and AP02 reports appear when either CGU or PAY is enabled.
        mnuRptAP01.Visible = ugSystem.bCGUFunc Or ugSystem.bPayFunc
        mnuRptAP02.Visible = ugSystem.bCGUFunc Or ugSystem.bPayFunc

        ' Final say on item 5, in the same order the toolbar dispatch uses. For example, PAY False
        ' and MCQ True leave it visible with the .MCQ tooltip. All three flags False hide it.
        If ugSystem.bPayFunc = True Then
            ctlToolbar.Items.Item(5).Visible = True
            ctlToolbar.Items.Item(5).ToolTipText = "Generate .PY2 file"
        ElseIf ugSystem.bMCQFunc Then
            ctlToolbar.Items.Item(5).Visible = True
            ctlToolbar.Items.Item(5).ToolTipText = "Generate .MCQ file"
        ElseIf ugSystem.bCGUFunc = True Then
            ctlToolbar.Items.Item(5).Visible = True
            ctlToolbar.Items.Item(5).ToolTipText = "Generate .CGU file"
        Else
            ctlToolbar.Items.Item(5).Visible = False
        End If

        ' The separator after the file buttons shows only when at least one of them is visible. It
        ' must be computed after items 5 and 6 are final. Available is read, as Visible reads False
        ' while the form is not shown yet.
        ctlToolbar.Items.Item(7).Visible = ctlToolbar.Items.Item(5).Available Or ctlToolbar.Items.Item(6).Available

        'User control
        mnuUserProfile.Visible = ugSystem.bUserFunc
        ' Separator 2 follows the user-profile entry, so both share bUserFunc.
        mnuSysSp2.Visible = ugSystem.bUserFunc

        'Report control
        mnuReport.Visible = ugSystem.bReportFunc
        ' Toolbar items 8 and 9 follow the report menu flag.
        ctlToolbar.Items.Item(8).Visible = ugSystem.bReportFunc
        ctlToolbar.Items.Item(9).Visible = ugSystem.bReportFunc
    End Sub


    ''' <summary>
    ''' Panel 2 holds the status message. Every caller passes an empty string, which clears it.
    ''' </summary>
    Public Sub Message(ByRef sMsg As String)
        ctlStatusBar.Items.Item(2).Text = sMsg
    End Sub


    ''' <summary>
    ''' Checks BatchHeader, not APHEADER, before opening the MCQ generator with TASK_GEN_MCQ.
    ''' </summary>
    Public Sub mnuGenMCQFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGenMCQFile.Click
        Logger.GetInstance().WriteLog("mnuGenMCQFile_Click() clicked", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.mdb", "DHBG0000")
        tblAPHeader.RecordSource = "select * from BatchHeader order by batch_id "
        clsDBHelper.ADODCRefresh(tblAPHeader)

        If tblAPHeader.Recordset.RecordCount = 0 Then
            MsgBox("No record in the system.", MsgBoxStyle.Exclamation, "No Record")
            Exit Sub
        End If

        Dim objGenMCQ As New frmGenMCQ

        Call objGenMCQ.Display(TASK_GEN_MCQ)
    End Sub


    Public Sub mnuRptAP03_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRptAP03.Click
        Logger.GetInstance().WriteLog("mnuRptAP03_Click() clicked", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        gPrintFile = False

        Dim objPrintRpt As New frmPrintRptMCQ

        Call objPrintRpt.Display("AC03")
    End Sub


    ''' <summary>
    ''' Same dialog pattern, filtered to .MCQ files, but the import runs on frmMaintMCQ.
    ''' </summary>
    Public Sub mnuMCQFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMCQFile.Click
        Logger.GetInstance().WriteLog("mnuMCQFile_Click() clicked", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ctlDialogOpen.FileName = ""
        ctlDialogOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\DATA"
        ctlDialogOpen.Filter = "Manager Cheque Encrypted File (*.MCQ)|*.MCQ"
        ctlDialogOpen.ShowDialog()

        If ctlDialogOpen.FileName <> "" Then
            Call frmMaintMCQ.ImportMCQfile(ctlDialogOpen.FileName)
        End If
    End Sub


    ''' <summary>
    ''' Uses the same .TXT filter as mnuInterfaceFile_Click, but hands the file to frmMaintMCQ
    ''' instead of frmMaintenance.
    ''' </summary>
    Public Sub mnuInterfaceFileMCQ_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInterfaceFileMCQ.Click
        Logger.GetInstance().WriteLog("mnuInterfaceFileMCQ_Click() clicked", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ctlDialogOpen.FileName = ""
        ctlDialogOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\DATA"
        ctlDialogOpen.Filter = "Text File (*.TXT)|*.txt"
        ctlDialogOpen.ShowDialog()

        If ctlDialogOpen.FileName <> "" Then
            Call frmMaintMCQ.ImportTXTfile(ctlDialogOpen.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Needs at least one APHEADER row, like the PAY generator, and then opens frmGenI2File without
    ''' a task code.
    ''' </summary>
    Private Sub mnuGenI2File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGenI2File.Click
        Logger.GetInstance().WriteLog("mnuGenI2File_Click() clicked", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.mdb", "DHBG0000")
        tblAPHeader.RecordSource = "select * from apheader order by fpfilename"
        clsDBHelper.ADODCRefresh(tblAPHeader)

        If tblAPHeader.Recordset.RecordCount = 0 Then
            MsgBox("No record in the system.", MsgBoxStyle.Exclamation, "No Record")
            Exit Sub
        End If

        Dim objGenI2 As New frmGenI2File
        Call objGenI2.Display()
    End Sub

End Class
