Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Maintenance of one manager cheque batch (type 81): its payments (MCQ_txnDTPR) with their
''' remittance detail lines (MCQ_txnDTRD), and the imports into it.
''' </summary>
Friend Class frmMaintMCQ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by Display; TASK_INQUIRE opens the form for enquiry only.
    ''' </summary>
    Private nmTask As Short
    ''' <summary>
    ''' The sequence number the next added payment takes.
    ''' </summary>
    Private nmNextPaySeqNo As Short
    Private smCcyCode As String

    ''' <summary>
    ''' Delivery methods in the order of frmInputTxnMCQ.cboDeliMethod, which passes the index.
    ''' </summary>
    Public Shared ReadOnly DELIVERY_CODES() As String = {"HLD", "MAP", "MAR", "MPE", "MPR"}

    ''' <summary>
    ''' The MCQ_txnDTPR columns a payment carries, after batch_id, pay_seq_no and txn_ccy.
    ''' </summary>
    Public Shared ReadOnly PAYMENT_FIELDS() As String = {"value_date", "txn_amt", "cust_ref", "bene_name1", "bene_name2", "bene_addr1", "bene_addr2",
        "bene_addr3", "bene_addr4", "bene_addr_flag", "email", "fax_no", "disb_mth", "pick_up_loc"}

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = MDIfrmAPMain
        MDIfrmAPMain.Show()
    End Sub

    Public Sub Display(ByRef nTask As Short)
        ' nmTask must be set before Show, because Show raises Load.
        nmTask = nTask
        MyBase.Show()
    End Sub

    Private Sub frmMaintMCQ_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Logger.GetInstance.WriteLog("frmMaintMCQ_Load start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim rsHeader As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM BatchHeader WHERE batch_id = ?", ModAPmain.sgCurFileName)
        lblBatchID.Text = ModAPmain.sgCurFileName
        lblBatchName.Text = rsHeader.Fields("batch_name").Value & ""
        lblACNo.Text = rsHeader.Fields("bank_id").Value & "-" & rsHeader.Fields("branch_code").Value & "-" & rsHeader.Fields("acct_no").Value
        lblACName.Text = rsHeader.Fields("acct_name").Value & ""
        smCcyCode = rsHeader.Fields("ccy_code").Value & ""
        clsDBHelper.CloseRecordset(rsHeader)

        ModAPmain.sgCurTxType = "81"
        RefreshPayments()

        ' As in frmMaintenance, the BATCH menu stays off while this form is open.
        MDIfrmAPMain.MenuEnable("BATCH", False)
        If nmTask = TASK_INQUIRE Then
            cmdAdd.Enabled = False
            cmdEdit.Enabled = False
            cmdDelete.Enabled = False
            cmdDuplicate.Enabled = False
            Me.Text = "AutoCash Manager Cheque Maintenance - Enquire"
        Else
            MDIfrmAPMain.MenuEnable("IMPORT", True)
        End If
    End Sub

    Private Sub frmMaintMCQ_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MDIfrmAPMain.MenuEnable("IMPORT", False)
        MDIfrmAPMain.MenuEnable("BATCH", True)
    End Sub

    ''' <summary>
    ''' Shows the batch's payments with their count and total, and writes both to BatchHeader.
    ''' </summary>
    Private Sub RefreshPayments()
        Dim rsPayment As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM MCQ_txnDTPR WHERE batch_id = ? ORDER BY pay_seq_no", ModAPmain.sgCurFileName)
        Dim connection As ADODB.Connection = rsPayment.ActiveConnection
        Dim dtPayment As DataTable = clsDBHelper.RecordsetToDataTable(rsPayment, "MCQ_txnDTPR")
        connection.Close()
        dgvPayment.DataSource = dtPayment

        Dim nCount As Integer = dtPayment.Rows.Count
        Dim cTotal As Decimal = IIf(nCount = 0, 0D, dtPayment.Compute("Sum(txn_amt)", ""))
        lblTotalCnt.Text = CStr(nCount)
        lblTotalAmt.Text = VB6.Format(cTotal, "#,###,###,###,##0.00")
        clsDBHelper.ExecuteCommand("UPDATE BatchHeader SET txn_cnt = ?, txn_amt = ? WHERE batch_id = ?", nCount, cTotal, ModAPmain.sgCurFileName)
    End Sub

    Private Function NextPaySeqNo() As Short
        Dim rsSeq As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT MAX(pay_seq_no) AS maxSeq FROM MCQ_txnDTPR WHERE batch_id = ?", ModAPmain.sgCurFileName)
        NextPaySeqNo = IIf(IsDBNull(rsSeq.Fields("maxSeq").Value), 0, rsSeq.Fields("maxSeq").Value) + 1
        clsDBHelper.CloseRecordset(rsSeq)
    End Function

    ''' <summary>
    ''' Moves on to the next sequence number after frmInputTxnMCQ's "Save and Add New".
    ''' </summary>
    Public Sub increasePaySeqNo()
        nmNextPaySeqNo = nmNextPaySeqNo + 1
    End Sub

    Private Sub OpenPayment(ByVal nAction As Short)
        If nAction <> ACTION_ADD Then
            If dgvPayment.SelectedRows.Count <= 0 Then
                MsgBox(MC_NO_SELECTED_RECORD, MsgBoxStyle.Exclamation, MT_NO_SELECTED_RECORD)
                Exit Sub
            End If
            ModAPmain.sgCurPaySeqNo = CStr(dgvPayment.SelectedRows(0).Cells("pay_seq_no").Value)
        End If
        nmNextPaySeqNo = NextPaySeqNo()
        Dim frm_InputTxnMCQ As New frmInputTxnMCQ()
        frm_InputTxnMCQ.Display(nAction, "81", ModAPmain.sgCurPaySeqNo)
    End Sub

    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        OpenPayment(ACTION_ADD)
    End Sub

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        OpenPayment(ACTION_EDIT)
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        OpenPayment(ACTION_DELETE)
    End Sub

    Private Sub cmdDuplicate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDuplicate.Click
        OpenPayment(ACTION_DUPLICATE)
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub dgvPayment_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvPayment.CellMouseDoubleClick
        If cmdEdit.Enabled Then OpenPayment(ACTION_EDIT)
    End Sub

    ''' <summary>
    ''' Writes what frmInputTxnMCQ passes: Add (1) and Duplicate (5) add a payment under the next
    ''' sequence number; Edit (2) rewrites and Delete (3) removes payment sgCurPaySeqNo, with its
    ''' detail lines. The lines are the grid's rows: sequence in column 0, text in column 1 after its
    ''' leading space.
    ''' </summary>
    Public Sub UpdateRec(ByVal nAction As Short, ByVal sPayee1 As String, ByVal sPayee2 As String, ByVal sAddr1 As String, ByVal sAddr2 As String,
                         ByVal sAddr3 As String, ByVal sAddr4 As String, ByVal sAmount As String, ByVal sValueDate As String, ByVal sDeliIndex As String,
                         ByVal sRef As String, ByVal grdDetails As AxMSFlexGridLib.AxMSFlexGrid, ByVal sCountry As String, ByVal sEmail As String,
                         ByVal sFaxNo As String, ByVal sPickLoc As String)
        Logger.GetInstance.WriteLog("frmMaintMCQ.UpdateRec start, action:" & nAction, LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim nPaySeqNo As Short
        If nAction = ACTION_ADD Or nAction = ACTION_DUPLICATE Then
            nPaySeqNo = nmNextPaySeqNo
        Else
            nPaySeqNo = CShort(ModAPmain.sgCurPaySeqNo)
            DeletePayment(nPaySeqNo)
        End If

        If nAction <> ACTION_DELETE Then
            Dim lines As New List(Of String)
            Dim nRow As Integer
            For nRow = 1 To grdDetails.Rows - 1
                grdDetails.Row = nRow
                grdDetails.Col = 0
                If grdDetails.Text <> "" Then
                    grdDetails.Col = 1
                    lines.Add(Mid(grdDetails.Text, 2))
                End If
            Next
            InsertPayment(nPaySeqNo, New Object() {CDate(sValueDate), CDec(sAmount), sRef, sPayee1, sPayee2, sAddr1, sAddr2, sAddr3, sAddr4,
                                                  sCountry, sEmail, sFaxNo, DELIVERY_CODES(CInt(sDeliIndex)), sPickLoc}, lines)
        End If
        RefreshPayments()
    End Sub

    Private Sub DeletePayment(ByVal nPaySeqNo As Short)
        clsDBHelper.ExecuteCommand("DELETE FROM MCQ_txnDTRD WHERE batch_id = ? AND pay_seq_no = ?", ModAPmain.sgCurFileName, nPaySeqNo)
        clsDBHelper.ExecuteCommand("DELETE FROM MCQ_txnDTPR WHERE batch_id = ? AND pay_seq_no = ?", ModAPmain.sgCurFileName, nPaySeqNo)
    End Sub

    ''' <summary>
    ''' Adds a payment to the open batch: payment holds the PAYMENT_FIELDS values in order; the
    ''' currency is the batch's; lines are its detail lines, numbered from 1.
    ''' </summary>
    Private Sub InsertPayment(ByVal nPaySeqNo As Short, ByVal payment() As Object, ByVal lines As List(Of String))
        Dim values As New List(Of Object) From {ModAPmain.sgCurFileName, nPaySeqNo, smCcyCode}
        values.AddRange(payment)
        values.Add(lines.Count)
        clsDBHelper.ExecuteCommand("INSERT INTO MCQ_txnDTPR (batch_id, pay_seq_no, txn_ccy, " & Join(PAYMENT_FIELDS, ", ") & ", rd_cnt, sub_fmt_id, field1, field2) " &
                                   "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, '', '', '')", values.ToArray())
        Dim i As Integer
        For i = 0 To lines.Count - 1
            clsDBHelper.ExecuteCommand("INSERT INTO MCQ_txnDTRD (batch_id, pay_seq_no, rec_seq_no, line_type_ind, format_type, details) VALUES (?, ?, ?, '', '', ?)",
                                       ModAPmain.sgCurFileName, nPaySeqNo, i + 1, lines(i))
        Next
    End Sub

    Private Function ReadLines(ByVal sBatchID As String, ByVal nPaySeqNo As Short) As List(Of String)
        Dim lines As New List(Of String)
        Dim rsLine As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT details FROM MCQ_txnDTRD WHERE batch_id = ? AND pay_seq_no = ? ORDER BY rec_seq_no", sBatchID, nPaySeqNo)
        Do While Not rsLine.EOF
            lines.Add(rsLine.Fields("details").Value & "")
            rsLine.MoveNext()
        Loop
        clsDBHelper.CloseRecordset(rsLine)
        Return lines
    End Function

    ''' <summary>
    ''' Import > Old Batch: copies another cheque batch's payments and detail lines into the open
    ''' one under new sequence numbers.
    ''' </summary>
    Public Sub ImportBatch(ByVal sBatchID As String)
        Logger.GetInstance.WriteLog("frmMaintMCQ.ImportBatch start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim nRecIns As Short = 0
        Dim rsPayment As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM MCQ_txnDTPR WHERE batch_id = ? ORDER BY pay_seq_no", sBatchID)
        Dim payments As New List(Of Object())
        Dim seqNos As New List(Of Short)
        Do While Not rsPayment.EOF
            payments.Add(PAYMENT_FIELDS.Select(Function(f) rsPayment.Fields(f).Value).ToArray())
            seqNos.Add(rsPayment.Fields("pay_seq_no").Value)
            rsPayment.MoveNext()
        Loop
        clsDBHelper.CloseRecordset(rsPayment)

        For nRecIns = 0 To payments.Count - 1
            InsertPayment(NextPaySeqNo(), payments(nRecIns), ReadLines(sBatchID, seqNos(nRecIns)))
        Next
        RefreshPayments()
        MDIfrmAPMain.Message("The number of records imported = " & CShort(payments.Count))
    End Sub

    ''' <summary>
    ''' The fields of a quoted comma-separated line: "a","b","c" gives a, b and c. A field ends at
    ''' its next quote, so a quote cannot appear inside a field.
    ''' </summary>
    Private Function SplitQuoted(ByVal sLine As String) As String()
        sLine = Trim(sLine)
        If Len(sLine) < 2 OrElse Strings.Left(sLine, 1) <> """" OrElse Strings.Right(sLine, 1) <> """" Then Return New String() {}
        Return Split(Mid(sLine, 2, Len(sLine) - 2), """,""")
    End Function

    ''' <summary>
    ''' Checks a payment of the interface file as frmInputTxnMCQ.Validate_Input_OK checks one typed
    ''' in; all reasons are joined with "; ".
    ''' </summary>
    Public Function IsValidPayment(ByVal fields() As String, ByRef sRejReason As String) As Boolean
        Dim reasons As New List(Of String)
        Dim dValueDate As Date
        If fields.Length <> 15 Then
            reasons.Add("Invalid record format")
        Else
            If Trim(fields(1)) = "" Then reasons.Add("Payee Name cannot be blank")
            If Trim(fields(3)) = "" Then reasons.Add("Mailing Address cannot be blank")
            If fields(7) <> "L" And fields(7) <> "O" Then reasons.Add("Invalid Address Flag")
            If Not IsNumeric(fields(8)) Then
                reasons.Add("Invalid Amount")
            ElseIf Val(fields(8)) <= 0 Or Val(fields(8)) >= 10000000000000.0# Then
                reasons.Add("Cheque Amount is out of range")
            End If
            If Not Date.TryParseExact(fields(9), "yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dValueDate) Then
                reasons.Add("Invalid Date")
            ElseIf DateDiff(DateInterval.Day, Today, dValueDate) > 30 Or DateDiff(DateInterval.Day, Today, dValueDate) <= 0 Then
                reasons.Add("Value Date should be within 30 days and should not be today")
            ElseIf Weekday(dValueDate, FirstDayOfWeek.Sunday) = vbSunday Then
                reasons.Add("Value Date cannot be on Sunday")
            End If
            If Array.IndexOf(DELIVERY_CODES, fields(10)) < 0 Then reasons.Add("Invalid Delivery Method")
        End If
        sRejReason = Join(reasons.ToArray(), "; ")
        Return reasons.Count = 0
    End Function

    ''' <summary>
    ''' Import > Interface File (MCQ): a quoted comma-separated file.
    ''' Line 1, the header: "batch id","81","BBB-RRR-account","account name","batch name".
    ''' A payment: "P","payee name 1","payee name 2","address 1","address 2","address 3",
    ''' "address 4","L or O","amount","yyyy/mm/dd","HLD|MAP|MAR|MPE|MPR","pick-up location",
    ''' "reference","e-mail","fax no."
    ''' Its detail lines follow it: "D","details". Those of a rejected payment are rejected too.
    ''' </summary>
    Public Sub ImportTXTfile(ByVal sFileName As String)
        Logger.GetInstance.WriteLog("frmMaintMCQ.ImportTXTfile start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim sLines() As String = IO.File.ReadAllLines(sFileName)
        Dim header() As String = SplitQuoted(IIf(sLines.Length > 0, sLines(0), ""))
        If header.Length <> 5 OrElse header(1) <> "81" Then
            MsgBox("Transaction type is invalid. ", MsgBoxStyle.Exclamation, "Import Data")
            Exit Sub
        End If
        If Trim(header(0)) <> lblBatchID.Text Or Trim(header(2)) <> lblACNo.Text Then
            If MsgBox("Header Record is incorrect. Proceed or not?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Import Data") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim rejects As New List(Of String())
        Dim nInsert As Short = 0
        Dim payment() As String = Nothing
        Dim lines As New List(Of String)
        Dim sRejReason As String = ""
        Dim i As Integer
        For i = 1 To sLines.Length - 1
            Dim fields() As String = SplitQuoted(sLines(i))
            If fields.Length = 2 AndAlso fields(0) = "D" AndAlso payment IsNot Nothing Then
                lines.Add(fields(1))
                Continue For
            End If
            ' A payment is written once its detail lines have been read.
            nInsert = nInsert + AddImportedPayment(payment, lines)
            payment = Nothing
            lines = New List(Of String)
            If fields.Length > 0 AndAlso fields(0) = "P" AndAlso IsValidPayment(fields, sRejReason) Then
                payment = fields
            ElseIf Trim(sLines(i)) <> "" Then
                If fields.Length = 2 AndAlso fields(0) = "D" Then
                    sRejReason = "Detail line without a valid payment"
                ElseIf fields.Length = 0 OrElse fields(0) <> "P" Then
                    sRejReason = "Invalid record format"
                End If
                ReDim Preserve fields(14)
                rejects.Add(New String() {CStr(i + 1), "", fields(1), fields(8), fields(12), sRejReason})
            End If
        Next
        nInsert = nInsert + AddImportedPayment(payment, lines)
        RefreshPayments()
        ShowImportReport(sFileName, nInsert, rejects)
    End Sub

    Private Function AddImportedPayment(ByVal payment() As String, ByVal lines As List(Of String)) As Short
        If payment Is Nothing Then Return 0
        InsertPayment(NextPaySeqNo(), New Object() {Date.ParseExact(payment(9), "yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture),
                      CDec(payment(8)), payment(12), payment(1), payment(2), payment(3), payment(4), payment(5), payment(6), payment(7),
                      payment(13), payment(14), payment(10), payment(11)}, lines)
        Return 1
    End Function

    ''' <summary>
    ''' Import > MCQ File: reads back the file frmGenMCQ writes, decrypted through AUTO3DES.clsDes.
    ''' Its fixed-width records (positions from 1):
    ''' H  2-6 batch_id, 7-31 batch_name, 32-34 bank_id, 35-37 branch_code, 38-68 acct_no,
    '''    69-71 ccy_code, 72-79 post date (yyyyMMdd), 80-84 payment count, 85-99 total amount
    '''    (two implied decimals), 100- acct_name;
    ''' P  2-6 pay_seq_no, 7-14 value_date (yyyyMMdd), 15-17 txn_ccy, 18-32 txn_amt (two implied
    '''    decimals), 33-48 cust_ref, 49-83 bene_name1, 84-118 bene_name2, 119-153, 154-188,
    '''    189-223 and 224-258 bene_addr1 to 4, 259 bene_addr_flag, 260-262 disb_mth,
    '''    263-282 pick_up_loc, 283-297 fax_no, 298-357 email;
    ''' D  2-6 pay_seq_no, 7-9 rec_seq_no, 10- details.
    ''' </summary>
    Public Sub ImportMCQfile(ByVal sFileName As String)
        Logger.GetInstance.WriteLog("frmMaintMCQ.ImportMCQfile start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim sDecFile As String = My.Application.Info.DirectoryPath & "\mcqtemp.tmp"
        Dim objclsDes As New AUTO3DES.clsDes
        Dim sReturnCode As Short = objclsDes.decrypt(sFileName, sDecFile, "YOUR_DES_KEY")
        If sReturnCode <> AUTO3DES.clsDes.RC_OK Then
            MsgBox(fnt_DesResultMessage(sReturnCode))
            Exit Sub
        End If
        Dim sLines() As String = IO.File.ReadAllLines(sDecFile)
        Kill(sDecFile)

        Dim rejects As New List(Of String())
        Dim nInsert As Short = 0
        Dim i As Integer = 1
        Do While i < sLines.Length
            Dim s As String = sLines(i)
            If Strings.Left(s, 1) <> "P" Then
                rejects.Add(New String() {CStr(i + 1), "", "", "", "", "Invalid record format"})
                i = i + 1
                Continue Do
            End If
            Dim lines As New List(Of String)
            Do While i + 1 < sLines.Length AndAlso Strings.Left(sLines(i + 1), 1) = "D"
                i = i + 1
                lines.Add(Trim(Mid(sLines(i), 10)))
            Loop
            InsertPayment(NextPaySeqNo(), New Object() {Date.ParseExact(Mid(s, 7, 8), "yyyyMMdd", Globalization.CultureInfo.InvariantCulture), CDec(Mid(s, 18, 15)) / 100,
                          Trim(Mid(s, 33, 16)), Trim(Mid(s, 49, 35)), Trim(Mid(s, 84, 35)), Trim(Mid(s, 119, 35)), Trim(Mid(s, 154, 35)), Trim(Mid(s, 189, 35)),
                          Trim(Mid(s, 224, 35)), Mid(s, 259, 1), Trim(Mid(s, 298, 60)), Trim(Mid(s, 283, 15)), Mid(s, 260, 3), Trim(Mid(s, 263, 20))}, lines)
            nInsert = nInsert + 1
            i = i + 1
        Loop
        RefreshPayments()
        ShowImportReport(sFileName, nInsert, rejects)
    End Sub

    ''' <summary>
    ''' Overwrites the import report (ImportRptHeader's row, ImportRptDetail's rejects: line no.,
    ''' account, name, amount, reference, reason) and opens it, as the payment imports do.
    ''' </summary>
    Private Sub ShowImportReport(ByVal sFileName As String, ByVal nInsert As Short, ByVal rejects As List(Of String()))
        Dim nReject As Short = rejects.Count
        Dim nStatus As Short = IIf(nReject = 0, 1, IIf(nInsert > 0, 2, 3))
        clsDBHelper.ExecuteCommand("DELETE FROM ImportRptDetail")
        For Each reject As String() In rejects
            clsDBHelper.ExecuteCommand("INSERT INTO ImportRptDetail ([LineNo], ACNo, ACName, Amount, Reference, RejectReason) VALUES (?, ?, ?, ?, ?, ?)", reject)
        Next
        clsDBHelper.ExecuteCommand("UPDATE ImportRptHeader SET BatchID = ?, BatchName = ?, BatchACNo = ?, BatchACName = ?, TxType = ?, TotalCount = ?, " &
                                   "InsertCount = ?, RejectCount = ?, ImportDateTime = ?, ImportFileName = ?, ImportBy = ?, Status = ?, RejectReason = ?",
                                   lblBatchID.Text, lblBatchName.Text, lblACNo.Text, lblACName.Text, txnCode_to_Desc("81"), nInsert + nReject,
                                   nInsert, nReject, Now, IO.Path.GetFileName(sFileName.Replace("\", "/")), ModAPmain.sgCurUserID, nStatus,
                                   IIf(nStatus = 3, "No valid record", ""))
        MDIfrmAPMain.Message("The number of records imported = " & nInsert)
        Dim frmImportRpt As New frmImportRpt()
        frmImportRpt.Display()
    End Sub
End Class
