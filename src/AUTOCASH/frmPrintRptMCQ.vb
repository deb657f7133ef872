' Lists batch headers in a grid and, for the chosen batch, writes a fixed-width manager cheque
' issuance report to a temporary text file, then either opens the preview form or prints that
' file. GenReportFileMCQ re-queries the batch header, the total, the count and the sorted detail
' rows, and calls GenReportHeaderMCQ at the top of each page. Both write to file number 1 and
' share the page and line counters. PrintReport reads the same file back, starts a new printed
' page at each form-feed line, and deletes the file afterwards. All four data controls are closed
' when the form closes.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmPrintRptMCQ
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Batch ID taken from the selected grid row and used as the report's batch key.
    ''' </summary>
    Dim smBatchFile As String

    ''' <summary>
    ''' Current page number. It is reset and then incremented to 1 by GenReportFileMCQ, and
    ''' GenReportHeaderMCQ uses it to decide whether to emit a page break.
    ''' </summary>
    Dim nmPageCnt As Short
    ''' <summary>
    ''' Lines used on the current page. GenReportHeaderMCQ sets it to the header height, and the
    ''' detail loop adds one per row.
    ''' </summary>
    Dim nmLineCnt As Short
    ''' <summary>
    ''' Page capacity that the detail loop compares against nmLineCnt. Footer lines are written
    ''' after the count reaches this value and are not counted.
    ''' </summary>
    Const LINE_PER_PAGE As Short = 51

    Dim smReportID As String
    Dim smReportDateTime As String

    Private Sub frmPrintRptMCQ_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Loads only three columns per batch for the picker grid. GenReportFileMCQ later
        ' re-queries the same control with all columns for one batch.
        Logger.GetInstance.WriteLog("frmPrintRptMCQ_Load start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Me.tblAPHeaderMCQ.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "YOUR_DB_PASSWORD")
        Me.tblAPHeaderMCQ.RecordSource = "select batch_id, 'Manager Cheque Issuance' as txtype, batch_name from BatchHeader order by batch_id"
        clsDBHelper.ADODCRefresh(tblAPHeaderMCQ)
        Me.cboSortBy.SelectedIndex = 0
        ' With no batches there is nothing to report, so OK is disabled.
        If Me.tblAPHeaderMCQ.Recordset.RecordCount = 0 Then
            Me.cmdOK.Enabled = False
            MDIfrmAPMain.Message("No Record Found")
        End If

        ' Columns are defined on the grid itself. Cell 0 is read as the batch ID and cell 2 as the
        ' batch name.
        dgvMCQReport.AutoGenerateColumns = False
        dgvMCQReport.DataSource = clsDBHelper.RecordsetToDataTable(tblAPHeaderMCQ.Recordset, "BatchHeader")

        ' In demo mode only direct printing is offered.
        If bg_Demo Then Me.chkPreview.Enabled = False

        Me.ActiveControl = cmdOK
        Logger.GetInstance.WriteLog("frmPrintRptMCQ_Load end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    Public Sub Display(ByVal sReportID As String)
        ' Stored before ShowDialog, because the Load handler runs inside ShowDialog.
        smReportID = sReportID
        Me.ShowDialog()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Logger.GetInstance.WriteLog("frmPrintRptMCQ.cmdOK_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' Double-click and Enter also route here, so the selection check guards every path.
        If dgvMCQReport.SelectedRows.Count <= 0 Then
            MsgBox("No record selected. Please retry.", MsgBoxStyle.Exclamation, "No Record Selected")
            Exit Sub
        End If

        smBatchFile = dgvMCQReport.SelectedRows(0).Cells(0).Value
        Dim sBatchID As String = dgvMCQReport.SelectedRows(0).Cells(0).Value
        Dim sBatchName As String = dgvMCQReport.SelectedRows(0).Cells(2).Value

        ' Passing -1 as the sort argument makes GenReportFileMCQ use the sort combo's current
        ' selection.
        Call GenReportFileMCQ("AC03", smBatchFile, Nothing, -1)

        If chkPreview.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.Close()
            frmPreview.Display(sBatchID, sBatchName, "MCQ")
        Else
            Me.Close()
            Me.PrintReport(False, "AC03")
        End If

        Logger.GetInstance.WriteLog("frmPrintRptMCQ.cmdOK_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    ''' <summary>
    ''' Builds the report file for one batch. The header, sum and count queries must run before
    ''' GenReportHeaderMCQ, which reads their recordsets for the first page's info block.
    ''' </summary>
    Private Sub GenReportFileMCQ(ByVal sReportID As String, ByVal sBatchID As String, ByVal vFileName As Object, ByRef iSortBy As Short)
        Logger.GetInstance.WriteLog("frmPrintRptMCQ GenReportFileMCQ start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Me.tblAPHeaderMCQ.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "YOUR_DB_PASSWORD")
        Me.tblAPHeaderMCQ.RecordSource = "select * from BatchHeader where batch_id = '" & fnt_TailorSingleQuote(sBatchID) & "' order by batch_id"
        clsDBHelper.ADODCRefresh(tblAPHeaderMCQ)

        nmPageCnt = 0
        smReportDateTime = VB6.Format(Now, "DD/MM/YYYY HH:MM:SS")

        Dim fso, file As Object

        ' Any file left from an earlier run is removed before it is reopened for output.
        If Dir("$$$$$$$$.txt") <> "" Then
            fso = CreateObject("Scripting.FileSystemObject")
            file = fso.GetFile("$$$$$$$$.txt")
            file.Delete()
        End If

        ' File number 1 stays open until the end of this routine. GenReportHeaderMCQ writes to it
        ' as well, and PrintReport later reopens the same number for input.
        FileOpen(1, "$$$$$$$$.TXT", OpenMode.Output)
        ' Create Sum Detail table
        Me.tblSumDetailMCQ.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "YOUR_DB_PASSWORD")
        Me.tblSumDetailMCQ.RecordSource = "select sum(txn_amt) as totalAmt from MCQ_txnDTPR where batch_id = '" & fnt_TailorSingleQuote(sBatchID) & "'"
        clsDBHelper.ADODCRefresh(tblSumDetailMCQ)

        ' Create Count Detail table
        Me.tblCntDetailMCQ.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "YOUR_DB_PASSWORD")
        Me.tblCntDetailMCQ.RecordSource = "select count(*) as cnt from MCQ_txnDTPR where batch_id = '" & fnt_TailorSingleQuote(sBatchID) & "'"
        clsDBHelper.ADODCRefresh(tblCntDetailMCQ)

        Dim sSQL As String

        Me.tblAPDetailMCQ.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "YOUR_DB_PASSWORD")
        sSQL = "select * from MCQ_txnDTPR where batch_id = '" & fnt_TailorSingleQuote(sBatchID) & "'"
        Dim sOrderBy As String
        ' An explicit sort argument clears the combo, so only iSortBy can match below. With -1, no
        ' iSortBy comparison matches, so the combo index decides. An index outside 0-5 leaves
        ' sOrderBy empty, and the rows come back unsorted.
        If iSortBy <> -1 Then Me.cboSortBy.SelectedIndex = -1

        If Me.cboSortBy.SelectedIndex = 0 Or iSortBy = 0 Then
            sOrderBy = " ORDER BY pay_seq_no"
        ElseIf Me.cboSortBy.SelectedIndex = 1 Or iSortBy = 1 Then
            sOrderBy = " ORDER BY bene_name1"
        ElseIf Me.cboSortBy.SelectedIndex = 2 Or iSortBy = 2 Then
            sOrderBy = " ORDER BY txn_amt"
        ElseIf Me.cboSortBy.SelectedIndex = 3 Or iSortBy = 3 Then
            sOrderBy = " ORDER BY value_date"
        ElseIf Me.cboSortBy.SelectedIndex = 4 Or iSortBy = 4 Then
            sOrderBy = " ORDER BY disb_mth"
        ElseIf Me.cboSortBy.SelectedIndex = 5 Or iSortBy = 5 Then
            sOrderBy = " ORDER BY cust_ref"
        End If
        Me.tblAPDetailMCQ.RecordSource = sSQL & sOrderBy

        clsDBHelper.ADODCRefresh(tblAPDetailMCQ)

        ' Page 1 gets the full header, including the batch info block.
        nmPageCnt = nmPageCnt + 1

        Dim bPrtInfo As Boolean
        Dim bPrtHeading As Boolean
        bPrtInfo = True
        bPrtHeading = True
        Call GenReportHeaderMCQ(bPrtInfo, bPrtHeading, vFileName, iSortBy)

        Dim i As Short
        Dim iCounter As Short
        Dim iCount As Short

        Dim LineString As String

        i = 0
        iCounter = 0
        ' The row count drives the end-of-report test. With zero rows the loop never runs, and the
        ' file holds only the first page header.
        iCount = Me.tblCntDetailMCQ.Recordset.Fields("cnt").Value
        Do While Not Me.tblAPDetailMCQ.Recordset.EOF
            i = i + 1
            ' Worked example for page breaks. The first header leaves nmLineCnt at 15, so page 1
            ' takes 36 rows before reaching 51. Later headers leave 8, so each later page takes 43
            ' rows.
            If nmLineCnt + 1 > LINE_PER_PAGE Then
                nmPageCnt = nmPageCnt + 1
                bPrtInfo = False
                bPrtHeading = True
                Call GenReportHeaderMCQ(bPrtInfo, bPrtHeading, vFileName, iSortBy)
            End If

            LineString = ""

            ' Detail columns are built at widths 35, 16, a 10-character date, 3 and 16, with
            ' separating spaces, so they line up under the heading printed by GenReportHeaderMCQ.
            LineString = LineString & Cnv_To_String(Me.tblAPDetailMCQ.Recordset.Fields("bene_name1").Value.ToString, 35)

            LineString = LineString & Space(1)
            LineString = LineString & Cnv_To_Stringx(VB6.Format(Me.tblAPDetailMCQ.Recordset.Fields("txn_amt").Value, "#,###,###,##0.00"), 16)

            LineString = LineString & Space(1)
            LineString = LineString & VB6.Format(Me.tblAPDetailMCQ.Recordset.Fields("value_date").Value, "DD/MM/YYYY")

            LineString = LineString & Space(4)
            LineString = LineString & Cnv_To_Stringx(Me.tblAPDetailMCQ.Recordset.Fields("disb_mth").Value, 3)

            LineString = LineString & Space(1)
            LineString = LineString & Cnv_To_String(Me.tblAPDetailMCQ.Recordset.Fields("cust_ref").Value, 16)

            PrintLine(1, LineString)

            nmLineCnt = nmLineCnt + 1
            ' The authorisation footer closes every full page and also the last page. Only the
            ' last page gets the end-of-report line first.
            If nmLineCnt = LINE_PER_PAGE Or i = iCount Then
                If i = iCount Then
                    PrintLine(1, "******************************** END OF REPORT ******************************************")
                End If
                PrintLine(1, "-----------------------------------------------------------------------------------------")
                PrintLine(1, "I/WE AUTHORIZE YOU TO DEBIT THE ABOVE ORGINATING ACCOUNT FOR MANAGER CHEQUE ISSUANCE")
                PrintLine(1, "AMOUNT, ANY CHARGES OR ANY AMOUNTS PAYABLE TO YOUR BANK.")
                PrintLine(1, vbCrLf)
                PrintLine(1, vbCrLf)
                PrintLine(1, vbCrLf)
                PrintLine(1, "___________________________________________")
                PrintLine(1, "Authorised Signature(s) and Company Chop")
            End If

            Me.tblAPDetailMCQ.Recordset.MoveNext()
            iCounter = iCounter + 1
        Loop

        ' The file must be closed here before PrintReport or the preview can reopen it.
        FileClose(1)

        Logger.GetInstance.WriteLog("frmPrintRptMCQ GenReportFileMCQ end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    ''' <summary>
    ''' Writes one page header. Fields come from tblAPHeaderMCQ, so it relies on GenReportFileMCQ
    ''' having re-queried that control with all columns for the batch.
    ''' </summary>
    Private Sub GenReportHeaderMCQ(ByRef bPrtInfo As Boolean, ByRef bPrtHeading As Boolean, ByRef vFileName As Object, ByRef iSortBy As Short)
        Logger.GetInstance.WriteLog("frmPrintRptMCQ GenReportHeaderMCQ start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Dim LineString As String
        Dim i As Short
        Dim smUpdateDate As String = tblAPHeaderMCQ.Recordset.Fields("last_update_date").Value

        ' Every page after the first starts with a row of 89 separator characters, then a
        ' form-feed line that PrintReport turns into a new printed page.
        If nmPageCnt <> 1 Then
            For i = 1 To 89
                LineString = LineString & Chr(151)
            Next i
            PrintLine(1, LineString)
            PrintLine(1, Chr(12))
        End If

        PrintLine(1, "PRINT DATE : " & smReportDateTime)
        PrintLine(1, vbCrLf)
        PrintLine(1, "TO : ALNOVIA BANK (HONG KONG) LIMITED                                           PAGE : " & VB6.Format(nmPageCnt, "###0"))
        PrintLine(1, "SUBJECT : CHEQUEXPRESS REQUEST                           ")
        PrintLine(1, vbCrLf)

        ' The payer and batch info block appears only on page 1.
        If bPrtInfo Then
            PrintLine(1, "ORIGINATING ACCOUNT NO.      : " & tblAPHeaderMCQ.Recordset.Fields("bank_id").Value & "-" & tblAPHeaderMCQ.Recordset.Fields("branch_code").Value & "-" & tblAPHeaderMCQ.Recordset.Fields("acct_no").Value)
            PrintLine(1, "PAYER NAME                   : " & tblAPHeaderMCQ.Recordset.Fields("cust_name1").Value)
            PrintLine(1, "                             : " & tblAPHeaderMCQ.Recordset.Fields("cust_name2").Value)
            PrintLine(1, "TRANSACTION TYPE             : MANAGER CHEQUE ISSUANCE")
            PrintLine(1, "FILE GENERATION DATE         : " & VB6.Format(Now, "DD") & "/" & VB6.Format(Now, "MM") & "/" & VB6.Format(Now, "YYYY"))
            PrintLine(1, "TOTAL ENTRIES                : " & VB6.Format(Me.tblCntDetailMCQ.Recordset.Fields("cnt").Value, "#####0"))
            PrintLine(1, "TOTAL AMOUNT                 : " & VB6.Format(Me.tblSumDetailMCQ.Recordset.Fields("totalAmt").Value, "#,###,###,##0.00"))
            If IsNothing(vFileName) Then
            Else
                PrintLine(1, "FILE NAME                    : " & vFileName)
            End If
            PrintLine(1, "BATCH ID                     : " & tblAPHeaderMCQ.Recordset.Fields("batch_id").Value)

            PrintLine(1, vbCrLf)
        End If

        PrintLine(1, "-----------------------------------------------------------------------------------------")
        ' The line counter is set to the number of lines this header occupies, so the detail
        ' loop's page capacity accounts for it.
        If bPrtInfo Then
            nmLineCnt = 13
        Else
            nmLineCnt = 6
        End If

        ' The caller always passes True here, so the column heading is repeated on every page.
        If bPrtHeading Then
            PrintLine(1, "PAYEE NAME                             CHEQUE AMOUNT VALUE DATE METHOD REFERENCE         ")
            PrintLine(1, "-----------------------------------------------------------------------------------------")
            nmLineCnt = nmLineCnt + 2
        End If

        Logger.GetInstance.WriteLog("GenReportHeaderMCQ end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    Sub PrintReport(ByVal bGenReportFile As Boolean, Optional ByVal sReportID As String = "", Optional ByVal sBatchID As String = "", Optional ByVal vFileName As Object = Nothing, Optional ByRef iSortBy As Short = 0)
        Logger.GetInstance.WriteLog("frmPrintRptMCQ PrintReport start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' A local Printer object, so each call starts a fresh print job.
        Dim Printer As New Printer
        On Error GoTo PrintErr

        ' Only callers that pass True regenerate the file. cmdOK_Click prints the file it has
        ' already built.
        If bGenReportFile Then
            Call GenReportFileMCQ(sReportID, sBatchID, vFileName, iSortBy)
        End If

        Dim fsoObj As Object
        fsoObj = CreateObject("Scripting.filesystemobject") 'create a new FSO object

        Printer.Orientation = PrinterObjectConstants.vbPRORPortrait
        Printer.Font = VB6.FontChangeName(Printer.Font, "Courier New")
        Printer.FontSize = 10
        FileOpen(1, "$$$$$$$$.TXT", OpenMode.Input)

        Dim LineString As String = ""

        Do While Not EOF(1)
            LineString = LineInput(1)
            ' A line holding a form feed, written by GenReportHeaderMCQ, becomes a page break
            ' instead of printed text.
            If InStr(1, LineString, Chr(&HC)) Then
                Printer.NewPage()
            Else
                ' Every printed line gets a 6-space left margin in 10-point Courier New, which
                ' keeps the fixed-width columns aligned.
                Printer.Print(Space(6) & LineString)
            End If
        Loop

        Printer.EndDoc()                                        'Indicates the end of a print operation and ends printing by sending the contents of the printer buffer to the printer.
        MDIfrmAPMain.Message("Report (" & sReportID & ") is printed")

        Logger.GetInstance.WriteLog("frmPrintRptMCQ PrintReport end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        FileClose(1)

        ' The temporary file is deleted only on success. On error, the handler closes the file but
        ' leaves it on disk.
        If Dir("$$$$$$$$.txt") <> "" Then
            fsoObj.DeleteFile("$$$$$$$$.TXT", True)
        End If

        ' Exit Sub stops normal flow from falling into the error handler.
        Exit Sub

' Any failure during generation or printing ends up here. The handler closes file 1, reports and
' logs the error, and closes the form.
PrintErr: ' Error handler
        FileClose(1)
        MsgBox(Err.Description & " (" & Err.Number & ")", MsgBoxStyle.Critical, "System Error")
        Logger.GetInstance.WriteLog("frmPrintRptMCQ PrintReport :" & Err.Description, LogType.Error, "", "", "", EntryStatus.PROCESS, "")
        Me.Close()
    End Sub

    Private Sub dgvMCQReport_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvMCQReport.CellMouseDoubleClick
        ' Double-clicking a cell behaves like pressing OK for the selected row.
        cmdOK_Click(cmdOK, New System.EventArgs)
    End Sub

    Private Sub dgvMCQReport_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvMCQReport.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOK_Click(cmdOK, New System.EventArgs)
        End If
    End Sub

    Private Sub frmPrintRptMCQ_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases all four data controls however the form is closed, including the Close calls in
        ' cmdOK_Click before previewing or printing.
        CloseDBConnection()
    End Sub
    Sub CloseDBConnection()
        clsDBHelper.CloseAdodc(tblAPDetailMCQ)
        clsDBHelper.CloseAdodc(tblAPHeaderMCQ)
        clsDBHelper.CloseAdodc(tblCntDetailMCQ)
        clsDBHelper.CloseAdodc(tblSumDetailMCQ)
    End Sub
End Class
