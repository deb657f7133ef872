' Lists batch headers from the APHEADER and BatchHeader tables in a grid and acts on the chosen
' batch according to the task passed to Display. Display stores the task and shows the form
' modally; the Load handler builds that task's query, refreshes the tblAPHeader data control and
' binds the grid to a DataTable made from its recordset. The OK button, a double-click and the
' Enter key all run cmdOK_Click, which deletes the batch, opens a maintenance form, or imports
' into one. The batch key and transaction type pass between forms through the shared sgCurFileName
' and sgCurTxType values.
Option Strict Off
Option Explicit On

Imports ADODB
Friend Class frmSelectBatch
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Task code, set only by Display before ShowDialog and read by both the Load and OK handlers.
    ''' </summary>
    Dim nmTask As Short
    ''' <summary>
    ''' Query text rebuilt on every load, including the reload that follows a delete.
    ''' </summary>
    Dim smSQL As String

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

    Private Sub frmSelectBatch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Logger.GetInstance.WriteLog("SelectBatch load event start, Task type:" & nmTask, LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' Set on every load because cmdOK_Click calls this handler again after a delete.
        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("ACMASTER.MDB", "DHBG0000")
        ' nmTask is TASK_EDIT, TASK_DELETE, TASK_INQUIRE or TASK_IMPORT_BATCH, and must be set
        ' before the form loads.
        Select Case nmTask
            Case TASK_DELETE
                Me.Text = "Delete Batch"
                ' Both tables are mapped onto the same three aliases so they fill the same grid
                ' columns. BatchHeader rows get the fixed name2 text 'Manager Cheque Issuance',
                ' which cmdOK_Click tests to tell the two kinds of batch apart. UNION without ALL
                ' also drops duplicate rows.
                smSQL = "select FpFileName as name1, FpTxTypeDesc as name2, FpRef as name3 " & _
                    "from APHEADER Union select batch_id as name1, 'Manager Cheque Issuance' as name2, batch_name as name3 " & _
                        "from BatchHeader"
            Case TASK_EDIT
                Me.Text = "Edit Batch"
                smSQL = "select FpFileName as name1, FpTxTypeDesc as name2, FpRef as name3 " & _
                    "from APHEADER Union select batch_id as name1, 'Manager Cheque Issuance' as name2, batch_name as name3 " & _
                        "from BatchHeader"
            Case TASK_INQUIRE
                Me.Text = "Enquire Batch"
                smSQL = "select FpFileName as name1, FpTxTypeDesc as name2, FpRef as name3 " & _
                    "from APHEADER Union select batch_id as name1, 'Manager Cheque Issuance' as name2, batch_name as name3 " & _
                        "from BatchHeader"
            Case TASK_IMPORT_BATCH
                Me.Text = "Import Batch"
                ' Type "81" reads BatchHeader and any other type reads APHEADER, matching the
                ' routing in cmdOK_Click. The current batch (sgCurFileName) is excluded, so it is
                ' never offered as its own source.
                If sgCurTxType <> "81" Then
                    smSQL = "select FpFileName as name1, FpTxTypeDesc as name2, FpRef as name3 " & _
                        "from APHEADER where FPFILENAME <> '" & fnt_TailorSingleQuote(sgCurFileName) & "'"
                Else
                    smSQL = "select batch_id as name1, 'Manager Cheque Issuance' as name2, batch_name as name3 " & _
                        "from BatchHeader where batch_id <> '" & fnt_TailorSingleQuote(sgCurFileName) & "'"
                End If
        End Select

        ' Column position 1 is name1, and the clause sorts the whole union, not just its last
        ' SELECT.
        smSQL = smSQL & " order by 1 "

        tblAPHeader.RecordSource = smSQL
        clsDBHelper.ADODCRefresh(tblAPHeader)

        ' With no rows, OK is disabled, but the grid is still bound below to the empty result.
        If tblAPHeader.Recordset.RecordCount = 0 Then
            cmdOK.Enabled = False
            MDIfrmAPMain.Message("No Record Found")
        End If
        dgvBatch.DataSource = clsDBHelper.RecordsetToDataTable(tblAPHeader.Recordset, "FpFileName")
        Me.ActiveControl = cmdOK
        Logger.GetInstance.WriteLog("SelectBatch load event end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Logger.GetInstance.WriteLog("SelectBatch OK button event start, task type:" & nmTask, LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' If the grid is empty or no row is selected, control falls through to the "No record
        ' selected" message at the end.
        If dgvBatch.Rows.Count > 0 Then
            If dgvBatch.SelectedRows.Count > 0 Then
                Select Case nmTask
                    Case TASK_DELETE
                        ' Cell 0 is name1 (FpFileName or batch_id). It is stored in sgCurFileName
                        ' because both delete routines build their WHERE clauses from that value.
                        sgCurFileName = dgvBatch.SelectedRows(0).Cells(0).Value

                        If sgCurFileName = "" Then
                            MsgBox("Record specified not found in system.  Please try with another record.", MsgBoxStyle.Exclamation, "Record Not Found")
                            Exit Sub
                        End If

                        If MsgBox("Delete """ & dgvBatch.SelectedRows(0).Cells(0).Value & """ Batch. Are you sure?", _
                            MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Confirm Delete") = MsgBoxResult.Yes Then

                            ' Cell 1 holds the name2 text from the Load query, so only BatchHeader
                            ' rows take the MCQ branch.
                            If dgvBatch.SelectedRows(0).Cells(1).Value = "Manager Cheque Issuance" Then
                                Delete_MCQ_Records()
                            Else
                                Delete_Payment_Records()
                            End If
                        End If
                        ' Reloads the list whether or not the user confirmed, so after a delete
                        ' the grid drops the removed batch.
                        frmSelectBatch_Load(New Object, New System.EventArgs)

                    Case TASK_EDIT, TASK_INQUIRE
                        sgCurFileName = dgvBatch.SelectedRows(0).Cells(0).Value

                        If sgCurFileName = "" Then
                            MsgBox("Record specified not found in system.  Please try with another record.", MsgBoxStyle.Exclamation, "Record Not Found")
                            Exit Sub
                        End If

                        ' The dialog is closed before the maintenance form opens, and that form
                        ' receives the same task code. The MCQ branch is chosen by the same name2
                        ' text as in the delete case.
                        If dgvBatch.SelectedRows(0).Cells(1).Value = "Manager Cheque Issuance" Then
                            Me.Close()
                            frmMaintMCQ.Display(nmTask)
                        Else
                            Me.Close()
                            frmMaintenance.Display(nmTask)
                        End If

                    Case TASK_IMPORT_BATCH
                        ' Compares the chosen batch's type description with the description of the
                        ' current type, for example a row whose name2 differs from
                        ' txnCode_to_Desc("81"). Because of DefaultButton2, pressing Enter on the
                        ' prompt answers No and cancels the import.
                        If dgvBatch.SelectedRows(0).Cells(1).Value <> txnCode_to_Desc(sgCurTxType) Then
                            If MsgBox("Transaction type mismatch. Proceed or not?", vbDefaultButton2 + vbYesNo, "Import Data") = vbNo Then
                                Exit Sub
                            End If
                        End If

                        ' The cell 0 key is passed straight to the target form, which is chosen by
                        ' the same "81" test that built the list.
                        If sgCurTxType <> "81" Then
                            frmMaintenance.ImportBatch(dgvBatch.SelectedRows(0).Cells(0).Value)
                        Else
                            frmMaintMCQ.ImportBatch(dgvBatch.SelectedRows(0).Cells(0).Value)
                        End If

                        Me.Close()
                End Select
                ' Exit Sub keeps a successful path from reaching the "No record selected" message
                ' below.
                Logger.GetInstance.WriteLog("SelectBatch OK button event end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
                Exit Sub
            End If
        End If

        MsgBox("No record selected. Please retry.", MsgBoxStyle.Exclamation, "No Record Selected")

    End Sub

    ''' <summary>
    ''' Deletes one payment batch: first its APHEADER row through the data control's recordset, then
    ''' its APDETAIL rows with a direct SQL statement. If the header is not found, the routine exits
    ''' before the detail rows are touched.
    ''' </summary>
    Sub Delete_Payment_Records()
        Logger.GetInstance.WriteLog("Delete_Payment_Records() start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "DHBG0000")
        tblAPHeader.RecordSource = "select * from APHEADER where FPFILENAME = '" & fnt_TailorSingleQuote(sgCurFileName) & "'"
        clsDBHelper.ADODCRefresh(tblAPHeader)

        With tblAPHeader.Recordset
            If .EOF Then
                MsgBox(sgCurFileName & " not found!", MsgBoxStyle.Exclamation, "Record Not Found")
                Exit Sub
            Else
                ' Deletes only the current row, which is the first row matching the file name.
                .Delete(AffectEnum.adAffectCurrent)
            End If
        End With
        ' Rebinds the control to the whole table after the delete; the Load call in cmdOK_Click
        ' then replaces this source with the list query.
        tblAPHeader.RecordSource = "APHeader"
        clsDBHelper.ADODCRefresh(tblAPHeader)

        Dim strExecuteMsg As String = ""
        ' DAOExecute returns an empty string on success, so any other text is reported as a delete
        ' error.
        strExecuteMsg = clsDBHelper.DAOExecute("delete from APDETAIL where SPFILENAME = '" & fnt_TailorSingleQuote(sgCurFileName) & "'")

        If strExecuteMsg <> "" Then
            MessageBox.Show("Delete error, please contact with system administrator", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Logger.GetInstance.WriteLog("Delete_Payment_Records() end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    ''' <summary>
    ''' Deletes one Manager Cheque batch in the same way as Delete_Payment_Records: the BatchHeader
    ''' row goes through tblAPHeaderMCQ, then the rows in the two detail tables go by direct SQL.
    ''' </summary>
    Sub Delete_MCQ_Records()

        Logger.GetInstance.WriteLog("Delete_MCQ_Records() start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Dim strExecuteMsg As String = ""

        tblAPHeaderMCQ.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "DHBG0000")
        tblAPHeaderMCQ.RecordSource = "select * from batchHeader where batch_id = '" & fnt_TailorSingleQuote(sgCurFileName) & "'"
        clsDBHelper.ADODCRefresh(tblAPHeaderMCQ)


        With tblAPHeaderMCQ.Recordset
            If .EOF Then
                MsgBox(sgCurFileName & " not found!", MsgBoxStyle.Exclamation, "Record Not Found")
                Exit Sub
            Else
                .Delete(AffectEnum.adAffectCurrent)

            End If
        End With

        tblAPHeaderMCQ.RecordSource = "batchHeader"
        clsDBHelper.ADODCRefresh(tblAPHeaderMCQ)

        strExecuteMsg = clsDBHelper.DAOExecute("delete from MCQ_txnDTPR where batch_id = '" & fnt_TailorSingleQuote(sgCurFileName) & "'")

        If strExecuteMsg <> "" Then
            MessageBox.Show("Delete error, please contact with system administrator", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' This runs even if the previous delete reported an error, and each failure shows its own
        ' message.
        strExecuteMsg = clsDBHelper.DAOExecute(" Delete from MCQ_txnDTRD where batch_id = '" & fnt_TailorSingleQuote(sgCurFileName) & "'")

        If strExecuteMsg <> "" Then
            MessageBox.Show("Delete error, please contact with system administrator", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Logger.GetInstance.WriteLog("Delete_MCQ_Records() end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

    End Sub

    ''' <summary>
    ''' The task must be stored before ShowDialog, because the Load handler reads nmTask while the
    ''' form is opening.
    ''' </summary>
    Public Sub Display(ByVal nTask As Short)
        nmTask = nTask
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' A double-click on a cell behaves exactly like pressing OK on the selected row.
    ''' </summary>
    Private Sub dgvBatch_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBatch.CellMouseDoubleClick
        cmdOK_Click(cmdOK, New System.EventArgs)
    End Sub

    Private Sub dgvBatch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvBatch.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOK_Click(cmdOK, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Closes each data control the form holds when the dialog closes, including when it is closed
    ''' from cmdOK_Click.
    ''' </summary>
    Private Sub frmSelectBatch_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        clsDBHelper.CloseAdodc(tblAPDetail)
        clsDBHelper.CloseAdodc(tblAPDetailMCQ)
        clsDBHelper.CloseAdodc(tblAPHeader)
        clsDBHelper.CloseAdodc(tblAPHeaderMCQ)
        clsDBHelper.CloseAdodc(tblRemDetailMCQ)
    End Sub
End Class
