Imports AUTOCASH

''' <summary>Payment batches (08, 20, 22): new batch, entries, imports, delete and duplicate.</summary>
Public Class PaymentTests
    Inherits ScreenTest

    ''' <summary>
    ''' Rows come back raw, in SpAutoSeq order, as name, account, amount text, numeric amount and
    ''' reference.
    ''' </summary>
    Private Function Entries(ByVal batchID As String) As List(Of Object())
        Return TestDb.Rows("SELECT SpACName, SptmpACNo, SpAmtDesc, spAmount, SpPayRef FROM APDETAIL WHERE SpFileName = ? ORDER BY SpAutoSeq", batchID)
    End Function

    <Fact>
    Public Sub NewBatch_SavesTheHeaderAndRefusesADuplicateIDAndABadBankCode()
        TestDb.AddPaymentBatch("B0001", "20")
        ' fill is run three times on the same dialog. B0001 is refused as a duplicate and bank 004
        ' is refused, while the third try with bank 052 saves. Pay code index 2 is stored as "22".
        Dim fill = Sub(f As Form, id As String, acno As String)
                       UiDriver.Find(Of TextBox)(f, "txtFileName").Text = id
                       UiDriver.Find(Of ComboBox)(f, "cboPayCode").SelectedIndex = 2
                       UiDriver.Find(Of MaskedTextBox)(f, "mskACNO").Text = acno
                       UiDriver.Find(Of TextBox)(f, "txtACName").Text = "ACME LTD"
                       UiDriver.Find(Of TextBox)(f, "txtRef").Text = "SALARY DEC"
                       UiDriver.Find(Of Button)(f, "cmdOK").PerformClick()
                   End Sub
        ' UiDriver runs this handler when the frmNewBatch dialog appears, because mnuNew_Click
        ' shows it modally.
        Driver.Handlers("frmNewBatch") = Sub(f)
                                              fill(f, "B0001", "016-001-12345678")
                                              fill(f, "B0002", "004-001-12345678")
                                              fill(f, "B0002", "052-001-12345678")
                                          End Sub
        Forms.MDIfrmAPMain.mnuNew_Click(Nothing, EventArgs.Empty)
        Assert.Contains(Driver.Messages, Function(m) m.Contains("Batch with the same ID already exists."))
        Assert.Contains(Driver.Messages, Function(m) m.Contains("Bank code is invalid. (Must be 016 or 052 only)"))
        Assert.Equal("22", TestDb.Scalar("SELECT fpPayCode FROM APHEADER WHERE fpFileName = 'B0002'"))
        Assert.Equal("052-001-12345678", TestDb.Scalar("SELECT fpTmpACNO FROM APHEADER WHERE fpFileName = 'B0002'"))
        ' After saving, the maintenance screen is open on the new batch.
        Assert.Equal("B0002", Forms.frmMaintenance.lblFileName.Text)
    End Sub

    <Fact>
    Public Sub NewBatch_ADefaultTypeThatIsNotLicensedGivesWayToTheFirstOneLeft()
        ' The default pay code is 81, whose type needs bMCQFunc. With that flag off, the new batch
        ' falls back to the first type still offered, 08 Direct Debit.
        TestDb.Exec("UPDATE SystemParameter SET DefFilename = 'B0009', DefPayCode = '81-Manager Cheque Issuance'")
        Dim licensed = GobalVar.ugSystem.bMCQFunc
        GobalVar.ugSystem.bMCQFunc = False
        Try
            Driver.Handlers("frmNewBatch") = Sub(f) UiDriver.Find(Of Button)(f, "cmdOK").PerformClick()
            Forms.MDIfrmAPMain.mnuNew_Click(Nothing, EventArgs.Empty)
        Finally
            ' bMCQFunc is global state, so it is restored even if the menu call throws.
            GobalVar.ugSystem.bMCQFunc = licensed
        End Try
        Assert.Equal({"08", "Direct Debit"}, TestDb.Rows("SELECT fpPayCode, fpTxTypeDesc FROM APHEADER WHERE fpFileName = 'B0009'").Single())
    End Sub

    <Fact>
    Public Sub Entries_AddEditDuplicateDeleteAndDeleteAmount_KeepGridAndTotals()
        TestDb.AddPaymentBatch("B0001", "20", {"FIRST PAYEE", "016-001-111111", "100.00", "R1"})
        Dim f = OpenBatch("B0001")
        Driver.Handlers("frmInputTxn") = Sub(d)
                                              UiDriver.Find(Of TextBox)(d, "txtACName").Text = "SECOND PAYEE"
                                              UiDriver.Find(Of MaskedTextBox)(d, "mskACNO").Text = "016-002-2222222"
                                              UiDriver.Find(Of MaskedTextBox)(d, "mskAmount").Text = "1234567.50"
                                              UiDriver.Find(Of TextBox)(d, "txtRef").Text = "R2"
                                              UiDriver.Find(Of Button)(d, "cmdSave").PerformClick()
                                          End Sub
        ' Adding 1234567.50 to the existing 100.00 makes 1,234,667.50 across two entries. The
        ' header's fpTxCount is updated to 2 as well.
        f.cmdAdd.PerformClick()
        Assert.Equal("2", f.lblTotalCnt.Text)
        Assert.Equal("1,234,667.50", f.lblTotalAmt.Text)
        Assert.Equal("SECOND PAYEE", Entries("B0001")(1)(0))
        Assert.Equal("2", TestDb.Scalar("SELECT fpTxCount FROM APHEADER WHERE fpFileName = 'B0001'"))

        f.dgvAmount.Rows(0).Selected = True
        ' Editing the first entry's amount to DELETE stores 0 as its numeric amount and adds it to
        ' the delete-amount count. Duplicating the second entry makes three entries.
        f.UpdateRec(ACTION_EDIT, "FIRST PAYEE", "016-001-111111", "DELETE", "R1")
        f.dgvAmount.Rows(1).Selected = True
        f.UpdateRec(ACTION_DUPLICATE, "SECOND PAYEE", "016-002-2222222", "1234567.50", "R2")
        Assert.Equal("3", f.lblTotalCnt.Text)
        Assert.Equal("1", f.lblDelAmtCnt.Text)
        Assert.Equal("0", Entries("B0001")(0)(3))

        Driver.Answers.Enqueue("Yes")
        ' Answering Yes removes the DELETE entries, taking the count from 3 to 2 and the
        ' delete-amount count to 0.
        f.cmdDelAmt.PerformClick()
        Assert.Equal("2", f.lblTotalCnt.Text)
        Assert.Equal("0", f.lblDelAmtCnt.Text)

        f.dgvAmount.Rows(0).Selected = True
        ' Deleting the selected row leaves one entry of 1,234,567.50, and the header count follows
        ' to 1.
        f.UpdateRec(ACTION_DELETE, "", "", "", "")
        Assert.Equal("1", f.lblTotalCnt.Text)
        Assert.Equal("1,234,567.50", f.lblTotalAmt.Text)
        Assert.Equal("1", TestDb.Scalar("SELECT fpTxCount FROM APHEADER WHERE fpFileName = 'B0001'"))
    End Sub

    <Fact>
    Public Sub Enquiry_ADoubleClickOpensNoEntry()
        TestDb.AddPaymentBatch("B0001", "20", {"PAYEE", "016-001-111111", "1.00", "R"})
        ModAPmain.sgCurFileName = "B0001"
        ' In the mode Display(4) sets, Edit is disabled, and a double-click must not open
        ' frmInputTxn.
        Forms.frmMaintenance.Display(4)
        Dim f = Forms.frmMaintenance
        Dim opened As Boolean = False
        Driver.Handlers("frmInputTxn") = Sub(d)
                                              opened = True
                                              d.Close()
                                          End Sub
        ' OnCellMouseDoubleClick is protected, so it is called through reflection, with a
        ' left-button double-click on column 3 of row 0.
        GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(f.dgvAmount, {New DataGridViewCellMouseEventArgs(3, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))})
        Assert.False(f.cmdEdit.Enabled)
        Assert.False(opened)
    End Sub

    <Fact>
    Public Sub Search_FindsByEachFieldAndSaysWhenNothingMatches()
        TestDb.AddPaymentBatch("B0001", "20", {"ALPHA", "016-001-111111", "10.00", "RA"}, {"BRAVO", "052-001-222222", "20.00", "RB"})
        Dim f = OpenBatch("B0001")
        ' The default search field finds "bra" in BRAVO regardless of case. Cells(3) holds the
        ' payee name.
        f.txtSearch.Text = "bra"
        f.cmdSearch.PerformClick()
        Assert.Equal("BRAVO", f.dgvAmount.SelectedRows(0).Cells(3).Value)
        ' With search field index 3, "RA" matches ALPHA's reference RA; neither the name ALPHA nor
        ' BRAVO's reference RB contains it.
        f.cboSearch.SelectedIndex = 3
        f.txtSearch.Text = "RA"
        f.cmdSearch.PerformClick()
        Assert.Equal("ALPHA", f.dgvAmount.SelectedRows(0).Cells(3).Value)
        f.txtSearch.Text = "ZZ"
        f.cmdSearch.PerformClick()
        Assert.Contains(Driver.Messages, Function(m) m.Contains("No match found"))
    End Sub

    <Fact>
    Public Sub ImportInterfaceFile_AddsGoodLinesAndReportsBadOnesWithTheirReasons()
        TestDb.AddPaymentBatch("B0001", "20")
        Dim file = Path.Combine(TempDir, "pay.txt")
        ' The first line is the batch header. Of the three entry lines, the good one is stored
        ' with 150.25. The short account with amount 0 is rejected with both reasons joined by ";
        ' ". The DELETE line is accepted with a numeric amount of 0.
        IO.File.WriteAllLines(file, {
            """B0001"",""20"",""016-001-123456789"",""ACME LTD"",""BATCH B0001""",
            """016-001-1111111"",""GOOD PAYEE"",""150.25"",""INV1""",
            """016-001-12"",""BAD PAYEE"",""0"",""INV2""",
            """016-001-3333333"",""DELETED PAYEE"",""DELETE"",""INV3"""})
        OpenBatch("B0001").ImportTXTfile(file)
        Dim rows = Entries("B0001")
        Assert.Equal(2, rows.Count)
        Assert.Equal("150.25", rows(0)(2))
        Assert.Equal({"DELETE", "0"}, {rows(1)(2), rows(1)(3)})
        ' Status 2 is recorded with one rejected line. By these tests, 1 is recorded when every
        ' line is taken and 3 when none is.
        Assert.Equal("2", TestDb.Scalar("SELECT Status FROM ImportRptHeader"))
        Assert.Equal("1", TestDb.Scalar("SELECT RejectCount FROM ImportRptHeader"))
        Assert.Equal("Invalid A/C Number; Amount cannot be zero", TestDb.Scalar("SELECT RejectReason FROM ImportRptDetail"))
    End Sub

    <Fact>
    Public Sub ImportRules_DhbAmountsHaveTwoImpliedDecimalsAndAllRejectedMeansStatus3()
        TestDb.AddPaymentBatch("B0001", "22")
        Dim dhb = Path.Combine(TempDir, "old.dhb")
        Dim detail = Function(name As String, amount As String, payID As String) "D" & payID.PadRight(12) & name.PadRight(140) & "016" & "001" & "123456789".PadRight(31) & amount & "0101" & Space(6) & "REF1"
        IO.File.WriteAllLines(dhb, {"P016001" & "123456789".PadRight(31) & "22 " & "BATCH B0001 " & "01012027" & " " & "APPB0001" & "00001" & "00000012345" & "0000000" & "000000000000" & "ACME LTD",
                                    detail("DHB PAYEE", "0000123450", "REF1")})
        Dim f = OpenBatch("B0001")
        ' A DHB amount has two implied decimals, so "0000123450" imports as 1234.50 with status 1.
        f.ImportDHBfile(dhb)
        Assert.Equal("1234.50", Entries("B0001")(0)(2))
        Assert.Equal("1", TestDb.Scalar("SELECT Status FROM ImportRptHeader"))

        IO.File.WriteAllLines(dhb, {IO.File.ReadAllLines(dhb)(0), detail("BAD ""NAME""", "0000123450", "REF1")})
        ' A double quote in the name rejects the only entry, so the header gets status 3 with "No
        ' valid record".
        f.ImportDHBfile(dhb)
        Assert.Equal("3", TestDb.Scalar("SELECT Status FROM ImportRptHeader"))
        Assert.Equal("No valid record", TestDb.Scalar("SELECT RejectReason FROM ImportRptHeader"))
        Assert.Contains("char is not acceptable", TestDb.Scalar("SELECT RejectReason FROM ImportRptDetail"))

        ' The amount is checked on its own line, and the reference checked is the one stored.
        IO.File.WriteAllLines(dhb, {IO.File.ReadAllLines(dhb)(0), detail("GOOD PAYEE", "0000000100", "REF2"),
                                    detail("NOT A NUMBER", "ABCDEFGHIJ", "REF3"), detail("BAD PAY ID", "0000000100", "REF#4")})
        f.ImportDHBfile(dhb)
        ' Only rejected lines are written to ImportRptDetail, ordered here by LineNo. GOOD PAYEE
        ' passes, the letters in the amount give "Invalid Amount", and the "#" in the first detail
        ' field gives the reference rejection.
        Assert.Equal({"Invalid Amount", "Invalid Reference (""#"" char is not acceptable)"},
                     TestDb.Rows("SELECT RejectReason FROM ImportRptDetail ORDER BY [LineNo]").Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub DecomposeTxRec_RefusesANameWithARefusedCharacterAndTakesACleanLine()
        TestDb.AddPaymentBatch("B0001", "20")
        Dim f = OpenBatch("B0001")
        Dim acno = "", name = "", amount = "", ref = "", reason = ""
        ' DecomposeTxRec splits a quoted, comma-separated line into its ByRef outputs. An
        ' apostrophe, ampersand, parentheses and a full stop are accepted in a name, while "#"
        ' makes it return False with the reason set.
        Assert.True(f.DecomposeTxRec("""016-001-1234567"",""O'NEIL & SONS (HK) LTD."",""12.30"",""REF-1/2""", acno, name, amount, ref, reason))
        Assert.Equal("O'NEIL & SONS (HK) LTD.", name)
        Assert.False(f.DecomposeTxRec("""016-001-1234567"",""BAD#NAME"",""12.30"",""REF""", acno, name, amount, ref, reason))
        Assert.Contains("""#"" char is not acceptable", reason)
    End Sub

    <Fact>
    Public Sub ImportOldBatch_AddsItsRowsAfterTheOpenBatchsOwn()
        TestDb.AddPaymentBatch("B0001", "20", {"OWN", "016-001-111111", "1.00", "R"})
        TestDb.AddPaymentBatch("B0002", "20", {"COPY ONE", "016-001-222222", "2.00", "R"}, {"COPY TWO", "016-001-333333", "3.00", "R"})
        Dim f = OpenBatch("B0001")
        ' ImportBatch appends B0002's entries after the open batch's own and leaves B0002
        ' unchanged.
        f.ImportBatch("B0002")
        Assert.Equal({"OWN", "COPY ONE", "COPY TWO"}, Entries("B0001").Select(Function(r) CStr(r(0))).ToArray())
        Assert.Equal(2, Entries("B0002").Count)
        Assert.Equal("3", f.lblTotalCnt.Text)
    End Sub

    <Fact>
    Public Sub DeleteBatch_RemovesTheHeaderAndItsRows()
        TestDb.AddPaymentBatch("B0001", "20", {"PAYEE", "016-001-111111", "1.00", "R"})
        ' The queued Yes answers the delete confirmation. The handler picks the first row of
        ' dgvBatch, and afterwards neither the header nor its entries remain.
        Driver.Answers.Enqueue("Yes")
        Driver.Handlers("frmSelectBatch") = Sub(f)
                                                 Dim grid = UiDriver.Find(Of DataGridView)(f, "dgvBatch")
                                                 grid.Rows(0).Selected = True
                                                 UiDriver.Find(Of Button)(f, "cmdOK").PerformClick()
                                                 f.Close()
                                             End Sub
        Forms.MDIfrmAPMain.mnuDelete_Click(Nothing, EventArgs.Empty)
        Assert.Null(TestDb.Scalar("SELECT fpFileName FROM APHEADER"))
        Assert.Null(TestDb.Scalar("SELECT SpFileName FROM APDETAIL"))
    End Sub
End Class
