''' <summary>
''' Shows the user profiles from the UserProfile table in a grid and lets the operator search, add,
''' edit and delete them. On load an ADO data control is bound to the master database, and its
''' recordset is copied into a DataTable for the grid. Add, edit and delete each open a
''' frmInputUser, passing an action code and the selected row's values. The public UpdateRec applies
''' an add, edit or delete through the same recordset and then reloads the grid through Reflesh_DGV.
''' nmTotalCnt holds the row count shown in the total label, and the data control is closed when the
''' form closes.
''' </summary>
Friend Class frmUserProfile
    Dim nmAction As Short '1-add, 2-edit, 3-delete
    ''' <summary>
    ''' Set from the recordset's RecordCount on load and on each reload; because of CShort, a count
    ''' above 32767 raises an overflow.
    ''' </summary>
    Dim nmTotalCnt As Short 'Total counts of users

    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        Logger.GetInstance().WriteLog("cmdAdd_Click: Add user", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Dim frmUserInput As frmInputUser
        frmUserInput = New frmInputUser
        ' Adding needs no selected row, so every field is passed as an empty string.
        frmUserInput.Display(ACTION_ADD, "", "", "", "", "")

    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        ' Both checks are needed because the grid can hold rows while none is selected.
        If dgvProfile.Rows.Count <= 0 OrElse dgvProfile.SelectedRows.Count <= 0 Then
            MsgBox("No record selected. Please retry.", MsgBoxStyle.Exclamation, "No Record Selected")
            Exit Sub
        End If

        ' Both IDs are trimmed so that padding cannot hide a match with the ID held in
        ' sgCurUserID.
        If Trim(sgCurUserID) = Trim(dgvProfile.SelectedRows(0).Cells(0).Value) Then
            MsgBox("Delete current user is prohibited.", MsgBoxStyle.Exclamation, "Delete User")
            Exit Sub
        End If

        Logger.GetInstance().WriteLog("cmdDelete_Click: delete user", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        ' Columns 0, 1, 2, 4 and 5 of the selected row are passed and column 3 is skipped, so
        ' reordering grid columns would shift what the input form receives.
        Dim fup As frmInputUser = New frmInputUser
        '3-delete(userID, userName, grading, password, access)
        fup.Display(ACTION_DELETE, dgvProfile.SelectedRows(0).Cells(0).Value, dgvProfile.SelectedRows(0).Cells(1).Value, dgvProfile.SelectedRows(0).Cells(2).Value, dgvProfile.SelectedRows(0).Cells(4).Value, dgvProfile.SelectedRows(0).Cells(5).Value)

    End Sub

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        If dgvProfile.Rows.Count <= 0 OrElse dgvProfile.SelectedRows.Count <= 0 Then
            MsgBox("No record selected. Please retry.", MsgBoxStyle.Exclamation, "No Record Selected")
            Exit Sub
        End If

        Logger.GetInstance().WriteLog("cmdEdit_Click: edit user", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Dim fup As frmInputUser = New frmInputUser
        ' Uses the same column mapping as delete; only the action code differs.
        fup.Display(ACTION_EDIT, dgvProfile.SelectedRows(0).Cells(0).Value, dgvProfile.SelectedRows(0).Cells(1).Value, dgvProfile.SelectedRows(0).Cells(2).Value, dgvProfile.SelectedRows(0).Cells(4).Value, dgvProfile.SelectedRows(0).Cells(5).Value)

    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
        ' An empty grid reports "not found" before any search is tried.
        If dgvProfile.Rows.Count <= 0 Then
            MsgBox("Record specified not found in system.  Please try with another record.", MsgBoxStyle.Exclamation, "Record Not Found")
            Exit Sub
        End If
        ' Blank or all-space search text does nothing.
        If Trim(txtSearch.Text) <> "" Then
            FindInDGV(Trim(txtSearch.Text))
        End If

    End Sub

    Private Sub frmUserProfile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Logger.GetInstance().WriteLog("UserProfile form load event start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' The size is given in twips and converted to pixels for the current screen.
        Me.Height = CInt(Microsoft.VisualBasic.Compatibility.VB6.Support.TwipsToPixelsY(7150))
        Me.Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.Support.TwipsToPixelsX(10100))

        nmAction = ACTION_INQUIRE

        tblUserProfile.ConnectionString = clsDBHelper.GetConnectString("ACMASTER.MDB", "DB_PASSWORD_PLACEHOLDER")
        tblUserProfile.RecordSource = "select * from UserProfile"
        clsDBHelper.ADODCRefresh(tblUserProfile)
        ' An empty table is detected by EOF right after the refresh, and the count is then set to
        ' zero without reading RecordCount.
        If tblUserProfile.Recordset.EOF = True Then
            nmTotalCnt = 0
        Else
            nmTotalCnt = CShort(tblUserProfile.Recordset.RecordCount)
        End If

        ' The grid holds a DataTable copy rather than the live recordset, so every change made
        ' through the recordset needs a reload before it shows.
        dgvProfile.DataSource = clsDBHelper.RecordsetToDataTable(tblUserProfile.Recordset, "UserProfile")

        lblTotalCnt.Text = CStr(nmTotalCnt)

        Logger.GetInstance().WriteLog("UserProfile form load event begin end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    ''' <summary>
    ''' Requeries the table, rebinds the grid and updates the count. If an ID is given, it selects
    ''' and scrolls to the first row whose UserID equals it, ignoring case, so passing "abc" selects
    ''' a row stored as "ABC".
    ''' </summary>
    Private Sub Reflesh_DGV(Optional ByVal searchText As String = Nothing)
        dgvProfile.AutoGenerateColumns = False
        tblUserProfile.RecordSource = "select * from UserProfile"
        clsDBHelper.ADODCRefresh(tblUserProfile)
        If tblUserProfile.Recordset.EOF = True Then
            nmTotalCnt = 0
        Else
            nmTotalCnt = CShort(tblUserProfile.Recordset.RecordCount)
        End If

        dgvProfile.DataSource = clsDBHelper.RecordsetToDataTable(tblUserProfile.Recordset, "UserProfile")

        Dim columnName As String = "UserID"
        If Not String.IsNullOrEmpty(searchText) Then
            Dim i As Integer
            For i = 0 To dgvProfile.Rows.Count - 1
                ' Needs an exact match, unlike the prefix match in FindInDGV.
                If dgvProfile.Rows(i).Cells(columnName).Value.ToString.ToUpper.Equals(searchText.ToUpper) Then
                    dgvProfile.CurrentCell = dgvProfile.Rows(i).Cells(columnName)
                    dgvProfile.FirstDisplayedScrollingRowIndex = i
                    dgvProfile.Rows(i).Selected = True
                    Exit For
                End If
            Next
        End If


        lblTotalCnt.Text = CStr(nmTotalCnt)

    End Sub

    ''' <summary>
    ''' Selects the first row, in grid order, whose UserID or UserName (chosen by the option button)
    ''' starts with the text, ignoring case. For example, "ad" finds "Admin" before "adams" if
    ''' "Admin" comes first.
    ''' </summary>
    Private Sub FindInDGV(ByVal text As String)
        Dim i As Integer = 0
        Dim isfind As Boolean = False
        Dim columnName As String = "UserID"
        If optUserID.Checked = True Then
            columnName = "UserID"
        Else
            columnName = "UserName"
        End If

        For i = 0 To dgvProfile.Rows.Count - 1
            ' Exit For stops at the first hit, so later matches are never reached by this search.
            If dgvProfile.Rows(i).Cells(columnName).Value.ToString.ToUpper.StartsWith(text.ToUpper) Then
                dgvProfile.CurrentCell = dgvProfile.Rows(i).Cells(columnName)
                dgvProfile.FirstDisplayedScrollingRowIndex = i
                dgvProfile.Rows(i).Selected = True
                isfind = True
                Exit For
            End If
        Next

        If isfind = False Then
            MsgBox("Record specified not found in system.  Please try with another record.", MsgBoxStyle.Exclamation, "Record Not Found")
        End If
    End Sub

    '跟新记录
    Public Sub UpdateRec(ByVal nAction As Short, ByVal sUserID As String, _
                         ByVal sUserName As String, ByVal sRole As String, _
                         ByVal sPwd As Object, ByVal sAccess As String)
        ' Applies one add, edit or delete to UserProfile through the data control's recordset,
        ' then reloads the grid. Any exception is shown to the user and logged, and the method
        ' returns normally.
        Logger.GetInstance().WriteLog("UpdateRec start: user profile change action:" & nAction, LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim bPwdChanged As Boolean
        Dim sEnaPwd As String
        Try
            ' A Nothing password means "keep the existing one". Otherwise it is hashed together
            ' with the upper-cased user ID before being stored.
            If IsNothing(sPwd) Then
                bPwdChanged = False
            Else
                bPwdChanged = True
                sEnaPwd = fnt01_Hash(UCase(sUserID), sPwd)
            End If

            'refresh ADODC and add record
            clsDBHelper.ADODCRefresh(tblUserProfile)

            ' The new row gets a null LastLogin and the current time as CreationDate.
            If nAction = ACTION_ADD Then
                If tblUserProfile.Recordset.EOF = False Then
                    tblUserProfile.Recordset.MoveLast()
                End If

                tblUserProfile.Recordset.AddNew()
                tblUserProfile.Recordset.Fields("UserID").Value = sUserID
                tblUserProfile.Recordset.Fields("UserName").Value = sUserName
                tblUserProfile.Recordset.Fields("Grading").Value = sRole
                tblUserProfile.Recordset.Fields("Password").Value = sEnaPwd
                tblUserProfile.Recordset.Fields("Access").Value = sAccess
                tblUserProfile.Recordset.Fields("LastLogin").Value = System.DBNull.Value
                tblUserProfile.Recordset.Fields("CreationDate").Value = Now
                tblUserProfile.Recordset.Update()
                tblUserProfile.Recordset.MoveNext()
                ' The reload selects the new row by its ID.
                Call Reflesh_DGV(sUserID)
            ElseIf nAction = ACTION_EDIT Then
                ' The ID is passed through fnt_TailorSingleQuote before it is placed inside the
                ' quoted Find criteria, and the fields written next belong to whichever row Find
                ' lands on.
                tblUserProfile.Recordset.Find("UserID='" & fnt_TailorSingleQuote(sUserID) & "'")
                tblUserProfile.Recordset.Fields("UserName").Value = sUserName
                tblUserProfile.Recordset.Fields("Grading").Value = sRole
                ' The stored password is overwritten only when a new one was supplied.
                If bPwdChanged Then
                    tblUserProfile.Recordset.Fields("Password").Value = sEnaPwd
                End If
                tblUserProfile.Recordset.Fields("Access").Value = sAccess
                tblUserProfile.Recordset.Update()
                Call Reflesh_DGV(sUserID)
            ElseIf nAction = ACTION_DELETE Then
                tblUserProfile.Recordset.Find("UserID='" & fnt_TailorSingleQuote(sUserID) & "'")
                tblUserProfile.Recordset.Delete()
                ' Moves the cursor off the deleted row, stepping back to the last row if that
                ' leaves it past the end.
                tblUserProfile.Recordset.MoveNext()
                If tblUserProfile.Recordset.EOF = True Then
                    tblUserProfile.Recordset.MoveLast()
                End If

                ' Reflesh_DGV recomputes the count from the table right afterwards, so this
                ' decrement is replaced at once.
                nmTotalCnt = nmTotalCnt - 1

                Call Reflesh_DGV()
            End If

        Catch ex As Exception
            ' The user is told, and the grid shows what the table now holds.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Call Reflesh_DGV()
            Logger.GetInstance().WriteLog(ex.ToString, LogType.Error, "", "", "", EntryStatus.PROCESS, "")
        End Try

        Logger.GetInstance().WriteLog("UpdateRec end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

    End Sub


    Private Sub txtSearch_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.Enter
        ' Selects all existing text on focus so that typing replaces the previous search.
        txtSearch.SelectionStart = 0
        txtSearch.SelectionLength = Len(txtSearch.Text)
    End Sub

    Private Sub dgvProfile_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvProfile.CellMouseDoubleClick
        ' A double-click goes through the edit handler, including its "no record selected" check.
        cmdEdit_Click(Me.cmdEdit, New System.EventArgs())
    End Sub

    Private Sub frmUserProfile_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases the data control opened on load.
        clsDBHelper.CloseAdodc(tblUserProfile)
    End Sub
End Class
