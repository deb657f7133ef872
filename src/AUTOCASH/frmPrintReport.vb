' Lets the user pick one batch from a grid of AP header records and a sort order. It writes the
' batch's detail rows into a temporary fixed-width text file, then either hands that file to the
' preview form or sends it to the printer. GenReportFile drives the writing: it loads the header
' and detail rows, calls GenReportHeader at the top of each page and formatLine for each record,
' and tracks page and line counts in form fields. All the writers and PrintReport share file
' number 1 and one temporary file name, so GenReportFile must open the file before any header or
' line is written. PrintReport reads the file back, turns form-feed lines into printer page breaks
' and deletes the file after printing.
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports Microsoft.VisualBasic.Compatibility
Imports ADODB

Friend Class frmPrintReport
	Inherits System.Windows.Forms.Form
    '=========================================================================
    '  Description   : Form to choose batch and sort-by then call to print/preview
    '                 
    '  Function List : GenReportFile
    '                  GenReportHeader
    '                  PrintReport
    '                  Display
    '=========================================================================

    Private smBatchFile As String
    ''' <summary>
    ''' Page number of the page being written; GenReportFile resets it and bumps it before each
    ''' GenReportHeader call so that the header prints it.
    ''' </summary>
    Private nmPageCnt As Short
    ''' <summary>
    ''' Lines used on the current page; GenReportHeader sets it to its own line count, and
    ''' GenReportFile adds each record's wrapped lines to decide page breaks.
    ''' </summary>
    Private nmLineCnt As Short

    ''' <summary>
    ''' Page height, in lines, that nmLineCnt is tested against before each record is written.
    ''' </summary>
    Const LINE_PER_PAGE As Short = 65

    Private smReportID As String
    ''' <summary>
    ''' Set once per generated file so every page header carries the same print time.
    ''' </summary>
    Private smReportDateTime As String

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmPrintReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Logger.GetInstance.WriteLog("frmPrintReport_Load start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' Defaults the sort order to the first entry, which GenReportFile maps to SpAutoSeq.
        cboSortBy.SelectedIndex = 0
        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "<DB_PASSWORD>")
        tblAPHeader.RecordSource = "select * from apheader order by fpfilename"
        clsDBHelper.ADODCRefresh(tblAPHeader)

        ' With no header rows there is nothing to print, so OK is disabled; the grid is still
        ' bound to the empty table.
        If tblAPHeader.Recordset.RecordCount = 0 Then
            cmdOK.Enabled = False
            MDIfrmAPMain.Message("No Record Found")
        End If

        dgvReport.AutoGenerateColumns = False
        dgvReport.DataSource = clsDBHelper.RecordsetToDataTable(tblAPHeader.Recordset, "apheader")

        ' In demo mode the preview check box is locked in its current state.
        If GobalVar.bg_Demo = True Then
            chkPreview.Enabled = False
        End If

        Me.ActiveControl = cmdOK

        Logger.GetInstance.WriteLog("frmPrintReport_Load end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

    End Sub


    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Logger.GetInstance.WriteLog("frmPrintReport cmdOK_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Try
            ' Double-click and Enter also come through here, so the check covers a grid with no
            ' selected row.
            If dgvReport.SelectedRows.Count <= 0 Then
                MsgBox("No record selected. Please retry.", MsgBoxStyle.Exclamation, "No Record Selected")
                Exit Sub
            End If

            ' The first grid cell holds the batch ID that GenReportFile matches against fpFileName
            ' and SPFILENAME; the seventh cell is only passed on to the preview.
            smBatchFile = dgvReport.SelectedRows(0).Cells(0).Value
            Dim FileID As String = dgvReport.SelectedRows(0).Cells(0).Value
            Dim FileName As String = dgvReport.SelectedRows(0).Cells(6).Value


            ' First generate the file , according to the print / preview file
            GenReportFile("AC01", smBatchFile, Nothing, True, CShort(cboSortBy.SelectedIndex))

            ' better check whether user only want to preview instead of print out
            If chkPreview.CheckState = System.Windows.Forms.CheckState.Checked Then
                ' The report file is complete at this point, so the form can close first; closing
                ' runs FormClosed, which closes both data controls, and PrintReport(False) only
                ' reads the text file.
                Call Me.Close()
                frmPreview.Display(FileID, FileName, "")
            Else
                Call Me.Close()
                ' Passing False skips regeneration, so the file just written is the one printed.
                Me.PrintReport(False, , , , False, 0)
            End If
        Catch ex As Exception
            ' If GenReportFile failed while file 1 was open, this releases it so the next attempt
            ' can open the file again.
            FileClose(1)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Logger.GetInstance.WriteLog("Report OK clicked error:" + ex.ToString, LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        End Try

        Logger.GetInstance.WriteLog("frmPrintReport cmdOK_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Writes the whole report for one batch into the temporary file: the detail rows in the chosen
    ''' order with page breaks, an end-of-report line, then a closing page with batch information
    ''' and a signature block. bPrintDelAmtRec True keeps detail rows whose spAmtDesc is DELETE; an
    ''' iSortBy of -1 lets the combo box choose the order.
    ''' </summary>
    Private Sub GenReportFile(ByVal sReportID As String, ByVal sBatchID As String, ByVal vFileName As Object, ByRef bPrintDelAmtRec As Boolean, ByRef iSortBy As Short)
        Logger.GetInstance.WriteLog("frmPrintReport GenReportFile start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        'This function generate the print file for the selected batch, print / preview
        'Input parameter : sReportID
        '           sBatchID  eg.  225_01_19930304

        Dim i As Short
        Dim strSeparator As String
        Dim FSO As Object

        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "<DB_PASSWORD>")
        ' GenReportHeader reads the current record of this recordset, so it must be narrowed to
        ' the batch before any header is written.
        tblAPHeader.RecordSource = "select * from APHeader where fpFileName = '" & fnt_TailorSingleQuote(sBatchID) & "' order by fpfilename"
        clsDBHelper.ADODCRefresh(tblAPHeader)

        nmPageCnt = 0

        ' VB6.Format reads MM after HH as minutes, so this yields day/month/year followed by
        ' hour:minute:second.
        smReportDateTime = VB6.Format(Now, "DD/MM/YYYY HH:MM:SS")

        'START WRITING INTO THE RECD

        If Dir("$$$$$$$$.txt") <> "" Then 'Open fILE exist
            ' Removes a file left over from an earlier run before file 1 is opened for output.
            FSO = CreateObject("Scripting.FileSystemObject")
            FSO.GetFile("$$$$$$$$.txt").Delete()
        End If

        ' File number 1 stays open through every GenReportHeader and formatLine call below and is
        ' closed at the end of this method.
        FileOpen(1, "$$$$$$$$.TXT", OpenMode.Output)

        tblAPDetail.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "<DB_PASSWORD>")

        Dim sCriteria As String
        If bPrintDelAmtRec = True Then
            sCriteria = "select * from APDetail where SPFILENAME = '" & fnt_TailorSingleQuote(sBatchID) & "'"
        Else
            sCriteria = "select * from APDetail where SPFILENAME = '" & fnt_TailorSingleQuote(sBatchID) & "'  and spAmtDesc <> 'DELETE' "
        End If

        'sorting order
        If iSortBy <> -1 Then       ' not passing from frmPreview.Display
            ' When a sort index is passed in, the combo is cleared to -1 so the chain below is
            ' decided by iSortBy alone; for example, iSortBy 2 gives " ORDER BY SpTmpACNO". With
            ' iSortBy -1 the combo's own index picks the order, and an index outside 0 to 4 adds
            ' no ORDER BY at all.
            cboSortBy.SelectedIndex = -1    'change index to get text changed event
        End If
        Dim sOrder As String
        If cboSortBy.SelectedIndex = 0 Or iSortBy = 0 Then
            sOrder = " ORDER BY SpAutoSeq"
        ElseIf cboSortBy.SelectedIndex = 1 Or iSortBy = 1 Then
            sOrder = " ORDER BY SPACNAME"
        ElseIf cboSortBy.SelectedIndex = 2 Or iSortBy = 2 Then
            sOrder = " ORDER BY SpTmpACNO"
        ElseIf cboSortBy.SelectedIndex = 3 Or iSortBy = 3 Then
            sOrder = " ORDER BY SpAmount"
        ElseIf cboSortBy.SelectedIndex = 4 Or iSortBy = 4 Then
            sOrder = " ORDER BY SpPayRef"
        End If

        'Get record here
        tblAPDetail.RecordSource = sCriteria & sOrder
        clsDBHelper.ADODCRefresh(tblAPDetail)

        ' The first page is numbered 1, which also tells GenReportHeader not to write a page break
        ' before it.
        nmPageCnt = nmPageCnt + 1

        GenReportHeader(True, True, vFileName, bPrintDelAmtRec)

        Dim inti As Short = 0

        Dim nRecLines As Integer
        While tblAPDetail.Recordset.EOF = False
            ' A record takes one line for each 13 characters of its name, as formatLine wraps it.
            nRecLines = (Len(Trim(tblAPDetail.Recordset.Fields("SPACNAME").Value)) - 1) \ 13 + 1
            ' Example: a 30-character name needs (29 \ 13) + 1 = 3 lines. With 50 lines used, 53
            ' stays within 65 and the record goes on this page; with 64 used, a new page is
            ' started first.
            If nmLineCnt + nRecLines > LINE_PER_PAGE Then
                nmPageCnt = nmPageCnt + 1

                ' bPrtInfo False gives continuation pages the short header, while the column
                ' heading is still repeated.
                GenReportHeader(False, True, vFileName, bPrintDelAmtRec)
            End If

            formatLine(Trim(tblAPDetail.Recordset.Fields("SPACNAME").Value), 13, tblAPDetail.Recordset.Fields("SPTMPACNO").Value, tblAPDetail.Recordset.Fields("SPAMOUNT").Value, tblAPDetail.Recordset.Fields("SPPAYREF").Value)

            nmLineCnt = nmLineCnt + nRecLines
            tblAPDetail.Recordset.MoveNext()

            inti = inti + 1
        End While

        'print end of report bottom line
        PrintLine(1, "*************************************** END OF REPORT ************************************")
        PrintLine(1, vbCrLf)
        PrintLine(1, vbCrLf)
        '
        'PRINT PAGE #1
        nmPageCnt = nmPageCnt + 1

        ' After the last detail page a further page is started, so a page break precedes it; it
        ' carries the batch information without column headings and is followed by blank lines and
        ' the signature line.
        GenReportHeader(True, False, vFileName, bPrintDelAmtRec)

        PrintLine(1, vbCrLf)
        PrintLine(1, vbCrLf)
        PrintLine(1, vbCrLf)
        PrintLine(1, vbCrLf)
        PrintLine(1, vbCrLf)

        PrintLine(1, "___________________________________________")
        PrintLine(1, "Authorised Signature(s) and Company Chop")

        FileClose(1)
        Logger.GetInstance.WriteLog("frmPrintReport GenReportFile end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    ''' <summary>
    ''' Writes one page header into file 1 and resets nmLineCnt for the new page. Every page except
    ''' page 1 is preceded by a separator line and a line holding Chr(12), which PrintReport turns
    ''' into a page break. bPrtInfo adds the batch details and bPrtHeading adds the column headings.
    ''' </summary>
    Private Sub GenReportHeader(ByRef bPrtInfo As Boolean, ByRef bPrtHeading As Boolean, ByRef vFileName As Object, ByRef bPrintDelAmtRec As Boolean)
        Logger.GetInstance.WriteLog("frmPrintReport GenReportHeader() start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Dim strSeparator As String
        Dim i As Short
        Dim sFPPOSTDATE As String
        Dim iTXCount As Short

        sFPPOSTDATE = tblAPHeader.Recordset.Fields("FPPOSTDATE").Value

        ' Deleted-amount records are counted out when they are excluded from the listing; for
        ' example, FPTXCOUNT 120 and FPDELAMTCNT 5 give 115 entries.
        If bPrintDelAmtRec = True Then
            iTXCount = tblAPHeader.Recordset.Fields("FPTXCOUNT").Value
        Else
            iTXCount = tblAPHeader.Recordset.Fields("FPTXCOUNT").Value - tblAPHeader.Recordset.Fields("FPDELAMTCNT").Value
        End If

        If nmPageCnt <> 1 Then
            For i = 1 To 82
                strSeparator = strSeparator + Chr(151)
            Next i
            PrintLine(1, strSeparator)
            PrintLine(1, Chr(12)) 'New Page

        End If

        PrintLine(1, "PRINT DATE : " & smReportDateTime)
        PrintLine(1, vbCrLf)
        PrintLine(1, "                           NORTHWIND FINANCIAL SERVICES                PAGE : " & VB6.Format(nmPageCnt, "###0"))
        PrintLine(1, "                               AUTOCASH REPORT 2.7")
        PrintLine(1, vbCrLf)
        ' The stored posting date below is rearranged by character position, so an eight-character
        ' value such as 12345678 prints as 12/34/5678.
        If bPrtInfo = True Then
            PrintLine(1, "BATCH ID                     : " & tblAPHeader.Recordset.Fields("FPFILENAME").Value)
            PrintLine(1, "ORIGINATING ACCOUNT NO.      : " & Replace_String(tblAPHeader.Recordset.Fields("FPTMPACNO").Value, "_", " "))
            PrintLine(1, "TRANSACTION TYPE             : " & tblAPHeader.Recordset.Fields("fpTxTypeDesc").Value)
            PrintLine(1, "BATCH NAME                   : " & tblAPHeader.Recordset.Fields("FPREF").Value)
            'Use just FPPOSTDATE field ( shortened one)
            PrintLine(1, "POSTING DATE                 : " & Strings.Left(sFPPOSTDATE, 2) & "/" & Mid(sFPPOSTDATE, 3, 2) & "/" & Mid(sFPPOSTDATE, 5, 4))
            PrintLine(1, "TOTAL ENTRIES                : " & VB6.Format(iTXCount, "#####0"))
            PrintLine(1, "TOTAL AMOUNT                 : " & VB6.Format(tblAPHeader.Recordset.Fields("FPTXAMT").Value, "#,###,###,##0.00"))
            ' Without a file name, a blank line takes the place of the FILE NAME line.
            If IsNothing(vFileName) Then
                PrintLine(1, vbCrLf)
            Else
                PrintLine(1, "FILE NAME                    : " & vFileName)
            End If
        End If
        PrintLine(1, "------------------------------------------------------------------------------------------")

        If bPrtInfo = True Then
            ' Page-one header counts 13 lines and continuation headers 6, plus 2 for the column
            ' heading. At 65 lines a page, that leaves 65-15=50 detail lines on page one and
            ' 65-8=57 on later pages.
            nmLineCnt = 13
        Else
            nmLineCnt = 6
        End If

        If bPrtHeading = True Then
            PrintLine(1, "ACCOUNT NAME                 ACCOUNT NUMBER                    AMOUNT   REFERENCE         ")
            PrintLine(1, "------------------------------------------------------------------------------------------")
            nmLineCnt = nmLineCnt + 2
        End If
        Logger.GetInstance.WriteLog("frmPrintReport GenReportHeader() end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

    End Sub

    ''' <summary>
    ''' Prints the temporary file line by line through the VB6-compatible Printer object. With
    ''' bGenReportFile True it first rebuilds the file from the given batch, file name,
    ''' deleted-record flag and sort index; with False it prints whatever file is present. The file
    ''' is deleted only after the loop and EndDoc complete.
    ''' </summary>
    Public Sub PrintReport(ByVal bGenReportFile As Boolean, Optional ByVal sReportID As String = "", Optional ByVal sBatchID As String = "", Optional ByVal vFileName As Object = Nothing, Optional ByRef bPrintDelAmtRec As Boolean = False, Optional ByRef iSortBy As Short = 0)
        Logger.GetInstance.WriteLog("frmPrintReport PrintReport() start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")


        Dim Printer1 As New Printer

        ' Any error from here jumps to vberror, which closes file 1, reports the error and closes
        ' the form. The temporary file is not deleted on that path.
        On Error GoTo vberror

        '''
        ''' re-generate the file
        '''
        If bGenReportFile = True Then
            GenReportFile(sReportID, sBatchID, vFileName, bPrintDelAmtRec, iSortBy)
        End If

        ' Open tmp file for reading
        Dim FSO As Object
        Dim LineIn As String
        FSO = CreateObject("Scripting.filesystemobject")

        ' Initialize the Windows Printer object.
        Printer1.Orientation = PrinterObjectConstants.vbPRORPortrait
        ' A fixed-pitch font keeps the space-padded columns aligned on paper.
        Printer1.Font = VB6.FontChangeName(Printer1.Font, "Courier New")
        Printer1.FontSize = 10
        Printer1.CurrentX = 0
        Printer1.ScaleLeft = -1

        FileOpen(1, "$$$$$$$$.TXT", OpenMode.Input)

        ' Lines containing Chr(12) come from GenReportHeader's page breaks and are not printed
        ' themselves; every other line is indented six spaces.
        While Not EOF(1)
            LineIn = LineInput(1)

            If InStr(1, LineIn, Chr(12)) <> 0 Then 'if newpage
                Printer1.NewPage()
            Else
                ' Pulls each line up 10 scale units from where the previous Print left CurrentY.
                Printer1.CurrentY = Printer1.CurrentY - 10
                Printer1.Print(Space(6) & LineIn)
            End If

        End While

        ' EndDoc sends the collected pages to the printer as one document.
        Printer1.EndDoc()

        MDIfrmAPMain.Message("Report (" & sReportID & ") is printed")

        ' while print finished, delete the temporary file
        ' ( for TXT will be error only - we will delete the txt file only )
        Logger.GetInstance.WriteLog("frmPrintReport PrintReport() end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        ' File 1 must be closed before the file can be deleted.
        FileClose(1)

        If Dir("$$$$$$$$.txt") <> "" Then
            FSO.DeleteFile("$$$$$$$$.TXT", True)
        End If


        Exit Sub

vberror:
        'Failure from printer - may be install printer driver only.
        FileClose(1)
        MsgBox(Err.Description & " (" & Err.Number & ")", MsgBoxStyle.Critical, "System Error")
        Logger.GetInstance.WriteLog("frmPrintReport PrintReport() error:" & Err.Description & " (" & Err.Number & ")", LogType.Error, "", "", "", EntryStatus.PROCESS, "")
        ' Closing the form on error also closes both data controls through FormClosed.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Records the report ID and shows the form modally; the call returns only when the form
    ''' closes, after any preview or print started from OK.
    ''' </summary>
    Public Sub Display(ByVal sReportID As String)

        smReportID = sReportID
        ShowDialog()

    End Sub

    ''' <summary>
    ''' Writes one detail record. The name is cut into pieces of len characters, each full piece on
    ''' its own line, and the last piece shares a line with the account number, amount and
    ''' reference. For len 13, a 30-character name writes 13, 13 and then 4 characters, three lines
    ''' in all, which matches the count GenReportFile adds to nmLineCnt. The fields are passed to
    ''' Cnv_To_String or Cnv_To_Stringx with widths 13, 39, 13 and 18 and joined by two spaces.
    ''' </summary>
    Public Sub formatLine(ByVal str As String, ByVal len As Integer, ByVal strAc As String, ByVal strAm As String, ByVal strRef As String)
        Dim strTemp As String = String.Empty
        Dim i As Integer = 1

        While True
            If str.Length > len Then
                strTemp = Mid(str, 1, len)
                PrintLine(1, strTemp)
                str = Mid(str, len + 1)
            Else
                strTemp = Cnv_To_String(str, len)

                strTemp = strTemp & Space(2)
                ' Underscores in the account number print as spaces, as in the header's
                ' originating account line.
                strTemp = strTemp & Cnv_To_String(Replace_String(strAc, "_", " "), 39)

                strTemp = strTemp & Space(2)
                strTemp = strTemp & Cnv_To_Stringx(VB6.Format(strAm, "###,###,##0.00"), 13)

                strTemp = strTemp & Space(2)
                strTemp = strTemp & Cnv_To_String(strRef, 18)

                PrintLine(1, strTemp)
                Exit While
            End If

        End While

    End Sub

    ''' <summary>
    ''' Deletes the temporary report file if present, for callers outside PrintReport; the Dir check
    ''' avoids calling DeleteFile on a missing file, and True also removes a read-only copy.
    ''' </summary>
    Public Sub DeleteTmpFile()
        ' delete the temporary print file
        ' ( for TXT will be error only - we will delete the txt file only )
        Dim FSO
        FSO = CreateObject("Scripting.filesystemobject")
        If Dir("$$$$$$$$.TXT") <> "" Then 'Open fILE exist
            FSO.DeleteFile("$$$$$$$$.TXT", True)
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a row acts like pressing OK on the current selection.
    ''' </summary>
    Private Sub dgvReport_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvReport.CellMouseDoubleClick
        cmdOK_Click(cmdOK, New System.EventArgs)
    End Sub

    Private Sub dgvReport_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvReport.KeyDown
        ' Enter in the grid also acts like OK on the selected row.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            cmdOK_Click(cmdOK, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, including the one cmdOK_Click makes before preview or print, so both
    ''' data controls are closed each time.
    ''' </summary>
    Private Sub frmPrintReport_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        clsDBHelper.CloseAdodc(tblAPDetail)
        clsDBHelper.CloseAdodc(tblAPHeader)
    End Sub
End Class
