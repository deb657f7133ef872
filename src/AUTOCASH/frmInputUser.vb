''' <summary>
''' A modal dialog for adding, editing or deleting one user profile, which gathers the ID, name,
''' grading, access level and password and passes them to frmUserProfile.UpdateRec. Display stores
''' the action in nmAction, fills and preselects the combo boxes, enables the fields that action
''' allows and then blocks in ShowDialog. cmdOK_Click later reads nmAction to choose between
''' deleting after a confirmation and validating before saving. Display adds combo items on every
''' call, so each instance should be displayed only once.
''' </summary>
Friend Class frmInputUser
    Inherits System.Windows.Forms.Form
    Dim nmAction As Short '1-add, 2-edit, 3-delete

    ''' <summary>
    ''' Opens the dialog for one user. The grading is "A" (all functions), "S" or "O"; the access
    ''' is one of the ACCESS_ codes of GobalVar.
    ''' </summary>
    Public Sub Display(ByVal nAction As Short, ByVal sUserID As String, ByVal sUserName As String, ByVal sGrading As String,
                       ByVal sPassword As String, ByVal sAccess As String)
        nmAction = nAction
        cboGrading.Items.AddRange(New Object() {"A", "S", "O"})
        cboAccess.Items.AddRange(New Object() {ACCESS_ALL & " - All", ACCESS_DENY & " - Deny", ACCESS_ADMIN & " - Admin", ACCESS_USER & " - User"})
        txtUserID.Text = sUserID
        txtUserName.Text = sUserName
        ' IndexOf gives -1 for a grading not in the list, and Math.Max turns that into 0, so an
        ' unknown value such as "X" selects "A".
        cboGrading.SelectedIndex = Math.Max(cboGrading.Items.IndexOf(Trim(sGrading)), 0)
        ' The selected index plus one is the code that cmdOK_Click saves, so a code n in range
        ' selects index n-1. A code out of range, or non-numeric text (Val gives 0), falls back to
        ' the User entry.
        cboAccess.SelectedIndex = IIf(Val(sAccess) >= ACCESS_ALL And Val(sAccess) <= ACCESS_USER, Val(sAccess) - 1, ACCESS_USER - 1)

        txtUserID.Enabled = (nAction = ACTION_ADD)
        If nAction = ACTION_DELETE Then
            txtUserName.Enabled = False
            cboGrading.Enabled = False
            cboAccess.Enabled = False
            txtPassword.Enabled = False
            txtConfirmPwd.Enabled = False
            cmdOK.Text = "Delete"
        End If
        ' Choose is one-based, so actions 1, 2 and 3 give Add, Edit and Delete.
        Me.Text = "User Profile - " & Choose(nAction, "Add", "Edit", "Delete")
        Me.ShowDialog()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim sUserID As String = UCase(Trim(txtUserID.Text))
        Dim sPwd As Object = Nothing

        If nmAction = ACTION_DELETE Then
            If MsgBox(MC_CONFIRM_DELETE, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MT_CONFIRM_DELETE) = MsgBoxResult.Yes Then
                ' A delete skips all validation and passes Nothing as the password.
                frmUserProfile.UpdateRec(nmAction, sUserID, txtUserName.Text, cboGrading.Text, Nothing, CStr(cboAccess.SelectedIndex + 1))
                Me.Close()
            End If
            Exit Sub
        End If

        If sUserID = "" Then
            ModAPmain.SetErrField(txtUserID, MC_REQUIRED_FIELD, MT_REQUIRED_FIELD)
            Exit Sub
        End If
        If Trim(txtUserName.Text) = "" Then
            ModAPmain.SetErrField(txtUserName, MC_REQUIRED_FIELD, MT_REQUIRED_FIELD)
            Exit Sub
        End If
        ' Editing keeps the stored password unless a new one is typed.
        If nmAction = ACTION_ADD Or txtPassword.Text <> "" Then
            ' The checks run in order (no spaces, at least 4 characters, then matching
            ' confirmation), and the first one that fails stops the save.
            If InStr(txtPassword.Text, " ") > 0 Then
                ModAPmain.SetErrField(txtPassword, MC_SPACE_PASSWORD, MT_SPACE_PASSWORD)
                Exit Sub
            ElseIf Len(txtPassword.Text) < 4 Then
                ModAPmain.SetErrField(txtPassword, MC_SHORT_PASSWORD, MT_SHORT_PASSWORD)
                Exit Sub
            ElseIf txtPassword.Text <> txtConfirmPwd.Text Then
                ModAPmain.SetErrField(txtConfirmPwd, MC_MISMATCH_PASSWORD, MT_MISMATCH_PASSWORD)
                Exit Sub
            End If
            sPwd = txtPassword.Text
        End If
        If nmAction = ACTION_ADD Then
            ' The duplicate check runs only on add, against the upper-cased, trimmed ID built
            ' above.
            Dim rsUser As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT UserID FROM UserProfile WHERE UserID = ?", sUserID)
            Dim bExist As Boolean = Not rsUser.EOF
            clsDBHelper.CloseRecordset(rsUser)
            If bExist Then
                ModAPmain.SetErrField(txtUserID, MC_USER_ALREADY_EXIST, MT_USER_ALREADY_EXIST)
                Exit Sub
            End If
        End If

        ' On an edit with a blank password, sPwd stays Nothing, which tells UpdateRec to keep the
        ' stored one.
        frmUserProfile.UpdateRec(nmAction, sUserID, Trim(txtUserName.Text), cboGrading.Text, sPwd, CStr(cboAccess.SelectedIndex + 1))
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
