''' <summary>
''' Checks a typed user ID and password hash against UserProfile, then either reports the failure or
''' completes the login. It counts consecutive wrong passwords for one ID in fields that persist
''' between clicks while the form is open, and it denies the ID on the third. On success it stores
''' the user in ModAPmain, stamps LastLogin and sets bLogin. It then offers a password change on a
''' first login before opening the main MDI form.
''' </summary>
Friend Class frmLogin
    Inherits System.Windows.Forms.Form

    ''' <summary>Wrong passwords in a row, and the user ID they were typed for.</summary>
    Private nmInvalidCnt As Short
    Private smInvalidUserID As String = ""

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Logger.GetInstance.WriteLog("frmLogin.cmdOK_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim sUserID As String = UCase(Trim(txtUserID.Text))

        tblUserProfile.ConnectionString = clsDBHelper.GetConnectString("acmaster.mdb", "<DB_PASSWORD>")
        ' On success, Check_User_ID leaves tblUserProfile positioned on the user's row, which is
        ' read below. On failure, the code looks at the text it left in Err_Msg.
        If Not ModAPmain.Check_User_ID(tblUserProfile, sUserID, fnt01_Hash(sUserID, txtPassword.Text)) Then
            If ModAPmain.Err_Msg = "User Already Login!" Then
                ModAPmain.SetErrField(txtUserID, MC_USERID_IN_USE, MT_USERID_IN_USE)
            ElseIf ModAPmain.Err_Msg = "Invalid Passwrod!" Then
                ' The count restarts when the ID changes, so two misses for A followed by one for
                ' B leave B at 1.
                If smInvalidUserID <> sUserID Then nmInvalidCnt = 0
                smInvalidUserID = sUserID
                nmInvalidCnt = nmInvalidCnt + 1
                If nmInvalidCnt >= 3 Then
                    ' The third wrong password in a row disables the user ID.
                    nmInvalidCnt = 0
                    clsDBHelper.ExecuteCommand("UPDATE UserProfile SET Access = ? WHERE UserID = ?", CStr(ACCESS_DENY), sUserID)
                    ModAPmain.SetErrField(txtPassword, MC_MANY_INVALID_LOGON, MT_MANY_INVALID_LOGON)
                Else
                    ModAPmain.SetErrField(txtPassword, MC_INVALID_USER, MT_INVALID_USER)
                End If
            Else
                ModAPmain.SetErrField(txtUserID, MC_INVALID_USER, MT_INVALID_USER)
            End If
            clsDBHelper.CloseAdodc(tblUserProfile)
            Exit Sub
        End If

        Dim rsUser As ADODB.Recordset = tblUserProfile.Recordset
        ' A denied user can pass the password check and is stopped here. Appending "" turns a Null
        ' into "", and Val reads that as 0.
        If Val(rsUser.Fields("Access").Value & "") = ACCESS_DENY Then
            ModAPmain.SetErrField(txtUserID, MC_BLOCKED_USER, MT_BLOCKED_USER)
            clsDBHelper.CloseAdodc(tblUserProfile)
            Exit Sub
        End If
        nmInvalidCnt = 0

        ModAPmain.sgCurUserID = rsUser.Fields("UserID").Value
        ModAPmain.sgCurUserName = rsUser.Fields("UserName").Value & ""
        ModAPmain.sgCurUserGrading = rsUser.Fields("Grading").Value & ""
        ' This must be read before the next line overwrites LastLogin.
        Dim bFirstLogin As Boolean = IsDBNull(rsUser.Fields("LastLogin").Value)
        rsUser.Fields("LastLogin").Value = Now
        rsUser.Update()
        clsDBHelper.CloseAdodc(tblUserProfile)

        GobalVar.ugSystem.bLogin = True
        Logger.GetInstance.WriteLog("frmLogin: user " & ModAPmain.sgCurUserID & " logged in", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Me.Hide()
        ' A user who has never logged in changes the given password first.
        If bFirstLogin Then
            MsgBox(MC_NEW_USERID, MsgBoxStyle.Information, MT_NEW_USERID)
            Dim frmChgPwd As New frmChgPwd
            frmChgPwd.ShowDialog()
        End If
        MDIfrmAPMain.InitForm(ModAPmain.sgCurUserName, ModAPmain.sgCurUserGrading)
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        ' End stops the whole application, but only when no login has succeeded.
        If GobalVar.ugSystem.bLogin = False Then
            End
        End If
    End Sub
End Class
