' Copies an existing batch, its header and its detail rows, to a new batch ID and name entered by
' the user. On load, one query unions APHEADER and BatchHeader rows, whose IDs fill the combo box
' while their other display columns are cached in asmBatch. Choosing an entry runs DoDisplayBatch,
' which shows the cached values and sets txtOCustName1; cmdOK_Click later reads that box to decide
' which set of tables to copy. cmdOK_Click reads source rows through the ADODC controls and writes
' the copies through a separate DAO connection. The ADODC controls are released after a successful
' copy and again when the form closes.
Option Strict Off
Option Explicit On

Imports ADODB
Friend Class frmDuplicate
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Cache of the loaded batch list, filled from row 1 so that combo index i matches row i + 1.
	''' Column 1 holds the batch name, 2 the account name, 3 the account number, 4 the type or first
	''' customer name, and 5 the second customer name. Row 0 and column 0 stay empty.
	''' </summary>
	Dim asmBatch(,) As Object
	
	
	Private Sub cboBatchID_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBatchID.SelectedIndexChanged
        ' Combo indexes start at 0 but asmBatch rows start at 1. For example, picking the third
        ' entry (index 2) displays row 3.
        Call DoDisplayBatch(cboBatchID.SelectedIndex + 1)
	End Sub
	
	Private Sub cboBatchID_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboBatchID.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Every key is discarded, so a batch can only be chosen from the list and the combo text
        ' always matches a loaded ID.
        KeyAscii = 0
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim DBRev As DAO.Database = Nothing
        Try
            ' Tests the union recordset opened on load. With no batches at all there is nothing to
            ' copy from.
            If tblAPHeader.Recordset.RecordCount = 0 Then
                MsgBox("No record in the system.", MsgBoxStyle.Exclamation, "No Record")
                Me.Close()
            Else
                If Trim(txtNewBatchID.Text) = "" Then
                    Call ModAPmain.SetErrField(txtNewBatchID, "Please give it a Batch ID", "Missing information")
                ElseIf Trim(txtNewBatchName.Text) = "" Then 
                    Call ModAPmain.SetErrField(txtNewBatchName, "Please give it a Batch Name", "Missing information")
                Else
                    With tblAPHeader.Recordset
                        .MoveFirst()
                        ' The new ID is searched in name1, which covers both APHEADER file names
                        ' and BatchHeader batch IDs. This keeps an ID from being reused across the
                        ' two tables.
                        .Find("name1 = '" & GobalFn1.fnt_TailorSingleQuote(txtNewBatchID.Text) & "'", , ADODB.SearchDirectionEnum.adSearchForward)
                        ' A Find that matches nothing leaves the cursor at BOF or EOF. So the
                        ' empty branch means the new ID is free, and any match stops the copy.
                        If tblAPHeader.Recordset.BOF Or tblAPHeader.Recordset.EOF Then
                        Else
                            Call ModAPmain.SetErrField(txtNewBatchID, "Batch with the same ID already exists.  Please retry with another ID.", "Invalid Batch ID")
                            Exit Sub
                        End If

                        ' Rewinds first because Find searches forward from the current row, and
                        ' the previous search may have moved the cursor.
                        .MoveFirst()
                        .Find("name1 = '" & cboBatchID.Text & "'", , ADODB.SearchDirectionEnum.adSearchForward)
                        '        ' If rec found, then what do t o with it
                        If tblAPHeader.Recordset.EOF Or tblAPHeader.Recordset.BOF Then
                            MsgBox("Record specified not found in system.  Please try with another record.", MsgBoxStyle.Exclamation, "Record Not Found")
                        Else
                            Dim objDBE As DAO.DBEngine = New DAO.DBEngine
                            ' Writes go through this DAO connection to acmaster.mdb in the
                            ' application folder. The ADODC controls below are only used to read
                            ' the source rows.
                            DBRev = objDBE.OpenDatabase(My.Application.Info.DirectoryPath & "\acmaster.mdb", False, False, "MS Access;PWD=YOUR_DB_PASSWORD")
                            ' txtOCustName1 was filled by DoDisplayBatch. "Non-MCQ" marks a row
                            ' that came from APHEADER, so its copy goes to APHEADER and APDETAIL;
                            ' any other value means BatchHeader and its MCQ_ tables.
                            If txtOCustName1.Text = "Non-MCQ" Then
                                tblAPHeader2.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "YOUR_DB_PASSWORD")
                                ' Opens the source header. The INSERT below reads its current,
                                ' first row.
                                tblAPHeader2.RecordSource = "select * from APHeader where fpFileName = '" & GobalFn1.fnt_TailorSingleQuote(cboBatchID.Text) & "'"
                                tblAPHeader2.Refresh()
                                With tblAPHeader2.Recordset
                                    ' Copies the header with fpFileName set to the new ID and
                                    ' fpRef set to the new name. Every other column is copied from
                                    ' the source, with null fields written as empty strings.
                                    DBRev.Execute("INSERT INTO APHEADER (fpFileName, fpCode, fpTmpACNO, fpBankCode, fpBranchCode, fpAcNo, fpPayCode, fpRef, fpPostDate, fpTxCount, fpTxAmt, fpCompName ,fpTxTypeDesc ,fpDelAmtCnt) " & _
                                    "Values ('" & GobalFn1.fnt_TailorSingleQuote(txtNewBatchID.Text) & "', '" & FieldText(.Fields("fpCode").Value) & "', '" & FieldText(.Fields("fpTmpACNO").Value) & "', '" & _
                                     FieldText(.Fields("fpBankCode").Value) & "', '" & FieldText(.Fields("fpBranchCode").Value) & "', '" & FieldText(.Fields("fpAcNo").Value) & "', '" & FieldText(.Fields("fpPayCode").Value) & "', '" & _
                                     GobalFn1.fnt_TailorSingleQuote(txtNewBatchName.Text) & "', '" & _
                                     FieldText(.Fields("fpPostDate").Value) & "', '" & FieldText(.Fields("fpTxCount").Value) & "', '" & FieldText(.Fields("fpTxAmt").Value) & "', '" & _
                                     FieldText(.Fields("fpCompName").Value) & "', '" & _
                                     FieldText(.Fields("fpTxTypeDesc").Value) & "', '" & FieldText(.Fields("fpDelAmtCnt").Value) & "') ")
                                                                    
                                    ' APDETAIL rows are copied through a staging table: clear it,
                                    ' copy the source rows in, rename them to the new ID, then
                                    ' append them back. This avoids listing the detail columns.
                                    ' The final step needs TEMPDETAIL to have the same columns as
                                    ' APDETAIL.
                                    DBRev.Execute("DELETE FROM TEMPDETAIL")
                                    DBRev.Execute("INSERT INTO TEMPDETAIL SELECT * FROM APDETAIL WHERE APDETAIL.spFileName = '" & GobalFn1.fnt_TailorSingleQuote(cboBatchID.Text) & "'")
                                    ' There is no WHERE clause because the DELETE above leaves
                                    ' only this batch's rows in TEMPDETAIL.
                                    DBRev.Execute("UPDATE TEMPDETAIL SET spFileName = '" & GobalFn1.fnt_TailorSingleQuote(txtNewBatchID.Text) & "'")
                                    DBRev.Execute("INSERT INTO APDETAIL SELECT * FROM TEMPDETAIL")

                                End With

                            Else
                                tblBatchHeader.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "YOUR_DB_PASSWORD")
                                ' Loads the source BatchHeader row. Its first row supplies every
                                ' copied column except batch_id and batch_name.
                                tblBatchHeader.RecordSource = "select * from BatchHeader where batch_id = '" & GobalFn1.fnt_TailorSingleQuote(cboBatchID.Text) & "'"
                                tblBatchHeader.Refresh()
                                With tblBatchHeader.Recordset

                                    DBRev.Execute("INSERT INTO BatchHeader (batch_id, batch_name, cust_name1, cust_name2, bank_id, branch_code, ccy_code, acct_no, acct_name, txn_type, last_update_by, last_update_date ,post_date ,txn_cnt, txn_amt, txn_del_amt_cnt, genfile_cnt, field1, field2) " & _
                                     "Values ('" & GobalFn1.fnt_TailorSingleQuote(txtNewBatchID.Text) & "', '" & GobalFn1.fnt_TailorSingleQuote(txtNewBatchName.Text) & "', " & _
                                     "'" & FieldText(.Fields("CUST_NAME1").Value) & "', '" & FieldText(.Fields("CUST_NAME2").Value) & "', '" & FieldText(.Fields("BANK_ID").Value) & "', '" & _
                                     FieldText(.Fields("branch_code").Value) & "', '" & FieldText(.Fields("CCY_CODE").Value) & "', '" & FieldText(.Fields("ACCT_NO").Value) & "', '" & _
                                     FieldText(.Fields("acct_name").Value) & "', '" & _
                                     FieldText(.Fields("txn_type").Value) & "', '" & FieldText(.Fields("last_update_by").Value) & "', '" & FieldText(.Fields("last_update_date").Value) & "', '" & _
                                     FieldText(.Fields("post_date").Value) & "', '" & FieldText(.Fields("txn_cnt").Value) & "', '" & FieldText(.Fields("txn_amt").Value) & "', '" & _
                                     FieldText(.Fields("txn_del_amt_cnt").Value) & "', '" & FieldText(.Fields("genfile_cnt").Value) & "', '" & FieldText(.Fields("field1").Value) & "', '" & _
                                     FieldText(.Fields("field2").Value) & "') ")
                                End With

                                tblDetailMCQ.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "YOUR_DB_PASSWORD")
                                ' Loads every payment row of the source batch. Each row is copied
                                ' with only batch_id changed, so pay_seq_no values carry over
                                ' unchanged.
                                tblDetailMCQ.RecordSource = "select * from MCQ_txnDTPR where batch_id = '" & GobalFn1.fnt_TailorSingleQuote(cboBatchID.Text) & "'"
                                tblDetailMCQ.Refresh()
                                ' When the batch has no payment rows this copy is skipped and the
                                ' header stands alone.
                                If tblDetailMCQ.Recordset.RecordCount <> 0 Then
                                    Do While Not tblDetailMCQ.Recordset.EOF
                                        With tblDetailMCQ.Recordset
                                            DBRev.Execute("INSERT INTO MCQ_txnDTPR (batch_id, pay_seq_no, value_date, txn_ccy, txn_amt, cust_ref, bene_name1, bene_name2, bene_addr1, bene_addr2, bene_addr3, bene_addr4 ,bene_addr_flag ,email, fax_no, sub_fmt_id, disb_mth, pick_up_loc, rd_cnt, field1, field2) " & _
                                             "Values ('" & GobalFn1.fnt_TailorSingleQuote(txtNewBatchID.Text) & "', '" & FieldText(.Fields("pay_seq_no").Value) & "', '" & FieldText(.Fields("VALUE_DATE").Value) & "', '" & FieldText(.Fields("TXN_CCY").Value) & "', '" & _
                                             FieldText(.Fields("txn_amt").Value) & "', '" & FieldText(.Fields("CUST_REF").Value) & "', '" & FieldText(.Fields("BENE_NAME1").Value) & "', '" & FieldText(.Fields("BENE_NAME2").Value) & "', '" & _
                                             FieldText(.Fields("BENE_ADDR1").Value) & "', '" & FieldText(.Fields("BENE_ADDR2").Value) & "', '" & FieldText(.Fields("BENE_ADDR3").Value) & "', '" & FieldText(.Fields("BENE_ADDR4").Value) & "', '" & FieldText(.Fields("BENE_ADDR_FLAG").Value) & "', '" & FieldText(.Fields("EMAIL").Value) & "', '" & FieldText(.Fields("FAX_NO").Value) & "','" & FieldText(.Fields("sub_fmt_id").Value) & "','" & FieldText(.Fields("DISB_MTH").Value) & "', '" & _
                                             FieldText(.Fields("PICK_UP_LOC").Value) & "', '" & FieldText(.Fields("RD_CNT").Value) & "', '" & FieldText(.Fields("field1").Value) & "', '" & FieldText(.Fields("field2").Value) & "') ")
                                        End With

                                        ' Without this the loop would keep re-inserting the same
                                        ' row forever.
                                        tblDetailMCQ.Recordset.MoveNext()
                                    Loop
                                End If

                                tblRemDetailMCQ.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "YOUR_DB_PASSWORD")
                                ' Copies the MCQ_txnDTRD rows the same way, keeping pay_seq_no and
                                ' rec_seq_no. They therefore keep pointing at the copied payment
                                ' rows.
                                tblRemDetailMCQ.RecordSource = "select * from MCQ_txnDTRD where batch_id = '" & GobalFn1.fnt_TailorSingleQuote(cboBatchID.Text) & "'"
                                tblRemDetailMCQ.Refresh()
                                If tblRemDetailMCQ.Recordset.RecordCount <> 0 Then
                                    Do While Not tblRemDetailMCQ.Recordset.EOF
                                        With tblRemDetailMCQ.Recordset
                                            DBRev.Execute("INSERT INTO MCQ_txnDTRD (batch_id, pay_seq_no, rec_seq_no, line_type_ind, format_type, details ) " & _
                                             "Values ('" & GobalFn1.fnt_TailorSingleQuote(txtNewBatchID.Text) & "', '" & FieldText(.Fields("pay_seq_no").Value) & "', '" & FieldText(.Fields("REC_SEQ_NO").Value) & "', '" & FieldText(.Fields("line_type_ind").Value) & "', '" & _
                                             FieldText(.Fields("format_type").Value) & "', '" & FieldText(.Fields("details").Value) & "') ")
                                        End With

                                        tblRemDetailMCQ.Recordset.MoveNext()
                                    Loop
                                    
                                End If

                            End If
                            ' Closes the DAO connection before the success message.
                            If Not DBRev Is Nothing Then
                                DBRev.Close()
                                DBRev = Nothing
                            End If
                            objDBE = Nothing
                            ' Releases the reading controls on success. The FormClosed handler
                            ' calls the same routine again when Me.Close runs.
                            ReleaseAdodcObject()
                            MsgBox("Batch successfully duplicated.", MsgBoxStyle.Information, "Duplicate Batch")
                            Me.Close()

                        End If
                    End With
                End If

            End If
        Catch ex As Exception
            ' Any error, such as a failed INSERT, ends the copy here. The message is shown to the
            ' user and the stack trace is logged.
            If Not DBRev Is Nothing Then DBRev.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Logger.GetInstance().WriteLog("Exception message:" + ex.Message + ",StackTrace:" + ex.StackTrace, LogType.Error, "", "", "", EntryStatus.PROCESS, "")
        End Try
    End Sub
	
	Private Sub frmDuplicate_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Makes sure the ADODC connections are released however the form is closed, including
        ' through Cancel.
        Call ReleaseAdodcObject()
    End Sub
	
    Private Sub frmDuplicate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		txtNewBatchID.Text = ""
		txtNewBatchName.Text = ""
		lblAcctName.Text = ""
		lblAcctNumber.Text = ""
		lblBatchName.Text = ""
		
        Dim strSQLStmt As String
        ' Both tables are mapped to the same six aliases so that one list can hold both. APHEADER
        ' rows get the literal 'Non-MCQ' in name5, which later marks their type. "order by 1"
        ' sorts the list by ID.
        strSQLStmt = "select FpFileName as name1, FpRef as name2, FpTmpACNO as name3, FpCompName as name4, 'Non-MCQ' as name5, '' as name6 from APHEADER " & _
                        "Union " & _
                        "select batch_id as name1, batch_name as name2, (bank_id + '-'  + branch_code + '-' + " & _
                        "acct_no) as name3, acct_name as name4, cust_name1 as name5, cust_name2 as name6 from BatchHeader " & _
                        "order by 1"
        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "YOUR_DB_PASSWORD")
        tblAPHeader.RecordSource = strSQLStmt
        tblAPHeader.Refresh()
        With tblAPHeader.Recordset
            ' find record count and resize array to suit
            If .RecordCount <> 0 Then
                ' Moves to the last row before RecordCount is read and sizes the array. MoveFirst
                ' then rewinds for the fill loop.
                .MoveLast()

                ' Bounds are inclusive, so this gives rows 0 to RecordCount and columns 0 to 5.
                ' For example, 3 batches yield a 4 by 6 array with rows 1 to 3 used.
                ReDim asmBatch(.RecordCount, 5)

                Dim ixIndex As Integer = 1
                .MoveFirst()
                Do While Not .EOF
                    cboBatchID.Items.Add(.Fields("name1").Value)
                    asmBatch(ixIndex, 1) = .Fields("name2").Value
                    ' The columns are stored out of alias order: name4 (account name) goes to
                    ' column 2 and name3 (account number) to column 3. DoDisplayBatch reads them
                    ' in that order.
                    asmBatch(ixIndex, 2) = .Fields("name4").Value
                    asmBatch(ixIndex, 3) = .Fields("name3").Value
                    asmBatch(ixIndex, 4) = .Fields("name5").Value
                    asmBatch(ixIndex, 5) = .Fields("name6").Value
                    ixIndex = ixIndex + 1
                    .MoveNext()
                Loop
                ' Setting the index raises SelectedIndexChanged, which already displays row 1. The
                ' explicit call that follows repeats that display.
                cboBatchID.SelectedIndex = 0
                Call DoDisplayBatch(cboBatchID.SelectedIndex + 1)
            End If
        End With
    End Sub
	
	''' <summary>
	''' aryIndex must be between 1 and the number of loaded batches. Concatenating with "" turns a
	''' null cell into blank text.
	''' </summary>
	Private Sub DoDisplayBatch(ByRef aryIndex As Short)
		
		lblBatchName.Text = asmBatch(aryIndex, 1) & ""
		lblAcctName.Text = asmBatch(aryIndex, 2) & ""
		lblAcctNumber.Text = asmBatch(aryIndex, 3) & ""
		txtOCustName1.Text = asmBatch(aryIndex, 4) & ""
		txtOCustName2.Text = asmBatch(aryIndex, 5) & ""

        ' Offers the source name as the default for the copy. The user can edit it before pressing
        ' OK.
        txtNewBatchName.Text = lblBatchName.Text

        ' Customer name boxes and Label3 only apply to BatchHeader batches. For APHEADER batches
        ' they are hidden, but txtOCustName1 still holds "Non-MCQ" for cmdOK_Click.
        If txtOCustName1.Text = "Non-MCQ" Then
            txtOCustName1.Visible = False
            txtOCustName2.Visible = False
            Label3.Visible = False

        Else
            txtOCustName1.Visible = True
            txtOCustName2.Visible = True
            Label3.Visible = True

        End If

	End Sub
	
	Private Sub txtNewBatchID_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNewBatchID.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' Upper-cases the key first, so a lowercase letter is checked and entered as its capital.
		KeyAscii = Asc(UCase(Chr(KeyAscii)))
		If fnt01_CheckValidChar_AZ_09(KeyAscii) = True Then
			
		Else
			MsgBox("The """ & Chr(KeyAscii) & """ character is not acceptable", MsgBoxStyle.Exclamation, "Invalid Character")
			' Setting the key to 0 and marking the event handled drops the rejected character from
			' the text box.
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtNewBatchName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNewBatchName.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' Upper-cases every typed character but rejects none. KeyAscii is only 0 here if the key
		' itself was a null character.
		KeyAscii = Asc(UCase(Chr(KeyAscii)))
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
    ''' <summary>
    ''' Prepares a source field value for splicing into the INSERT statements above. Nothing and
    ''' DBNull become an empty string; any other value is converted to text and passed through the
    ''' same quote helper used for the typed ID and name.
    ''' </summary>
    Private Function FieldText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then
            Return ""
        End If
        Return GobalFn1.fnt_TailorSingleQuote(CStr(value))
    End Function

    ''' <summary>
    ''' Closes all five ADODC controls. It runs after a successful copy and again on FormClosed, so
    ''' it is called twice on the success path.
    ''' </summary>
    Private Sub ReleaseAdodcObject()

        clsDBHelper.CloseAdodc(tblAPHeader2)

        clsDBHelper.CloseAdodc(tblAPHeader)

        clsDBHelper.CloseAdodc(tblDetailMCQ)

        clsDBHelper.CloseAdodc(tblBatchHeader)

        clsDBHelper.CloseAdodc(tblRemDetailMCQ)

    End Sub
End Class
