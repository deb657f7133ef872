Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' File > Generate MCQ File: a cheque batch written as fixed-width records (the layout is
''' described at frmMaintMCQ.ImportMCQfile, which reads it back) and encrypted to a .MCQ file.
''' </summary>
Friend Class frmGenMCQ
    Inherits System.Windows.Forms.Form

    Dim nmTask As Short

    ''' <summary>
    ''' Show is modeless, so the caller carries on at once; the batch list is filled by the load
    ''' handler when the form first appears.
    ''' </summary>
    Public Sub Display(ByVal nTask As Short)
        nmTask = nTask
        Me.Show()
    End Sub

    ''' <summary>
    ''' Selecting index 0 fires SelectedIndexChanged, which fills the labels and the proposed file
    ''' name. With no batches nothing is selected, and OK reports that there is no record.
    ''' </summary>
    Private Sub frmGenMCQ_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim rsBatch As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT batch_id FROM BatchHeader ORDER BY batch_id")
        Do While Not rsBatch.EOF
            cboBatchID.Items.Add(rsBatch.Fields("batch_id").Value)
            rsBatch.MoveNext()
        Loop
        clsDBHelper.CloseRecordset(rsBatch)

        txtPathname.Text = frmGenFile.DefaultFolder()
        If cboBatchID.Items.Count > 0 Then cboBatchID.SelectedIndex = 0
    End Sub

    Private Sub cboBatchID_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBatchID.SelectedIndexChanged
        Dim rsHeader As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM BatchHeader WHERE batch_id = ?", cboBatchID.Text)
        lblBatchName.Text = rsHeader.Fields("batch_name").Value & ""
        ' The batch account is shown as bank, branch and account joined by hyphens.
        lblACNo.Text = rsHeader.Fields("bank_id").Value & "-" & rsHeader.Fields("branch_code").Value & "-" & rsHeader.Fields("acct_no").Value
        clsDBHelper.CloseRecordset(rsHeader)
        txtFileName.Text = cboBatchID.Text & ".MCQ"
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Backslashes become the platform separator before the folder is checked and combined with the
    ''' file name. On a False result GenMCQFile has already shown its own message, so nothing more
    ''' is shown here.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim sFolder As String = txtPathname.Text.Replace("\", IO.Path.DirectorySeparatorChar)
        If cboBatchID.SelectedIndex < 0 Then
            MsgBox(MC_NO_RECORD, MsgBoxStyle.Exclamation, MT_NO_RECORD)
        ElseIf Trim(sFolder) = "" OrElse Not IO.Directory.Exists(sFolder) Then
            SetErrField(Me.txtPathname, MC_INVALID_DIR, MT_INVALID_DIR)
        ElseIf Trim(txtFileName.Text) = "" Then
            SetErrField(Me.txtFileName, MC_REQUIRED_FIELD, MT_REQUIRED_FIELD)
        ElseIf GenMCQFile(cboBatchID.Text, IO.Path.Combine(sFolder, Trim(txtFileName.Text))) Then
            MsgBox("File (" & IO.Path.Combine(sFolder, Trim(txtFileName.Text)) & ") is generated successfully", vbInformation, "Generate File")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lists one P record per payment in pay_seq_no order, each followed by its D records. The H
    ''' record is inserted at index 0 after the loop because it needs the payment count and total.
    ''' </summary>
    Public Function GenMCQFile(ByVal sBatchID As String, ByVal sFile As String) As Boolean
        Logger.GetInstance.WriteLog("GenMCQFile start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim rsPayment As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM MCQ_txnDTPR WHERE batch_id = ? ORDER BY pay_seq_no", sBatchID)
        ' An empty batch stops here, before the header and detail queries run, and no file is
        ' written.
        If rsPayment.EOF Then
            clsDBHelper.CloseRecordset(rsPayment)
            MsgBox(MC_NO_RECORD, MsgBoxStyle.Exclamation, MT_NO_RECORD)
            Return False
        End If
        Dim rsHeader As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM BatchHeader WHERE batch_id = ?", sBatchID)
        ' Ordering by pay_seq_no then rec_seq_no lets these lines be walked once, in step with the
        ' payments.
        Dim rsLine As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM MCQ_txnDTRD WHERE batch_id = ? ORDER BY pay_seq_no, rec_seq_no", sBatchID)
        Dim lines As New List(Of String)
        Dim cTotal As Decimal = 0
        Do While Not rsPayment.EOF
            With rsPayment
                ' The running total of txn_amt becomes the amount in the header.
                cTotal = cTotal + .Fields("txn_amt").Value
                ' Amounts use Cnv_To_Stringa with two implied decimals. For example, 1234.5
                ' formats as 0000000001234.50; dropping the point gives the 15 digits
                ' 000000000123450.
                lines.Add("P" & VB6.Format(.Fields("pay_seq_no").Value, "00000") & VB6.Format(.Fields("value_date").Value, "yyyymmdd") &
                          Cnv_To_String(.Fields("txn_ccy").Value & "", 3) & Cnv_To_Stringa(.Fields("txn_amt").Value, 15) & Cnv_To_String(.Fields("cust_ref").Value & "", 16) &
                          Cnv_To_String(.Fields("bene_name1").Value & "", 35) & Cnv_To_String(.Fields("bene_name2").Value & "", 35) &
                          Cnv_To_String(.Fields("bene_addr1").Value & "", 35) & Cnv_To_String(.Fields("bene_addr2").Value & "", 35) &
                          Cnv_To_String(.Fields("bene_addr3").Value & "", 35) & Cnv_To_String(.Fields("bene_addr4").Value & "", 35) &
                          Cnv_To_String(.Fields("bene_addr_flag").Value & "", 1) & Cnv_To_String(.Fields("disb_mth").Value & "", 3) &
                          Cnv_To_String(.Fields("pick_up_loc").Value & "", 20) & Cnv_To_String(.Fields("fax_no").Value & "", 15) & Cnv_To_String(.Fields("email").Value & "", 60))
                ' The inner loop consumes lines while their pay_seq_no matches this payment. It
                ' stops at the first line of the next payment and leaves it current for the next
                ' pass.
                Do While Not rsLine.EOF
                    If rsLine.Fields("pay_seq_no").Value <> .Fields("pay_seq_no").Value Then Exit Do
                    ' The details text is appended unpadded after the five-digit payment and
                    ' three-digit line numbers.
                    lines.Add("D" & VB6.Format(rsLine.Fields("pay_seq_no").Value, "00000") & VB6.Format(rsLine.Fields("rec_seq_no").Value, "000") & rsLine.Fields("details").Value)
                    rsLine.MoveNext()
                Loop
                .MoveNext()
            End With
        Loop
        With rsHeader
            ' The fields are padded or cut to fixed widths, the date is today's, and the account
            ' name ends the record unpadded.
            lines.Insert(0, "H" & Cnv_To_String(sBatchID, 5) & Cnv_To_String(.Fields("batch_name").Value & "", 25) & Cnv_To_String(.Fields("bank_id").Value & "", 3) &
                         Cnv_To_String(.Fields("branch_code").Value & "", 3) & Cnv_To_String(.Fields("acct_no").Value & "", 31) & Cnv_To_String(.Fields("ccy_code").Value & "", 3) &
                         VB6.Format(Today, "yyyymmdd") & VB6.Format(rsPayment.RecordCount, "00000") & Cnv_To_Stringa(cTotal, 15) & .Fields("acct_name").Value)
        End With
        ' The recordsets are closed only after the header is built, since it reads
        ' rsPayment.RecordCount.
        clsDBHelper.CloseRecordset(rsLine)
        clsDBHelper.CloseRecordset(rsHeader)
        clsDBHelper.CloseRecordset(rsPayment)

        ' If WriteEncrypted fails it has already shown the DES result message, and the batch
        ' header is left unchanged.
        If Not frmGenFile.WriteEncrypted(lines, sFile) Then Return False
        ' Only after a successful write does genfile_cnt go up by one and post_date become today.
        clsDBHelper.ExecuteCommand("UPDATE BatchHeader SET genfile_cnt = genfile_cnt + 1, post_date = ? WHERE batch_id = ?", Today, sBatchID)
        Logger.GetInstance.WriteLog("GenMCQFile end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Return True
    End Function
End Class
