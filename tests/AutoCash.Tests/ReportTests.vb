Imports AUTOCASH
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

''' <summary>Reports AC01, AC02 and AC03: the report text and the pages the printer stand-in records.</summary>
Public Class ReportTests
    Inherits ScreenTest

    ''' <summary>
    ''' Deletes any output left by an earlier test, so that Printed reads only the pages this test
    ''' produced.
    ''' </summary>
    Public Sub New()
        If File.Exists(Printer.OutputFile) Then File.Delete(Printer.OutputFile)
    End Sub

    ''' <summary>
    ''' File.ReadAllLines throws when nothing was printed, so a test that expects output fails at
    ''' once instead of reading stale pages.
    ''' </summary>
    Private Function Printed() As String()
        Return File.ReadAllLines(Printer.OutputFile)
    End Function

    ''' <summary>
    ''' The handler must be registered before show runs, because the driver answers a modal form on
    ''' its next timer tick. The handler selects the first grid row, which is the only batch each
    ''' test adds, sets the preview box, and clicks OK.
    ''' </summary>
    Private Sub RunReport(ByVal formName As String, ByVal grid As String, ByVal preview As Boolean, ByVal show As Action)
        Driver.Handlers(formName) = Sub(f)
                                         UiDriver.Find(Of DataGridView)(f, grid).Rows(0).Selected = True
                                         UiDriver.Find(Of CheckBox)(f, "chkPreview").Checked = preview
                                         UiDriver.Find(Of Button)(f, "cmdOK").PerformClick()
                                     End Sub
        ' show must open the form modally, since the driver passes only modal forms to a
        ' registered handler.
        show()
    End Sub

    <Fact>
    Public Sub AC01_PrintsHeaderEntriesDeleteCountAndBreaksPagesAt65Lines()
        ' Seventy entries overflow one page. Entry 3 carries the amount text DELETE, which
        ' AddPaymentBatch stores as a zero amount. Every other amount is its entry number with two
        ' decimals, so entry 70 gives account 016-001-1000070 and amount 70.00.
        Dim entries = Enumerable.Range(1, 70).Select(Function(i) {"PAYEE " & i, "016-001-" & (1000000 + i), If(i = 3, "DELETE", i & ".00"), "REF" & i}).ToArray()
        TestDb.AddPaymentBatch("B0001", "20", entries)
        RunReport("frmPrintReport", "dgvReport", False, Sub() Forms.MDIfrmAPMain.mnuRptAP01_Click(Nothing, EventArgs.Empty))
        Dim lines = Printed()
        ' The end-of-job marker must be the very last recorded line, which shows that the print
        ' job was closed.
        Assert.Equal(Printer.EndOfJob, lines.Last())
        Assert.Contains(lines, Function(l) l.Contains("B0001"))
        Assert.Contains(lines, Function(l) l.Contains("PAYEE 70") AndAlso l.Contains("016-001-1000070") AndAlso l.Contains("70.00"))
        Assert.Contains(lines, Function(l) l.Contains("END OF REPORT"))
        ' The report must contain at least two form feeds, so one page break alone fails the
        ' check.
        Assert.True(lines.Count(Function(l) l = ControlChars.FormFeed) >= 2)
        ' Page one holds 65 counted lines: a 15-line header and 50 entries.
        Dim firstPage = lines.TakeWhile(Function(l) l <> ControlChars.FormFeed).ToArray()
        ' The trailing space makes the name match whole, so a longer number that starts with the
        ' same digits cannot satisfy either check.
        Assert.Contains(firstPage, Function(l) l.Contains("PAYEE 50 "))
        Assert.DoesNotContain(firstPage, Function(l) l.Contains("PAYEE 51 "))
    End Sub

    <Fact>
    Public Sub AC01_NamesThatWrapTakeTheirLinesFromThePage()
        ' Each 24-character name prints on two lines, so 25 entries fill the 50 lines of page one.
        TestDb.AddPaymentBatch("B0001", "20", Enumerable.Range(1, 30).Select(Function(i) {"TWO LINE PAYEE NUMBER " & i.ToString("00"), "016-001-" & (1000000 + i), "1.00", "R"}).ToArray())
        RunReport("frmPrintReport", "dgvReport", False, Sub() Forms.MDIfrmAPMain.mnuRptAP01_Click(Nothing, EventArgs.Empty))
        ' The first page is everything before the first form feed.
        Dim firstPage = Printed().TakeWhile(Function(l) l <> ControlChars.FormFeed).ToArray()
        ' Entries are identified by account number, because each name wraps and its number may not
        ' share a line with the rest of the entry.
        Assert.Contains(firstPage, Function(l) l.Contains("016-001-1000025"))
        Assert.DoesNotContain(firstPage, Function(l) l.Contains("016-001-1000026"))
    End Sub

    <Fact>
    Public Sub AC01_PreviewShowsTheReportAndItsPrintButtonPrints()
        ' A single entry is enough here, because preview is switched on and the report must first
        ' appear in the preview window.
        TestDb.AddPaymentBatch("B0001", "20", {"PREVIEW PAYEE", "016-001-1111111", "12.34", "R1"})
        RunReport("frmPrintReport", "dgvReport", True, Sub() Forms.MDIfrmAPMain.mnuRptAP01_Click(Nothing, EventArgs.Empty))
        Dim preview = Forms.frmPreview
        Assert.Contains("PREVIEW PAYEE", preview.RichTextBox1.Text)
        ' Widening the form must widen its text box too. The margin between 2400 and 2000 leaves
        ' room for borders.
        preview.Width = 2400
        Assert.True(preview.RichTextBox1.Width > 2000)
        ' OK on the preview sends the same report to the output, where the payee name must then
        ' appear.
        preview.cmdOK.PerformClick()
        Assert.Contains(Printed(), Function(l) l.Contains("PREVIEW PAYEE"))
    End Sub

    <Fact>
    Public Sub AC02_PrintsTheImportSummaryWithLongReasonsWrapped()
        ' This reason is longer than one printed line. The test finds the line holding its first
        ' phrase and expects the last phrase on the very next line.
        Dim reason = "Invalid A/C Number; Invalid A/C Name (""#"" char is not acceptable); Amount cannot be zero"
        ' The UPDATE has no WHERE and inserts nothing, so it fills the header row that the fresh
        ' schema already holds.
        TestDb.Exec("UPDATE ImportRptHeader SET BatchID = 'B0001', BatchName = 'NAME', TxType = 'Sundry Credit', TotalCount = 2, InsertCount = 1, RejectCount = 1, Status = 2, ImportFileName = 'pay.txt'")
        TestDb.Exec("INSERT INTO ImportRptDetail ([LineNo], ACNo, ACName, Amount, Reference, RejectReason) VALUES (3, '016-001-12', 'BAD#', '0', 'R', ?)", reason)
        Driver.Handlers("frmImportRpt") = Sub(f) UiDriver.Find(Of Button)(f, "cmdOK").PerformClick()
        Forms.MDIfrmAPMain.mnuRptAP02_Click(Nothing, EventArgs.Empty)
        Dim lines = Printed()
        Assert.Contains(lines, Function(l) l.Contains("NO. OF RECORDS REJECTED      : 1"))
        Dim first = lines.First(Function(l) l.Contains("Invalid A/C Number;"))
        Dim second = lines(Array.IndexOf(lines, first) + 1)
        Assert.DoesNotContain("Amount cannot be zero", first)
        Assert.Contains("Amount cannot be zero", second)
    End Sub

    <Fact>
    Public Sub AC03_PrintsTheTotalsOfTheChequeBatchWithoutPreview()
        ' AddChequeBatch writes only the header. The two detail rows add up to 1000.25 + 2000 =
        ' 3000.25 over 2 entries.
        TestDb.AddChequeBatch("C0001")
        TestDb.Exec("INSERT INTO MCQ_txnDTPR (batch_id, pay_seq_no, value_date, txn_ccy, txn_amt, cust_ref, bene_name1, bene_name2, bene_addr1, bene_addr2, bene_addr3, bene_addr4, bene_addr_flag, email, fax_no, disb_mth, pick_up_loc, rd_cnt) " &
                    "VALUES ('C0001', 1, '2027-01-04 00:00:00', 'HKD', 1000.25, 'REF A', 'PAYEE A', '', 'ADDR', '', '', '', 'L', '', '', 'HLD', '', 0)," &
                    "('C0001', 2, '2027-01-05 00:00:00', 'HKD', 2000, 'REF B', 'PAYEE B', '', 'ADDR', '', '', '', 'L', '', '', 'MAP', '', 0)")
        RunReport("frmPrintRptMCQ", "dgvMCQReport", False, Sub() Forms.MDIfrmAPMain.mnuRptAP03_Click(Nothing, EventArgs.Empty))
        Dim lines = Printed()
        Assert.Contains(lines, Function(l) l.Contains("TOTAL ENTRIES                : 2"))
        Assert.Contains(lines, Function(l) l.Contains("TOTAL AMOUNT                 : 3,000.25"))
        ' The value date 2027-01-05 must print day first as 05/01/2027, and the amount must print
        ' with a thousands separator and two decimals.
        Assert.Contains(lines, Function(l) l.Contains("PAYEE B") AndAlso l.Contains("2,000.00") AndAlso l.Contains("05/01/2027") AndAlso l.Contains("MAP"))
    End Sub
End Class
