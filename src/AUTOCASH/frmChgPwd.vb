''' <summary>
''' Changes the signed-in user's password. cmdOK reads the UserProfile row for the trimmed,
''' upper-cased sgCurUserID and compares its stored Password with fnt01_Hash of that ID and the old
''' password; a missing row is reported the same way as a wrong password. The checks then run in a
''' fixed order: no spaces, at least four characters, confirmation equal, different from the old
''' one. The first check that fails shows its message through SetErrField and focuses that box. On
''' success the new hash is written back with Update, and the Finally block closes the recordset on
''' every path.
''' </summary>
Friend Class frmChgPwd
    Inherits System.Windows.Forms.Form

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Logger.GetInstance.WriteLog("frmChgPwd.cmdOK_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim sUserID As String = UCase(Trim(ModAPmain.sgCurUserID))
        Dim rsUser As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM UserProfile WHERE UserID = ?", sUserID)
        Try
            If rsUser.EOF OrElse rsUser.Fields("Password").Value & "" <> fnt01_Hash(sUserID, txtOldPwd.Text) Then
                ModAPmain.SetErrField(txtOldPwd, MC_INVALID_PASSWORD, MT_INVALID_PASSWORD)
            ElseIf InStr(txtNewPwd.Text, " ") > 0 Then
                ModAPmain.SetErrField(txtNewPwd, MC_SPACE_PASSWORD, MT_SPACE_PASSWORD)
            ElseIf Len(txtNewPwd.Text) < 4 Then
                ModAPmain.SetErrField(txtNewPwd, MC_SHORT_PASSWORD, MT_SHORT_PASSWORD)
            ElseIf txtNewPwd.Text <> txtConfirmPwd.Text Then
                ModAPmain.SetErrField(txtConfirmPwd, MC_MISMATCH_PASSWORD, MT_MISMATCH_PASSWORD)
            ElseIf txtNewPwd.Text = txtOldPwd.Text Then
                ModAPmain.SetErrField(txtNewPwd, MC_SAME_PASSWORD, MT_SAME_PASSWORD)
            Else
                rsUser.Fields("Password").Value = fnt01_Hash(sUserID, txtNewPwd.Text)
                rsUser.Update()
                MDIfrmAPMain.Message("Password changed")
                Me.Close()
            End If
        Finally
            clsDBHelper.CloseRecordset(rsUser)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
