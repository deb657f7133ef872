Imports VB = Microsoft.VisualBasic
Imports ADODB
Friend Class frmRegistration
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Closing this form while no user has logged in ends the whole application, so dismissing
	''' registration at startup does not lead on to the rest of the program.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
		If GobalVar.ugSystem.bLogin = False Then
			End
		End If
	End Sub
	
	''' <summary>
	''' Checks the company name and the 10-digit key, turns key digits into feature flags, then
	''' stores them in the shared system state and the system parameter record. If nobody is logged
	''' in yet, it hands over to the login dialog.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Logger.GetInstance.WriteLog("frmRegistration.cmdOK_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim sRegKey As String
        Dim n1, n2, n3, n4, n5, n6, n7, n8, n9, n10 As Short
		Dim nTemp As Short
		
		If Trim(txtCompanyName.Text) = "" Then
			MsgBox("Company Name cannot be blank!")
			Exit Sub
		End If
		
		sRegKey = Trim(txtRegKey.Text)
		
		'Check the format of the registration key
		If Len(Trim(sRegKey)) <> 10 Then
			ModAPmain.SetErrField(txtRegKey, "The input registration key is invalid. Please try again.", "Invalid Registration Key")
			Exit Sub
		End If
		
		If Not IsNumeric(sRegKey) Then
			ModAPmain.SetErrField(txtRegKey, "The input registration key is invalid. Please try again.", "Invalid Registration Key")
			Exit Sub
		End If
		
		n1 = CShort(Mid(sRegKey, 1, 1))
		n2 = CShort(Mid(sRegKey, 2, 1))
		n3 = CShort(Mid(sRegKey, 3, 1))
		n4 = CShort(Mid(sRegKey, 4, 1))
		n5 = CShort(Mid(sRegKey, 5, 1))
		n6 = CShort(Mid(sRegKey, 6, 1))
		n7 = CShort(Mid(sRegKey, 7, 1))
		n8 = CShort(Mid(sRegKey, 8, 1))
		n9 = CShort(Mid(sRegKey, 9, 1))
		n10 = CShort(Mid(sRegKey, 10, 1))
		
		'Validate odd check code
		nTemp = ((n1 + n6) * (n2 + n7)) + ((n3 + n8) * (n4 + n9))
		nTemp = nTemp Mod 10
		If nTemp <> n5 Then
			ModAPmain.SetErrField(txtRegKey, "The input registration key is invalid. Please try again.", "Invalid Registration Key")
			Exit Sub
		End If
		
		'Validate even check code
		nTemp = (n1 * n2 * n3) + (n4 * n5 * n6) + (n7 * n8 * n9)
		nTemp = nTemp Mod 10
		If nTemp <> n10 Then
			ModAPmain.SetErrField(txtRegKey, "The input registration key is invalid. Please try again.", "Invalid Registration Key")
			Exit Sub
		End If
		
		'Assign registration key records
		GobalVar.ugSystem.bPayFunc = ((n1 Mod 2) = 1)
		GobalVar.ugSystem.bDHBFunc = ((n2 Mod 3) = 2)
		GobalVar.ugSystem.bCGUFunc = ((n3 Mod 2) = 1)
		GobalVar.ugSystem.bMCQFunc = ((n4 Mod 3) = 1)
		GobalVar.ugSystem.bUserFunc = ((n6 Mod 2) = 1)
		GobalVar.ugSystem.bReportFunc = ((n7 Mod 3) = 2)
		
		GobalVar.ugSystem.sCompanyName = txtCompanyName.Text
		GobalVar.ugSystem.sRegKey = txtRegKey.Text
		GobalVar.ugSystem.bRegistered = True
		
		' Writes to the current record of the data control connected in Load. Func7 and Func8 are
		' set True whatever the key is.
		tblSystemPara.Recordset.Fields("RegCompanyName").Value = GobalVar.ugSystem.sCompanyName
		tblSystemPara.Recordset.Fields("RegKey").Value = GobalVar.ugSystem.sRegKey
		tblSystemPara.Recordset.Fields("RegisteredFlag").Value = GobalVar.ugSystem.bRegistered
		tblSystemPara.Recordset.Fields("Func1").Value = GobalVar.ugSystem.bPayFunc
		tblSystemPara.Recordset.Fields("Func2").Value = GobalVar.ugSystem.bDHBFunc
		tblSystemPara.Recordset.Fields("Func3").Value = GobalVar.ugSystem.bCGUFunc
		tblSystemPara.Recordset.Fields("Func4").Value = GobalVar.ugSystem.bMCQFunc
		tblSystemPara.Recordset.Fields("Func5").Value = GobalVar.ugSystem.bUserFunc
		tblSystemPara.Recordset.Fields("Func6").Value = GobalVar.ugSystem.bReportFunc
		tblSystemPara.Recordset.Fields("Func7").Value = True
		tblSystemPara.Recordset.Fields("Func8").Value = True
		tblSystemPara.Recordset.Update()
		' Reloads the data control so it reflects the saved values.
		clsDBHelper.ADODCRefresh(tblSystemPara)
		
		' The form is hidden before the modal login dialog opens and is only closed after that
		' dialog returns.
		Me.Hide()
		MDIfrmAPMain.EnableFunction()
		If GobalVar.ugSystem.bLogin = False Then
			MDIfrmAPMain.Activate()
			Dim login As New frmLogin
			login.ShowDialog()
		End If
		Me.Close()
        Logger.GetInstance.WriteLog("frmRegistration.cmdOK_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub
	
	Private Sub frmRegistration_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Logger.GetInstance.WriteLog("frmRegistration_Load start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' The connection must be set here because the OK handler writes through this data control.
        tblSystemPara.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "<DB_PASSWORD>")
        clsDBHelper.ADODCRefresh(tblSystemPara)
		
		txtCompanyName.Text = GobalVar.ugSystem.sCompanyName
		txtRegKey.Text = GobalVar.ugSystem.sRegKey
		' An already registered system shows Update instead of the default caption.
		If GobalVar.ugSystem.bRegistered = True Then
			cmdOK.Text = "Update"
		End If
        Logger.GetInstance.WriteLog("frmRegistration_Load end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub
	
	Private Sub frmRegistration_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Releases the data control's connection whichever way the form is closed.
		clsDBHelper.CloseAdodc(tblSystemPara)
	End Sub
End Class
