Imports AUTOCASH

''' <summary>Manager-cheque batches (81): entries with remittance lines, imports and the .MCQ file.</summary>
Public Class ChequeTests
    Inherits ScreenTest

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test begins with cheque batch C0001,
    ''' which has no payments yet, added through TestDb.
    ''' </summary>
    Public Sub New()
        TestDb.AddChequeBatch("C0001")
    End Sub

    ''' <summary>A weekday 2 to 4 days ahead, as the value date rules want it.</summary>
    Public Shared Function ValueDate() As Date
        ' Starts two days ahead and steps past a weekend: from a Thursday, Today+2 is Saturday and
        ' the loop stops on Monday, four days ahead; from a Monday it returns Wednesday unchanged.
        Dim d = Today.AddDays(2)
        Do While d.DayOfWeek = DayOfWeek.Saturday OrElse d.DayOfWeek = DayOfWeek.Sunday
            d = d.AddDays(1)
        Loop
        Return d
    End Function

    Private Function OpenChequeBatch(ByVal batchID As String) As frmMaintMCQ
        ' The batch id goes into the shared ModAPmain field before Display(2), and the shared form
        ' instance from Forms is returned so tests can click its buttons.
        ModAPmain.sgCurFileName = batchID
        Forms.frmMaintMCQ.Display(2)
        Return Forms.frmMaintMCQ
    End Function

    Private Sub FillPayment(ByVal d As Form, ByVal payee As String, ByVal amount As String, ByVal delivery As Integer, ParamArray lines() As String)
        UiDriver.Find(Of TextBox)(d, "txtPayeeName1").Text = payee
        UiDriver.Find(Of TextBox)(d, "txtMailAddr1").Text = "1 MAIN STREET"
        UiDriver.Find(Of MaskedTextBox)(d, "mskAmount").Text = amount
        UiDriver.Find(Of MaskedTextBox)(d, "mskValueDate").Text = ValueDate().ToString("yyyy/MM/dd")
        ' delivery is a list index, not a code: the first test shows index 3 saved as MPE and
        ' index 0 as HLD.
        UiDriver.Find(Of ComboBox)(d, "cboDeliMethod").SelectedIndex = delivery
        UiDriver.Find(Of TextBox)(d, "txtRef").Text = "REF " & payee
        For Each line In lines
            ' Each remittance line is typed between two clicks of cmdNewDetails; with the two
            ' lines of the first test this yields rd_cnt 2 and two MCQ_txnDTRD rows in order.
            UiDriver.Find(Of Button)(d, "cmdNewDetails").PerformClick()
            UiDriver.Find(Of TextBox)(d, "txtRemDetails").Text = line
            UiDriver.Find(Of Button)(d, "cmdNewDetails").PerformClick()
        Next
    End Sub

    Private Function Payments(ByVal batchID As String) As List(Of Object())
        ' Column order matters to the asserts: index 0 is pay_seq_no and 1 the payee name, Take(6)
        ' drops cust_ref, and Skip(1) drops the sequence number.
        Return TestDb.Rows("SELECT pay_seq_no, bene_name1, txn_amt, disb_mth, rd_cnt, bene_addr_flag, cust_ref FROM MCQ_txnDTPR WHERE batch_id = ? ORDER BY pay_seq_no", batchID)
    End Function

    Private Function Lines(ByVal batchID As String, ByVal seq As Integer) As String()
        Return TestDb.Rows("SELECT details FROM MCQ_txnDTRD WHERE batch_id = ? AND pay_seq_no = ? ORDER BY rec_seq_no", batchID, seq).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Fact>
    Public Sub Entries_AddWithLinesSaveAndAddNewEditAndDelete()
        Dim f = OpenChequeBatch("C0001")
        ' Handlers are keyed by form name; this one drives the input dialog that cmdAdd opens,
        ' saving the first payment through cmdNext and the second through cmdSave.
        Driver.Handlers("frmInputTxnMCQ") = Sub(d)
                                                 FillPayment(d, "FIRST PAYEE", "100.50", 3, "INVOICE 1", "INVOICE 2")
                                                 UiDriver.Find(Of Button)(d, "cmdNext").PerformClick()
                                                 FillPayment(d, "SECOND PAYEE", "20", 0)
                                                 UiDriver.Find(Of Button)(d, "cmdSave").PerformClick()
                                             End Sub
        f.cmdAdd.PerformClick()
        Dim rows = Payments("C0001")
        ' 100.50 reads back as 100.5 because the stored number is compared through CStr.
        Assert.Equal({"1", "FIRST PAYEE", "100.5", "MPE", "2", "L"}, rows(0).Take(6).Select(Function(v) CStr(v)).ToArray())
        Assert.Equal({"2", "SECOND PAYEE", "20", "HLD", "0"}, rows(1).Take(5).Select(Function(v) CStr(v)).ToArray())
        Assert.Equal({"INVOICE 1", "INVOICE 2"}, Lines("C0001", 1))
        Assert.Equal("2", f.lblTotalCnt.Text)
        ' The label keeps two decimals (100.50 + 20 = 120.50), while the batch header total reads
        ' back as 120.5.
        Assert.Equal("120.50", f.lblTotalAmt.Text)
        Assert.Equal("120.5", TestDb.Scalar("SELECT txn_amt FROM BatchHeader WHERE batch_id = 'C0001'"))

        Driver.Handlers("frmInputTxnMCQ") = Sub(d)
                                                 UiDriver.Find(Of TextBox)(d, "txtPayeeName1").Text = "FIRST PAYEE EDITED"
                                                 UiDriver.Find(Of Button)(d, "cmdSave").PerformClick()
                                             End Sub
        ' The grid selection tells cmdEdit which payment to open; row 0 is sequence 1.
        f.dgvPayment.Rows(0).Selected = True
        f.cmdEdit.PerformClick()
        Assert.Equal("FIRST PAYEE EDITED", Payments("C0001")(0)(1))
        ' Editing only the payee must leave the payment's remittance lines as they were.
        Assert.Equal({"INVOICE 1", "INVOICE 2"}, Lines("C0001", 1))

        ' Queued answer for the confirmation prompt raised once the dialog's cmdDelete is clicked.
        Driver.Answers.Enqueue("Yes")
        Driver.Handlers("frmInputTxnMCQ") = Sub(d) UiDriver.Find(Of Button)(d, "cmdDelete").PerformClick()
        f.dgvPayment.Rows(0).Selected = True
        f.cmdDelete.PerformClick()
        Assert.Single(Payments("C0001"))
        ' Deleting payment 1 takes its remittance lines with it, and the count label drops to 1.
        Assert.Empty(Lines("C0001", 1))
        Assert.Equal("1", f.lblTotalCnt.Text)
    End Sub

    <Fact>
    Public Sub McqFile_GeneratedThenImportedIntoAnotherBatchGivesThePaymentsBack()
        Dim f = OpenChequeBatch("C0001")
        Driver.Handlers("frmInputTxnMCQ") = Sub(d)
                                                 FillPayment(d, "ANN LEE", "1234.56", 1, "LINE A", "LINE B")
                                                 UiDriver.Find(Of Button)(d, "cmdSave").PerformClick()
                                             End Sub
        f.cmdAdd.PerformClick()
        f.Close()
        Dim gen As New frmGenMCQ()
        Dim file = Path.Combine(TempDir, "C0001.MCQ")
        Assert.True(gen.GenMCQFile("C0001", file))
        ' GenMCQFile returns True on success and counts the generation in genfile_cnt, which is 1
        ' after this first run.
        Assert.Equal("1", TestDb.Scalar("SELECT genfile_cnt FROM BatchHeader WHERE batch_id = 'C0001'"))

        TestDb.AddChequeBatch("C0002")
        OpenChequeBatch("C0002").ImportMCQfile(file)
        ' Skip(1) leaves out pay_seq_no, so every other listed column of the imported payment must
        ' equal the original's.
        Assert.Equal(Payments("C0001")(0).Skip(1).Select(Function(v) CStr(v)).ToArray(), Payments("C0002")(0).Skip(1).Select(Function(v) CStr(v)).ToArray())
        Assert.Equal({"LINE A", "LINE B"}, Lines("C0002", 1))
        ' The value date is read back as stored text, so only its first ten characters, the date
        ' part, are compared.
        Assert.Equal(ValueDate().ToString("yyyy-MM-dd"), TestDb.Scalar("SELECT substr(value_date, 1, 10) FROM MCQ_txnDTPR WHERE batch_id = 'C0002'"))
    End Sub

    <Fact>
    Public Sub GenerateMcq_RefusesAnEmptyBatchAMissingFolderAndABlankName()
        Dim gen As New frmGenMCQ()
        gen.Display(TASK_GEN_MCQ)
        ' Three clicks with one problem each, in the order checked: a folder that does not exist,
        ' a blank file name, then C0001 with no payments; each gives one message and no file is
        ' written.
        gen.txtPathname.Text = Path.Combine(TempDir, "missing")
        gen.cmdOK.PerformClick()
        gen.txtPathname.Text = TempDir
        gen.txtFileName.Text = ""
        gen.cmdOK.PerformClick()
        gen.txtFileName.Text = "X.MCQ"
        gen.cmdOK.PerformClick()
        Assert.Equal(3, Driver.Messages.Count)
        Assert.Contains(MC_INVALID_DIR, Driver.Messages(0))
        Assert.Contains(MC_REQUIRED_FIELD, Driver.Messages(1))
        Assert.Contains(MC_NO_RECORD, Driver.Messages(2))
        Assert.False(File.Exists(Path.Combine(TempDir, "X.MCQ")))
    End Sub

    <Fact>
    Public Sub InterfaceFile_TakesGoodPaymentsWithLinesAndRejectsABadOneWithReasons()
        Dim file = Path.Combine(TempDir, "mcq.txt")
        Dim vd = ValueDate().ToString("yyyy/MM/dd")
        ' One header record, then P records for payments, each followed by its D remittance lines;
        ' the second payment is bad in its address flag X, amount -5 and delivery ZZZ.
        IO.File.WriteAllLines(file, {
            """C0001"",""81"",""016-001-987654321"",""ACME LTD"",""CHEQUES""",
            """P"",""GOOD PAYEE"","""",""ADDR 1"","""","""","""",""L"",""500.00"",""" & vd & """,""MAR"","""",""R1"","""",""""",
            """D"",""FIRST LINE""",
            """D"",""SECOND LINE""",
            """P"",""BAD PAYEE"","""",""ADDR 1"","""","""","""",""X"",""-5"",""" & vd & """,""ZZZ"","""",""R2"","""","""""})
        OpenChequeBatch("C0001").ImportTXTfile(file)
        Assert.Single(Payments("C0001"))
        Assert.Equal({"FIRST LINE", "SECOND LINE"}, Lines("C0001", 1))
        Assert.Equal("2", TestDb.Scalar("SELECT Status FROM ImportRptHeader"))
        ' All three reasons are listed, joined by semicolons, so validation of a record goes on
        ' after its first failure.
        Assert.Equal("Invalid Address Flag; Cheque Amount is out of range; Invalid Delivery Method", TestDb.Scalar("SELECT RejectReason FROM ImportRptDetail"))
        ' LineNo counts file lines from 1, and the bad payment is the fifth line.
        Assert.Equal("5", TestDb.Scalar("SELECT [LineNo] FROM ImportRptDetail"))
    End Sub

    <Fact>
    Public Sub ImportOldBatch_CopiesPaymentsAndLinesUnderNewSequenceNumbers()
        TestDb.AddChequeBatch("C0002")
        ' C0001 already holds sequence 1, and C0002 holds a payment numbered 7 with one line.
        TestDb.Exec("INSERT INTO MCQ_txnDTPR (batch_id, pay_seq_no, value_date, txn_ccy, txn_amt, cust_ref, bene_name1, bene_name2, bene_addr1, bene_addr2, bene_addr3, bene_addr4, bene_addr_flag, email, fax_no, disb_mth, pick_up_loc, rd_cnt) " &
                    "VALUES ('C0001', 1, '2027-01-04 00:00:00', 'HKD', 10, 'A', 'OWN', '', 'ADDR', '', '', '', 'L', '', '', 'HLD', '', 0)," &
                    "('C0002', 7, '2027-01-04 00:00:00', 'HKD', 20, 'B', 'COPIED', '', 'ADDR', '', '', '', 'O', '', '', 'MAP', '', 1)")
        TestDb.Exec("INSERT INTO MCQ_txnDTRD (batch_id, pay_seq_no, rec_seq_no, line_type_ind, format_type, details) VALUES ('C0002', 7, 1, '', '', 'COPIED LINE')")
        OpenChequeBatch("C0001").ImportBatch("C0002")
        ' The copied payment is renumbered 2, after C0001's own 1, and its line follows it under
        ' the new number.
        Assert.Equal({"1", "2"}, Payments("C0001").Select(Function(r) CStr(r(0))).ToArray())
        Assert.Equal("COPIED", Payments("C0001")(1)(1))
        Assert.Equal({"COPIED LINE"}, Lines("C0001", 2))
    End Sub
End Class
