Imports AUTOCASH

''' <summary>Start, registration, sign-in, passwords, roles, user profiles, settings and help.</summary>
Public Class SystemTests
    Inherits ScreenTest

    ''' <summary>
    ''' Every test starts with the shared bLogin flag set to True, since the program's global state
    ''' outlives each test.
    ''' </summary>
    Public Sub New()
        GobalVar.ugSystem.bLogin = True
    End Sub

    ''' <summary>
    ''' All passwords are typed in one dialog, each with the same user ID and followed by OK, so one
    ''' call can drive several failed attempts. ShowDialog blocks until the handler, run from the
    ''' driver's timer, ends the dialog.
    ''' </summary>
    Private Sub Login(ByVal userID As String, ParamArray passwords() As String)
        Driver.Handlers("frmLogin") = Sub(f)
                                           For Each pwd In passwords
                                               UiDriver.Find(Of TextBox)(f, "txtUserID").Text = userID
                                               UiDriver.Find(Of TextBox)(f, "txtPassword").Text = pwd
                                               UiDriver.Find(Of Button)(f, "cmdOK").PerformClick()
                                           Next
                                           ' Closing a form that is still open keeps ShowDialog
                                           ' from waiting forever when the last attempt is
                                           ' refused.
                                           If f.Visible Then f.Close()
                                       End Sub
        Dim login As New frmLogin()
        login.ShowDialog()
    End Sub

    ''' <summary>
    ''' The form is shown modelessly and OK is clicked directly, so no handler is needed. Any
    ''' message box it raises is still answered by the driver's timer, and the test's Dispose closes
    ''' the form.
    ''' </summary>
    Private Sub ChangePassword(ByVal current As String, ByVal newPwd As String, ByVal confirm As String)
        Dim f As New frmChgPwd()
        f.Show()
        f.txtOldPwd.Text = current
        f.txtNewPwd.Text = newPwd
        f.txtConfirmPwd.Text = confirm
        f.cmdOK.PerformClick()
    End Sub

    <Fact>
    Public Sub Login_SignsInTheUserAndAppliesTheRole()
        ' The stored password is fnt01_Hash of the user ID and password. LastLogin is given an
        ' earlier date so that no first sign-in message appears and the test can see the date move
        ' to today.
        TestDb.Exec("INSERT INTO UserProfile (UserID, UserName, Grading, Status, Password, Access, LastLogin) VALUES ('OPER', 'OPERATOR', 'O', '0', ?, '1', '2026-01-01 00:00:00')", ModAP1.fnt01_Hash("OPER", "OPER1"))
        ' The ID is typed in lower case while the expected current user is upper case, so the ID
        ' match ignores case.
        Login("oper", "OPER1")
        Assert.Equal("OPER", ModAPmain.sgCurUserID)
        Assert.Equal("O", ModAPmain.sgCurUserGrading)
        Assert.True(GobalVar.ugSystem.bLogin)
        Assert.Contains("(OPERATOR)", Forms.MDIfrmAPMain.Text)
        ' Only the date part is compared, so the time of sign-in cannot make the check fail.
        Assert.Equal(Today.ToString("yyyy-MM-dd"), TestDb.Scalar("SELECT substr(LastLogin, 1, 10) FROM UserProfile WHERE UserID = 'OPER'"))
        Assert.Empty(Driver.Messages)
    End Sub

    <Fact>
    Public Sub Login_RefusesUnknownUsersWrongPasswordsAndBlocksAfterThree()
        ' Messages holds every box the driver saw in this test, so this unknown-user message
        ' becomes Messages(0).
        Login("NOBODY", "X")
        Assert.Contains(MC_INVALID_USER, Driver.Messages.Last())
        ' Indexes count on from there. WRONG1 gives index 1, WRONG2 gives index 2 (not checked),
        ' WRONG3 gives the many-failures message at 3, and the correct password is then refused as
        ' blocked at 4.
        Login("ADMIN", "WRONG1", "WRONG2", "WRONG3", "ADMIN")
        Assert.Contains(MC_INVALID_USER, Driver.Messages(1))
        Assert.Contains(MC_MANY_INVALID_LOGON, Driver.Messages(3))
        Assert.Contains(MC_BLOCKED_USER, Driver.Messages(4))
        Assert.Equal(CStr(ACCESS_DENY), TestDb.Scalar("SELECT Access FROM UserProfile WHERE UserID = 'ADMIN'"))
        ' With no WHERE, every user is reset. Access '1' lifts the block, and Status '1' makes the
        ' next correct sign-in fail with the in-use message instead.
        TestDb.Exec("UPDATE UserProfile SET Status = '1', Access = '1'")
        Login("ADMIN", "ADMIN")
        Assert.Contains(MC_USERID_IN_USE, Driver.Messages.Last())
    End Sub

    <Fact>
    Public Sub FirstLogin_AsksForANewPasswordAndStoresItsHash()
        ' A NULL LastLogin leads to the first sign-in message and the change-password form. Its
        ' handler is registered first, so the driver can answer that form while the login dialog
        ' is still open.
        TestDb.Exec("UPDATE UserProfile SET LastLogin = NULL")
        Driver.Handlers("frmChgPwd") = Sub(f)
                                            UiDriver.Find(Of TextBox)(f, "txtOldPwd").Text = "ADMIN"
                                            UiDriver.Find(Of TextBox)(f, "txtNewPwd").Text = "SECRET9"
                                            UiDriver.Find(Of TextBox)(f, "txtConfirmPwd").Text = "SECRET9"
                                            UiDriver.Find(Of Button)(f, "cmdOK").PerformClick()
                                        End Sub
        Login("ADMIN", "ADMIN")
        Assert.Contains(MC_NEW_USERID, Driver.Messages(0))
        ' The stored hash must now be that of the new password.
        Assert.Equal(ModAP1.fnt01_Hash("ADMIN", "SECRET9"), TestDb.Scalar("SELECT Password FROM UserProfile WHERE UserID = 'ADMIN'"))
    End Sub

    <Fact>
    Public Sub PasswordHash_IsTheSameForTheSameInputAndDiffersByUser()
        ' The same inputs must give the same hash, while a change to either the user ID or the
        ' password must change it. The length must be between 1 and 64 characters.
        Assert.Equal(ModAP1.fnt01_Hash("ADMIN", "PW12"), ModAP1.fnt01_Hash("ADMIN", "PW12"))
        Assert.NotEqual(ModAP1.fnt01_Hash("ADMIN", "PW12"), ModAP1.fnt01_Hash("OTHER", "PW12"))
        Assert.NotEqual(ModAP1.fnt01_Hash("ADMIN", "PW12"), ModAP1.fnt01_Hash("ADMIN", "PW13"))
        Assert.InRange(ModAP1.fnt01_Hash("ADMIN", "PW12").Length, 1, 64)
    End Sub

    <Fact>
    Public Sub ChangePassword_RefusesEachBadInputThenStoresTheNewOne()
        ' The seeded ADMIN user, whose password is ADMIN, is made the current user before the form
        ' is used.
        ModAPmain.sgCurUserID = "ADMIN"
        ' Each of these five calls breaks one rule: a wrong current password, a space in the new
        ' one, a three-character one, a confirmation that does not match, and a new password equal
        ' to the current one.
        ChangePassword("WRONG", "NEWPW", "NEWPW")
        ChangePassword("ADMIN", "NEW PW", "NEW PW")
        ChangePassword("ADMIN", "ABC", "ABC")
        ChangePassword("ADMIN", "NEWPW", "NEWPX")
        ChangePassword("ADMIN", "ADMIN", "ADMIN")
        ' Each message is mapped to the first code it contains, so messages must come in exactly
        ' the order of the calls. Any extra message fails the comparison, and a message holding
        ' none of the codes makes First throw.
        Assert.Equal({MC_INVALID_PASSWORD, MC_SPACE_PASSWORD, MC_SHORT_PASSWORD, MC_MISMATCH_PASSWORD, MC_SAME_PASSWORD},
                     Driver.Messages.Select(Function(m) {MC_INVALID_PASSWORD, MC_SPACE_PASSWORD, MC_SHORT_PASSWORD, MC_MISMATCH_PASSWORD, MC_SAME_PASSWORD}.First(Function(c) m.Contains(c))).ToArray())
        ' After all five refusals the password is still ADMIN, so this valid change must succeed.
        ChangePassword("ADMIN", "NEWPW", "NEWPW")
        Assert.Equal(ModAP1.fnt01_Hash("ADMIN", "NEWPW"), TestDb.Scalar("SELECT Password FROM UserProfile WHERE UserID = 'ADMIN'"))
    End Sub

    <Fact>
    Public Sub InitForm_RolesOAndSLoseTheirMenus()
        Dim main = Forms.MDIfrmAPMain
        ' Available is checked because it keeps the value that was set even while the form is not
        ' on screen, whereas Visible then reads False.
        main.InitForm("OPERATOR", "O")
        Assert.False(main.mnuFile.Available)
        Assert.False(main.mnuDefaultSetting.Available)
        Assert.False(main.mnuUserProfile.Available)
        ' The menus are restored before the next role is tried, because the main form stays open
        ' across tests and Dispose never closes it.
        main.MenuEnable("FILE", True)
        main.mnuDefaultSetting.Visible = True
        main.EnableFunction()
        main.InitForm("SUPERVISOR", "S")
        Assert.False(main.mnuBatch.Available)
        Assert.False(main.mnuUserProfile.Available)
        Assert.True(main.mnuDefaultSetting.Available)
        main.MenuEnable("BATCH", True)
        main.EnableFunction()

        ' EnableDisable is called with S and then with O. After O, the New, Delete, User Profile
        ' and Default Setting items must all be disabled.
        ModAPmain.EnableDisable("S")
        ModAPmain.EnableDisable("O")
        Assert.False(main.mnuNew.Enabled Or main.mnuDelete.Enabled Or main.mnuUserProfile.Enabled Or main.mnuDefaultSetting.Enabled)
        ' Every one of these items, toolbar buttons included, is re-enabled so the shared main
        ' form does not carry this test's state into the next one.
        For Each item In New ToolStripItem() {main.mnuNew, main.mnuDelete, main.mnuUserProfile, main.mnuDefaultSetting}.Concat(main.ctlToolbar.Items.Cast(Of ToolStripItem)())
            item.Enabled = True
        Next
    End Sub

    <Fact>
    Public Sub Registration_RefusesKeysOfTheWrongLengthNotNumericOrFailingACheckDigit()
        ' Calling Fresh without registered replaces the registered database that the base
        ' constructor made.
        TestDb.Fresh()
        GobalVar.ugSystem.bRegistered = False
        Dim f As New frmRegistration()
        f.Show()
        f.txtCompanyName.Text = "ACME LTD"
        ' The keys are a five-character one, a ten-character one with letters, and a ten-digit
        ' numeric one. Each must be refused with the same message, and none may set the flag.
        For Each key In {"12345", "12345ABCDE", "1234567890"}
            f.txtRegKey.Text = key
            f.cmdOK.PerformClick()
        Next
        Assert.Equal(3, Driver.Messages.Where(Function(m) m.Contains("The input registration key is invalid.")).Count())
        ' The flag is read back as the text False.
        Assert.Equal("False", TestDb.Scalar("SELECT RegisteredFlag FROM SystemParameter"))
        Assert.False(GobalVar.ugSystem.bRegistered)
    End Sub

    <Fact>
    Public Sub UserProfile_AddEditDeleteAndRefusals()
        ' ADMIN is the current user here, which is why deleting ADMIN is refused further on.
        ModAPmain.sgCurUserID = "ADMIN"
        Dim profile = Forms.frmUserProfile
        profile.Show()
        ' input only registers the handler; the next button click opens frmInputUser. The handler
        ' writes the same value into both password boxes, so the confirmation always matches.
        Dim input = Sub(id As String, name As String, pwd As String)
                        Driver.Handlers("frmInputUser") = Sub(f)
                                                               UiDriver.Find(Of TextBox)(f, "txtUserID").Text = id
                                                               UiDriver.Find(Of TextBox)(f, "txtUserName").Text = name
                                                               UiDriver.Find(Of TextBox)(f, "txtPassword").Text = pwd
                                                               UiDriver.Find(Of TextBox)(f, "txtConfirmPwd").Text = pwd
                                                               UiDriver.Find(Of Button)(f, "cmdOK").PerformClick()
                                                               If f.Visible Then f.Close()
                                                           End Sub
                    End Sub
        input("CLERK", "CLERK ONE", "PASS1")
        profile.cmdAdd.PerformClick()
        Assert.Equal(ModAP1.fnt01_Hash("CLERK", "PASS1"), TestDb.Scalar("SELECT Password FROM UserProfile WHERE UserID = 'CLERK'"))
        ' The new user has no LastLogin yet, so the first sign-in message appears. With no
        ' frmChgPwd handler in this test, the driver simply closes that form.
        Login("clerk", "PASS1")
        Assert.Equal("CLERK", ModAPmain.sgCurUserID)
        Assert.Contains(MC_NEW_USERID, Driver.Messages.Last())
        ' Login replaced the current user, so ADMIN is set back before the profile screen is used
        ' again.
        ModAPmain.sgCurUserID = "ADMIN"
        input("ADMIN", "DUPLICATE", "PASS1")
        profile.cmdAdd.PerformClick()
        Assert.Contains(MC_USER_ALREADY_EXIST, Driver.Messages.Last())

        ' Clearing the selection first leaves exactly one selected row for Edit or Delete to read.
        profile.dgvProfile.ClearSelection()
        Dim row = profile.dgvProfile.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "CLERK")
        row.Selected = True
        ' An empty password on edit must keep the stored hash, as the check below shows.
        input("CLERK", "CLERK RENAMED", "")
        profile.cmdEdit.PerformClick()
        Assert.Equal("CLERK RENAMED", TestDb.Scalar("SELECT UserName FROM UserProfile WHERE UserID = 'CLERK'"))
        Assert.Equal(ModAP1.fnt01_Hash("CLERK", "PASS1"), TestDb.Scalar("SELECT Password FROM UserProfile WHERE UserID = 'CLERK'"))

        ' Editing a user that was removed meanwhile says that the change failed.
        input("GONE", "GONE USER", "PASS1")
        profile.cmdAdd.PerformClick()
        ' The row is removed in the database behind the screen, and the following edit must then
        ' add exactly one message, whatever its text.
        TestDb.Exec("DELETE FROM UserProfile WHERE UserID = 'GONE'")
        Dim before = Driver.Messages.Count
        input("GONE", "GONE RENAMED", "")
        profile.cmdEdit.PerformClick()
        Assert.Equal(before + 1, Driver.Messages.Count)

        profile.dgvProfile.ClearSelection()
        profile.dgvProfile.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "ADMIN").Selected = True
        profile.cmdDelete.PerformClick()
        ' ADMIN is the current user, so deleting it must be refused.
        Assert.Contains("Delete current user is prohibited.", Driver.Messages.Last())

        profile.dgvProfile.ClearSelection()
        profile.dgvProfile.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "CLERK").Selected = True
        ' The queued Yes answers the confirmation box. frmInputUser's handler now only clicks OK,
        ' with its boxes left as loaded.
        Driver.Answers.Enqueue("Yes")
        Driver.Handlers("frmInputUser") = Sub(f) UiDriver.Find(Of Button)(f, "cmdOK").PerformClick()
        profile.cmdDelete.PerformClick()
        Assert.Null(TestDb.Scalar("SELECT UserID FROM UserProfile WHERE UserID = 'CLERK'"))
    End Sub

    <Fact>
    Public Sub DefaultSettings_AreSavedAndShownAgain()
        ' A second instance reads the value back, so the text it shows comes from the stored
        ' settings and not from the first form.
        Dim f As New frmDefaultSettings()
        f.Show()
        f.txtDefRef.Text = "NEW DEFAULT"
        f.cmdOK.PerformClick()
        Assert.Equal("NEW DEFAULT", TestDb.Scalar("SELECT DefRef FROM SystemParameter"))
        Dim again As New frmDefaultSettings()
        again.Show()
        Assert.Equal("NEW DEFAULT", again.txtDefRef.Text)
        ' A direct debit needs its reference.
        again.cboDefPayCode.SelectedIndex = 0
        again.txtDefRef.Text = ""
        again.cmdOK.PerformClick()
        ' Single demands that this be the only message in the whole test.
        Assert.Contains("Field must not be blank.", Driver.Messages.Single())
        ' The refused save must leave the stored reference unchanged.
        Assert.Equal("NEW DEFAULT", TestDb.Scalar("SELECT DefRef FROM SystemParameter"))
    End Sub

    <Fact>
    Public Sub Help_AboutNamesTheCompanyAndContentsIsTheShippedFile()
        ' The company name is set before the form is created, so the form picks it up when it is
        ' shown.
        GobalVar.ugSystem.sCompanyName = "TEST CO"
        Dim about As New frmAbout()
        about.Show()
        Assert.Equal("TEST CO", about.lblCompanyValue.Text)
        Assert.False(String.IsNullOrEmpty(about.lblVersionValue.Text))
        ' HHSetHelpFile(1) must return a path to a file that exists. The path is passed as the
        ' failure message.
        Dim helpFile = Forms.MDIfrmAPMain.hHelp.HHSetHelpFile(1)
        Assert.True(File.Exists(helpFile), helpFile)
    End Sub
End Class
