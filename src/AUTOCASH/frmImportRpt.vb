' Shows the result of the most recent import, read from the ImportRptHeader and ImportRptDetail
' tables, and prints it as a paged text report. On load, the current header row fills the labels
' and sets a status description. The detail rows are copied into a DataTable that is bound to the
' grid. Printing takes two passes: GenReportFile writes the report to a temp text file on file
' number 1 and calls GenReportHeader at each page start, then PrintReport reopens that file and
' sends each line to a VB6-compatible printer. The page and line counters are form fields that
' GenReportFile and GenReportHeader update together.
Option Strict Off
Option Explicit On

Imports ADODB
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Friend Class frmImportRpt
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Current page number. Page 1 is the only page that GenReportHeader starts without a form
	''' feed.
	''' </summary>
	Private nmPageCnt As Short
	''' <summary>
	''' Lines written on the current page. GenReportHeader resets it to a fixed header size, and
	''' GenReportFile checks it against LINE_PER_PAGE before each detail row.
	''' </summary>
	Private nmLineCnt As Short
    Private Const LINE_PER_PAGE As Short = 65
	
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
    End Sub
	
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Generates the temp file before printing, and passes sgCurFileName as the batch ID
        ' argument.
        PrintReport(True, "AC02", sgCurFileName)
        Me.Close()
    End Sub

    Private Sub frmImportRpt_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closes both data controls that Load and GenReportFile open.
        clsDBHelper.CloseAdodc(tblImportRptHeader)
        clsDBHelper.CloseAdodc(tblImportRptDetail)
    End Sub
	
    Private Sub frmImportRpt_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim rsRptHeader As ADODB.Recordset
        Dim objTable As DataTable
        Dim iStatus As Short

        tblImportRptHeader.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "<db-password>")
        tblImportRptDetail.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "<db-password>")

        tblImportRptHeader.RecordSource = "select * from ImportRptHeader"
        clsDBHelper.ADODCRefresh(tblImportRptHeader)

        ' Only the row the recordset sits on after the refresh feeds the labels, so any further
        ' header rows are ignored.
        rsRptHeader = tblImportRptHeader.Recordset

        If rsRptHeader.RecordCount > 0 Then
            lblBatchID.Text = fnt_StrEmpty(rsRptHeader.Fields("BatchID").Value)
            lblBatchName.Text = fnt_StrEmpty(rsRptHeader.Fields("BatchName").Value)
            lblTxType.Text = fnt_StrEmpty(rsRptHeader.Fields("TxType").Value)
            lblACNo.Text = fnt_StrEmpty(rsRptHeader.Fields("BatchACNo").Value)
            lblACName.Text = fnt_StrEmpty(rsRptHeader.Fields("BatchACName").Value)
            lblTotalCount.Text = fnt_NumZero(rsRptHeader.Fields("TotalCount").Value)
            lblInsertCount.Text = fnt_NumZero(rsRptHeader.Fields("InsertCount").Value)
            lblRejectCount.Text = fnt_NumZero(rsRptHeader.Fields("RejectCount").Value)
            lblImportDateTime.Text = VB6.Format(rsRptHeader.Fields("ImportDateTime").Value, "dd/mm/yyyy hh:mm:ss")
            lblImportFileName.Text = fnt_StrEmpty(rsRptHeader.Fields("ImportFileName").Value)
            lblImportBy.Text = fnt_StrEmpty(rsRptHeader.Fields("ImportBy").Value)
            iStatus = rsRptHeader.Fields("Status").Value
        Else
            lblBatchID.Text = ""
            lblBatchName.Text = ""
            lblTxType.Text = ""
            lblACNo.Text = ""
            lblACName.Text = ""
            ' With no header row, the counts show 0 and the status is 0. Printing is then
            ' disabled, and the RejectReason branch never reads from an empty recordset.
            lblTotalCount.Text = 0
            lblInsertCount.Text = 0
            lblRejectCount.Text = 0
            lblImportDateTime.Text = ""
            lblImportFileName.Text = ""
            lblImportBy.Text = ""
            iStatus = 0
        End If

        ' Status 0 disables printing, 1 and 2 mean success and partial import, and any other value
        ' appends the header's RejectReason to the description.
        If iStatus = 0 Then
            lblDescription.Text = "N.A."
            cmdOK.Enabled = False
        ElseIf iStatus = 1 Then
            lblDescription.Text = "Import Successfully"
        ElseIf iStatus = 2 Then
            lblDescription.Text = "Import Partially"
        Else
            lblDescription.Text = "Import Rejected - " & rsRptHeader.Fields("RejectReason").Value
        End If

        tblImportRptDetail.RecordSource = "select * from ImportRptDetail"
        clsDBHelper.ADODCRefresh(tblImportRptDetail)

        ' The grid binds to a DataTable copy, not to the live recordset.
        objTable = clsDBHelper.RecordsetToDataTable(tblImportRptDetail.Recordset, "ImportRptDetail")
        DataGridView1.DataSource = objTable

        ' Demo mode blocks printing whatever the status is.
        If bg_Demo = True Then
            cmdOK.Enabled = False
        End If

    End Sub

    Public Sub Display()
        ShowDialog()
    End Sub
	
    ''' <summary>
    ''' Writes the whole report to the temp text file on file number 1 and closes it, so that
    ''' PrintReport can read it back. Header fields come from the current row of ImportRptHeader.
    ''' Each detail row gives one or two report lines.
    ''' </summary>
    Private Sub GenReportFile(ByVal sReportID As String, ByVal sBatchID As String)

        tblImportRptHeader.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "<db-password>")
        tblImportRptHeader.RecordSource = "select * from ImportRptHeader"
        clsDBHelper.ADODCRefresh(tblImportRptHeader)


        'Init the Page no and rec count
        nmPageCnt = 0

        Dim sFullLine As String
        Dim sRejectReason As String
        Dim iRemain As Short
        Dim iLastSpace As Short


        ' Any leftover temp file is removed before the file is reopened for output.
        If Dir("$$$$$$$2.txt") <> "" Then
            With CreateObject("Scripting.FileSystemObject")
                .GetFile("$$$$$$$2.txt").Delete()
            End With
        End If
        FileOpen(1, "$$$$$$$2.TXT", OpenMode.Output)

        tblImportRptDetail.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "<db-password>")
        tblImportRptDetail.RecordSource = "select * from ImportRptDetail"
        clsDBHelper.ADODCRefresh(tblImportRptDetail)

        nmPageCnt = nmPageCnt + 1


        Dim i As Short
        Dim bPrintInfo As Boolean

        bPrintInfo = True
        ' The first page carries the batch information block. Later pages get only the title and
        ' the column headings.
        GenReportHeader(bPrintInfo)
        i = 0

        Do While (Not tblImportRptDetail.Recordset.EOF)

            ' A new page starts once the count reaches LINE_PER_PAGE. For example, after a
            ' first-page header (count 21), 44 single-line rows bring the count to 65, so the 45th
            ' row starts page 2.
            If nmLineCnt + 1 > LINE_PER_PAGE Then
                nmPageCnt = nmPageCnt + 1
                bPrintInfo = False
                GenReportHeader(bPrintInfo)
            End If

            sFullLine = ""

            'Append the line no to the output string
            sFullLine = sFullLine & Cnv_To_String(tblImportRptDetail.Recordset.Fields("LineNo").Value, 3)
            ' The line number takes 3 columns and 3 spaces follow it, so reasons start in column
            ' 7, under REJECT in the heading.
            sFullLine = sFullLine & Space(3)

            'Append the reject reason to the output string
            sRejectReason = Trim(tblImportRptDetail.Recordset.Fields("RejectReason").Value)
            ' A reason longer than 70 characters is split once at the last space within its first
            ' 70. For example, if that space is at position 65, the first line takes the 64
            ' characters before it and the second line starts from position 65. With no space,
            ' the first line takes 70 characters.
            If Len(sRejectReason) > 70 Then
                sRejectReason = Mid(sRejectReason, 1, 70)
                iRemain = 1
                ' Scans forward through the 70-character prefix. When InStr finds no further
                ' space, iLastSpace holds the position of the last space found, or stays 1 if none
                ' was found after the first character.
                Do While True

                    iLastSpace = iRemain
                    iRemain = InStr(iLastSpace + 1, sRejectReason, " ")
                    If iRemain <= 0 Then Exit Do
                Loop
                If iLastSpace = 1 Then iLastSpace = 71
                ' The first line is cut from the full field value, not from the trimmed prefix, to
                ' a width of iLastSpace - 1.
                sFullLine = sFullLine & Cnv_To_String(tblImportRptDetail.Recordset.Fields("RejectReason").Value, iLastSpace - 1)

                PrintLine(1, sFullLine)
                nmLineCnt = nmLineCnt + 1

                ' The continuation line holds the rest of the trimmed reason from iLastSpace
                ' onward, indented by 7 spaces, and is counted when it is printed below.
                sFullLine = Space(7) & Mid(Trim(tblImportRptDetail.Recordset.Fields("RejectReason").Value), CInt(iLastSpace))
            Else
                sFullLine = sFullLine & Cnv_To_String(tblImportRptDetail.Recordset.Fields("RejectReason").Value, 70)
            End If

            PrintLine(1, sFullLine)
            nmLineCnt = nmLineCnt + 1

            tblImportRptDetail.Recordset.MoveNext()
            i = i + 1
        Loop


        ' Ends the report after the last detail row, even when there are no detail rows.
        PrintLine(1, "******************************** END OF REPORT ******************************")

        PrintLine(1, vbCrLf)
        FileClose(1)

    End Sub
    ''' <summary>
    ''' Writes a page header to file number 1, which must already be open. Every page except the
    ''' first is preceded by a Chr(12) line, which PrintReport turns into a page break. The line
    ''' counter is then set to a fixed header size: 21 with the batch block and 10 without it.
    ''' </summary>
    Private Sub GenReportHeader(ByRef bPrtInfo As Boolean)


        If nmPageCnt <> 1 Then
            PrintLine(1, Chr(12))
        End If

        PrintLine(1, "PRINT DATE : " & VB6.Format(Now, "DD/MM/YYYY HH:MM:SS"))
        ' PrintLine adds its own line end after vbCrLf, so this call leaves a blank line.
        PrintLine(1, vbCrLf)
        PrintLine(1, "                           NORTHWIND FINANCIAL SERVICES" & "                PAGE : " & VB6.Format(nmPageCnt, "###0"))
        PrintLine(1, "                            IMPORT SUMMARY REPORT")
        PrintLine(1, vbCrLf)

        If bPrtInfo Then
            PrintLine(1, "BATCH ID                     : " & tblImportRptHeader.Recordset.Fields("BatchID").Value)
            PrintLine(1, "BATCH NAME                   : " & tblImportRptHeader.Recordset.Fields("BatchName").Value)
            PrintLine(1, "TRANSACTION TYPE             : " & tblImportRptHeader.Recordset.Fields("TxType").Value)
            PrintLine(1, "BATCH A/C NUMBER             : " & tblImportRptHeader.Recordset.Fields("BatchACNo").Value)
            PrintLine(1, "BATCH A/C NAME               : " & tblImportRptHeader.Recordset.Fields("BatchACName").Value)
            PrintLine(1, "TOTAL RECORDS                : " & tblImportRptHeader.Recordset.Fields("TotalCount").Value)
            PrintLine(1, "NO. OF RECORDS IMPORTED      : " & tblImportRptHeader.Recordset.Fields("InsertCount").Value)
            PrintLine(1, "NO. OF RECORDS REJECTED      : " & tblImportRptHeader.Recordset.Fields("RejectCount").Value)
            PrintLine(1, "IMPORT DATE/TIME             : " & tblImportRptHeader.Recordset.Fields("ImportDateTime").Value)
            PrintLine(1, "IMPORT FILE NAME             : " & tblImportRptHeader.Recordset.Fields("ImportFileName").Value)
            PrintLine(1, "IMPORT BY                    : " & tblImportRptHeader.Recordset.Fields("ImportBy").Value)
        End If
        PrintLine(1, "~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~")
        PrintLine(1, "REJECTED RECORDS:")
        PrintLine(1, "=================")
        PrintLine(1, "LINE  REJECT REASONS                                                         ")
        PrintLine(1, "-----------------------------------------------------------------------------")
        If bPrtInfo Then
            nmLineCnt = 21
        Else
            nmLineCnt = 10
        End If

    End Sub
    ''' <summary>
    ''' Prints the temp report file, first regenerating it when bGenReportFile is True. Every line
    ''' is indented 6 columns and printed in 10-point Courier New, so the fixed-width layout keeps
    ''' its columns.
    ''' </summary>
    Public Sub PrintReport(ByVal bGenReportFile As Boolean, Optional ByVal sReportID As String = "", Optional ByVal sBatchID As String = "")
        Dim X As String
        Dim w As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
        w = New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer

        ' On any error the message is shown, the form closes, and the exit path still closes file
        ' 1 and deletes the temp file, once the file system object exists.
        On Error GoTo PrintReport_Error

        If bGenReportFile Then
            GenReportFile(sReportID, sBatchID)
        End If

        Dim ofs As Object
        ofs = CreateObject("Scripting.filesystemobject")
        w.Orientation = Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.PrinterObjectConstants.vbPRORPortrait
        w.Font = VB6.FontChangeName(w.Font, "Courier New")
        w.FontSize = 10

        ' Open file for input.
        FileOpen(1, "$$$$$$$2.TXT", OpenMode.Input)

        ' Read data and send it to the printer until end of file.
        Do While Not EOF(1)
            X = LineInput(1)
            ' The form-feed line from GenReportHeader is not printed itself. Instead, a rule
            ' closes the page and NewPage starts the next one.
            If InStr(1, X, Chr(12)) Then
                w.Print(Space(6) & "_____________________________________________________________________________")
                w.NewPage()
            Else
                w.Print(Space(6) & X)
            End If
        Loop
        w.EndDoc()
        ' sReportID is used only to label this message.
        MDIfrmAPMain.Message("Report (" & sReportID & ") is printed")

PrintReport_Exit:
        FileClose(1)
        ' The temp file is removed after printing, so a later call needs bGenReportFile set to
        ' True to have a file to print.
        If Dir("$$$$$$$2.txt") <> "" And Not ofs Is Nothing Then
            ofs.DeleteFile("$$$$$$$2.TXT", True)
        End If
        Exit Sub

PrintReport_Error:
        MsgBox(Err.Description & " (" & Err.Number & ")", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "System Error")
        Me.Close()
        ' Resume jumps to the exit path, so file 1 is closed and the temp file is removed even
        ' after an error.
        Resume PrintReport_Exit
    End Sub
End Class
