' Maintains the payment rows of one batch, the batch named by ModAPmain.sgCurFileName. Load reads
' the batch's APHeader row into labels, opens a DAO recordset over its APDetail rows and copies
' them into the dgvAmount grid, with each grid row's Tag holding that row's recordset bookmark.
' Rows change in four ways: through frmInputTxn and then UpdateRec, through the four file import
' routines, through ImportBatch, and through the Delete Amount button. After each change the grid
' is rebuilt and Cal_Total writes the count and amount back into the header row. Display must
' store the task before the form is shown, because Load reads it to decide whether editing is
' allowed.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmMaintenance
    Inherits System.Windows.Forms.Form
    Private smTxType As String 'Hold the transaction type found in input file e.g. 08
    ''' <summary>
    ''' Set by Display; TASK_INQUIRE opens the form for enquiry only.
    ''' </summary>
    Private nmTask As Short
    ''' <summary>
    ''' DAO recordset over the batch's APDetail rows in SpAutoSeq order. The grid binding, the
    ''' search, the imports and UpdateRec all share it, and it is reopened after rows are changed by
    ''' direct SQL.
    ''' </summary>
    Private APDetailRecordSet As DAO.Recordset
    ''' <summary>
    ''' Set once in Load. ImportBatch and cmdDelAmt_Click use it again to reopen APDetailRecordSet,
    ''' so that rows inserted or deleted by SQL become visible.
    ''' </summary>
    Private APDetailSql As String

    ''' <summary>
    ''' Fixed-width header line, filled by Mid slices in ImportDHBfile and ImportPAYfile. Of its
    ''' fields, only PY_CD is compared with anything after the header is read.
    ''' </summary>
    Private Structure Header_Record

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> <VBFixedString(1)> Public FP_CODE() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3)> <VBFixedString(3)> Public FP_BKNO() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3)> <VBFixedString(3)> Public FP_BRNO() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=31)> <VBFixedString(9)> Public FP_ACNO() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3)> <VBFixedString(3)> Public PY_CD() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=12)> <VBFixedString(12)> Public FP_REF() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=8)> <VBFixedString(8)> Public P_DATEX() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> <VBFixedString(1)> Public I_MED() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=8)> <VBFixedString(8)> Public FLNAM() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=5)> <VBFixedString(5)> Public CN_CT() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=11)> <VBFixedString(11)> Public CN_AMT() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=7)> <VBFixedString(7)> Public OVF_CT() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=12)> <VBFixedString(12)> Public OVR_AMT() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=140)> <VBFixedString(20)> Public FP_ACNAM() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=17)> <VBFixedString(17)> Public FILLLER() As Char
    End Structure

    ''' <summary>
    ''' Fixed-width detail line. The import loops slice it by position: SP_CODE at 1, PAY_ID at
    ''' 2–13, SP_ACNAM at 14–153, bank at 154–156, branch at 157–159, account at 160–190, PAY_AMT at
    ''' 191–200, SP_P_DATE at 201–204, PAY_IDC at 205–210, and SP_REF from 211 to the end. FILLER is
    ''' set to 40 spaces and is not read from the line.
    ''' </summary>
    Private Structure Detail_Record

        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> <VBFixedString(1)> Public SP_CODE() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=12)> <VBFixedString(12)> Public PAY_ID() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=140)> <VBFixedString(20)> Public SP_ACNAM() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3)> <VBFixedString(3)> Public SP_BKNO() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3)> <VBFixedString(3)> Public SP_BRNO() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=31)> <VBFixedString(9)> Public SP_ACNO() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=10)> <VBFixedString(10)> Public PAY_AMT() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4)> <VBFixedString(4)> Public SP_P_DATE() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6)> <VBFixedString(6)> Public PAY_IDC() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=12)> <VBFixedString(12)> Public SP_REF() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=40)> <VBFixedString(40)> Public FILLER() As Char
    End Structure

    ''' <summary>
    ''' The form attaches itself as an MDI child of MDIfrmAPMain. cmdDelAmt_Click has no Handles
    ''' clause, so it is wired here with AddHandler.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = MDIfrmAPMain
        MDIfrmAPMain.Show()
        AddHandler cmdDelAmt.Click, AddressOf cmdDelAmt_Click
    End Sub

    ''' <summary>
    ''' Add passes four empty strings, so the entry form starts blank, together with the batch's
    ''' two-character transaction type from smTxType.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        Dim frm_InputTxn As New frmInputTxn()
        frm_InputTxn.Display(ACTION_ADD, smTxType, "", "", "", "")

    End Sub

    ''' <summary>
    ''' Two guards are needed. A zero lblTotalCnt, which Cal_Total sets, means the batch is empty.
    ''' The SelectedRows check keeps SelectedRows(0) from failing when no row is selected.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Logger.GetInstance.WriteLog("cmdDelete_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        If Val(lblTotalCnt.Text) = 0 Then
            MsgBox("No record selected. Please retry.", MsgBoxStyle.Exclamation, "No Record Selected")
            Exit Sub
        End If
        If dgvAmount.SelectedRows.Count <= 0 Then
            MsgBox("No record selected. Please retry.", MsgBoxStyle.Exclamation, "No Record Selected")
            Exit Sub
        End If

        Dim frm_InputTxn As New frmInputTxn()
        ' Cells 3, 7, 8 and 10 hold the account name, the BBB-RRR-account number, the amount text
        ' and the payment reference, in the order BindGridView fills them.
        frm_InputTxn.Display(ACTION_DELETE, smTxType, dgvAmount.SelectedRows(0).Cells(3).Value, dgvAmount.SelectedRows(0).Cells(7).Value,
                             dgvAmount.SelectedRows(0).Cells(8).Value, dgvAmount.SelectedRows(0).Cells(10).Value)
        Logger.GetInstance.WriteLog("cmdDelete_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Same guards and cells as Delete. The only difference is ACTION_DUPLICATE, which UpdateRec
    ''' treats like Add, so a new row is written.
    ''' </summary>
    Private Sub cmdDuplicate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDuplicate.Click
        Logger.GetInstance.WriteLog("cmdDuplicate_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        If Val(lblTotalCnt.Text) = 0 Then
            MsgBox("No record selected. Please retry.", MsgBoxStyle.Exclamation, "No Record Selected")
            Exit Sub
        End If
        If dgvAmount.SelectedRows.Count <= 0 Then
            MsgBox("No record selected. Please retry.", MsgBoxStyle.Exclamation, "No Record Selected")
            Exit Sub
        End If

        Dim frm_InputTxn As New frmInputTxn()
        frm_InputTxn.Display(ACTION_DUPLICATE, smTxType, dgvAmount.SelectedRows(0).Cells(3).Value, dgvAmount.SelectedRows(0).Cells(7).Value,
                             dgvAmount.SelectedRows(0).Cells(8).Value, dgvAmount.SelectedRows(0).Cells(10).Value)
        Logger.GetInstance.WriteLog("cmdDuplicate_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Same guards and cells as Delete. UpdateRec later finds the row to change through the
    ''' selected row's bookmark, not through the values passed here.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        Logger.GetInstance.WriteLog("cmdEdit_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        If Val(lblTotalCnt.Text) = 0 Then
            MsgBox("No record selected. Please retry.", MsgBoxStyle.Exclamation, "No Record Selected")
            Exit Sub
        End If
        If dgvAmount.SelectedRows.Count <= 0 Then
            MsgBox("No record selected. Please retry.", MsgBoxStyle.Exclamation, "No Record Selected")
            Exit Sub
        End If

        Dim frm_InputTxn As New frmInputTxn()
        frm_InputTxn.Display(ACTION_EDIT, smTxType, dgvAmount.SelectedRows(0).Cells(3).Value, dgvAmount.SelectedRows(0).Cells(7).Value,
                             dgvAmount.SelectedRows(0).Cells(8).Value, dgvAmount.SelectedRows(0).Cells(10).Value)
        Logger.GetInstance.WriteLog("cmdEdit_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    ''' <summary>
    ''' Closing the form raises FormClosed, which restores the menus and closes the data
    ''' connections.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Searches the batch for a prefix match (LIKE 'text*') and selects the first matching row in
    ''' the grid. cboSearch index 1 to 4 searches one column: name, account, payment reference or
    ''' amount. Index 0 tries these in that order and stops at the first one that finds a match. An
    ''' empty search box does nothing.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
        Logger.GetInstance.WriteLog("cmdSearch_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        ' An empty grid means the batch has no rows, so there is nothing to search.
        If dgvAmount.Rows.Count <= 0 Then
            MsgBox("No match found, please try another item.", MsgBoxStyle.Exclamation, "Record Not Found")
            Exit Sub
        End If

        If Trim(Me.txtSearch.Text) <> "" Then
            ' MoveFirst fails on an empty DAO recordset, so it runs only when RecordCount is above
            ' zero.
            If APDetailRecordSet.RecordCount > 0 Then APDetailRecordSet.MoveFirst()
            Dim b1 As Boolean = (Me.cboSearch.SelectedIndex = 0)
            ' bFoundFlag holds NoMatch after each FindFirst, so True means "not found yet". It
            ' starts True so that index 0 enters the first search. For example, with index 0 and
            ' no name match, the flag stays True and the account search runs next.
            Dim bFoundFlag As Boolean = True

            If Me.cboSearch.SelectedIndex = 1 Or (b1 And bFoundFlag) Then
                ' The search text goes through GobalFn1.fnt_TailorSingleQuote before it is placed
                ' inside the single-quoted criteria. The trailing * makes it a prefix match.
                APDetailRecordSet.FindFirst("spacname" & " like '" & GobalFn1.fnt_TailorSingleQuote(Trim(Me.txtSearch.Text)) & "*'")
                bFoundFlag = APDetailRecordSet.NoMatch
            End If
            If Me.cboSearch.SelectedIndex = 2 Or (b1 And bFoundFlag) Then
                APDetailRecordSet.FindFirst("spTmpACNO" & " like '" & GobalFn1.fnt_TailorSingleQuote(Trim(Me.txtSearch.Text)) & "*'")
                bFoundFlag = APDetailRecordSet.NoMatch
            End If

            If Me.cboSearch.SelectedIndex = 3 Or (b1 And bFoundFlag) Then
                APDetailRecordSet.FindFirst("sppayref" & " like '" & GobalFn1.fnt_TailorSingleQuote(Trim(Me.txtSearch.Text)) & "*'")
                bFoundFlag = APDetailRecordSet.NoMatch
            End If

            If Me.cboSearch.SelectedIndex = 4 Or (b1 And bFoundFlag) Then
                ' Numeric text is matched against spamount. Any other text is matched against
                ' spAmtDesc, so searching for DELETE finds the marker rows stored with an amount
                ' of 0.
                If IsNumeric(txtSearch.Text) Then
                    APDetailRecordSet.FindFirst("spamount" & " like '" & GobalFn1.fnt_TailorSingleQuote(Trim(Me.txtSearch.Text)) & "*'")
                Else
                    APDetailRecordSet.FindFirst("spamtdesc" & " like '" & GobalFn1.fnt_TailorSingleQuote(Trim(Me.txtSearch.Text)) & "*'")
                End If
                bFoundFlag = APDetailRecordSet.NoMatch
            End If

            ' With index 1 to 4 only the chosen search sets the flag. With index 0 the flag comes
            ' from the last search that ran.
            If bFoundFlag Then
                MsgBox("No match found, please try another item.", MsgBoxStyle.Exclamation, "Record Not Found")
            Else
                ' FindFirst has moved the recordset to the match, and its bookmark is what
                ' Reflesh_DGV looks for among the grid row Tags.
                Reflesh_DGV(APDetailRecordSet.Bookmark)
            End If
        End If
        Logger.GetInstance.WriteLog("cmdSearch_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Order matters here. The connection strings are set before any refresh. The header row is
    ''' loaded before the labels and smTxType are read from it. The grid is bound before Cal_Total,
    ''' which updates the header row that tblAPHeader is positioned on. The header fields are read
    ''' without an EOF check, so an APHeader row for sgCurFileName must exist.
    ''' </summary>
    Private Sub frmMaintenance_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Logger.GetInstance.WriteLog("frmMaintenance_Load start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' All four ADODC controls use the same ACMASTER.MDB database through
        ' clsDBHelper.GetConnectString.
        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("ACMASTER.MDB", "YOUR_DB_PASSWORD")
        tblTmp.ConnectionString = clsDBHelper.GetConnectString("ACMASTER.MDB", "YOUR_DB_PASSWORD")
        tblImportRptHeader.ConnectionString = clsDBHelper.GetConnectString("ACMASTER.MDB", "YOUR_DB_PASSWORD")
        tblImportRptDetail.ConnectionString = clsDBHelper.GetConnectString("ACMASTER.MDB", "YOUR_DB_PASSWORD")

        Me.cboSearch.SelectedIndex = 0
        tblAPHeader.RecordSource = "select * from APHeader where fpfilename = '" & GobalFn1.fnt_TailorSingleQuote(ModAPmain.sgCurFileName) & "'"
        clsDBHelper.ADODCRefresh(tblAPHeader)

        lblFileName.Text = ModAPmain.sgCurFileName
        lblCode.Text = tblAPHeader.Recordset.Fields("fpPayCode").Value
        lblTxType.Text = tblAPHeader.Recordset.Fields("fpTxTypeDesc").Value
        ' The first two characters of fpPayCode become the transaction type; a pay code starting
        ' with 08 gives "08". The import routines refuse to run while this value is empty, and
        ' IsValidTxRec requires a reference only when it is "08".
        smTxType = Mid(tblAPHeader.Recordset.Fields("fpPayCode").Value, 1, 2)
        lblACNo.Text = tblAPHeader.Recordset.Fields("fptmpacno").Value
        lblACName.Text = tblAPHeader.Recordset.Fields("fpcompname").Value
        lblRef.Text = tblAPHeader.Recordset.Fields("fpref").Value
        ' The full pay code is shared through ModAPmain for use outside this form.
        ModAPmain.sgCurTxType = tblAPHeader.Recordset.Fields("fpPayCode").Value
        APDetailSql = "select * from APDetail where SPFILENAME = '" & GobalFn1.fnt_TailorSingleQuote(ModAPmain.sgCurFileName) & "' order by SpAutoSeq ASC"

        ' This recordset stays open for the life of the form and is closed in CloseDBConnection.
        APDetailRecordSet = clsDBHelper.GetDAORecordset(APDetailSql)

        BindGridView(APDetailRecordSet)


        ' The report tables are bound in full. The import routines add rows to ImportRptDetail and
        ' fill the current row of ImportRptHeader through these controls.
        tblImportRptHeader.RecordSource = "select * from ImportRptHeader"
        tblImportRptDetail.RecordSource = "select * from ImportRptDetail"

        Cal_Total()

        ' BATCH stays disabled while this form is open; FormClosed enables it again and turns
        ' IMPORT off.
        MDIfrmAPMain.MenuEnable("BATCH", False)
        ' TASK_INQUIRE opens the batch read-only. Every editing button is disabled and the IMPORT menu
        ' is left off.
        If nmTask = TASK_INQUIRE Then
            fraButtons.Enabled = False
            cmdAdd.Enabled = False
            cmdEdit.Enabled = False
            cmdDelete.Enabled = False
            cmdDuplicate.Enabled = False
            cmdDelAmt.Enabled = False
            Me.Text = "AutoCash Instruction Maintenance - Enquire"
        Else
            MDIfrmAPMain.MenuEnable("IMPORT", True)

        End If
        Logger.GetInstance.WriteLog("frmMaintenance_Load end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Scans the grid rows in order and compares each Tag, the bookmark stored by BindGridView,
    ''' with the given bookmark. On the first match it makes the SptmpACNo cell current, scrolls
    ''' that row to the top and selects it. If no row matches, the grid is left as it was.
    ''' </summary>
    Private Sub Reflesh_DGV(ByVal bookMark As Object)
        Dim i As Integer = 0
        For i = 0 To dgvAmount.Rows.Count - 1
            Dim bm As Object = dgvAmount.Rows(i).Tag
            ' Bookmarks are compared by content rather than by reference, because the Tag and the
            ' recordset's Bookmark are separate objects.
            If CompareByteArr(bm, bookMark) Then
                dgvAmount.CurrentCell = dgvAmount.Rows(i).Cells("SptmpACNo")
                dgvAmount.FirstDisplayedScrollingRowIndex = i
                dgvAmount.Rows(i).Selected = True
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Returns False when either array is Nothing or the lengths differ. Otherwise it compares
    ''' element by element and stops at the first difference, so {1,0,0,0} against {1,0,0,0} gives
    ''' True and {1,0,0,0} against {2,0,0,0} gives False.
    ''' </summary>
    Private Function CompareByteArr(b1() As Byte, b2() As Byte) As Boolean
        If IsNothing(b1) OrElse IsNothing(b2) Then Return False

        Dim bEqualFlag As Boolean = False
        If b1.Length <> b2.Length Then
            bEqualFlag = False
        Else
            bEqualFlag = True
            For j As Integer = 0 To b1.Length - 1
                If b1(j) <> b2(j) Then
                    bEqualFlag = False
                    Exit For
                End If
            Next
        End If

        Return bEqualFlag
    End Function

    ''' <summary>
    ''' Runs two aggregate queries through tblTmp: the sum and count of the batch's rows, then the
    ''' count of rows whose spAmtDesc is DELETE. It shows all three and writes them into the header
    ''' row as FPTXCOUNT, FPTXAMT and FPDELAMTCNT. For example, rows of 100.50, 200.00 and DELETE,
    ''' which is stored as 0, give 300.50, a count of 3 and a DELETE count of 1.
    ''' </summary>
    Private Sub Cal_Total()
        Dim vAmount As Double 'Database NULL will mess up the operation

        tblTmp.RecordSource = "select sum(spamount) as total, count(*) as cnt from APDetail where spfilename = '" & GobalFn1.fnt_TailorSingleQuote(ModAPmain.sgCurFileName) & "'"

        clsDBHelper.ADODCRefresh(tblTmp)

        ' SUM over no rows returns Null, so an empty batch shows 0.00.
        If IsDBNull(tblTmp.Recordset.Fields("total").Value) Then
            vAmount = 0
        Else
            vAmount = tblTmp.Recordset.Fields("total").Value
        End If

        ' 1234567.5 is shown as "1,234,567.50". The "##0.00" ending keeps at least "0.00" for a
        ' zero total.
        lblTotalAmt.Text = VB6.Format(vAmount, "#,###,###,###,##0.00")

        ' Show total 
        Dim vCount As Short = tblTmp.Recordset.Fields("cnt").Value
        lblTotalCnt.Text = CStr(vCount)

        ' tblTmp is reused for the second query, so the first query's values must be read before
        ' this RecordSource change.
        tblTmp.RecordSource = "select count(*) as DelAmtCnt from APDetail where spfilename = '" & GobalFn1.fnt_TailorSingleQuote(ModAPmain.sgCurFileName) & "' and spAmtDesc = 'DELETE' "
        clsDBHelper.ADODCRefresh(tblTmp)
        Dim vDelAmtCount As Short = tblTmp.Recordset.Fields("DelAmtCnt").Value
        lblDelAmtCnt.Text = CStr(vDelAmtCount)

        ' The header row is positioned by Load's query, so this writes the totals of the current
        ' batch. The refresh after Update reloads the row.
        tblAPHeader.Recordset.Fields("FPTXCOUNT").Value = vCount
        tblAPHeader.Recordset.Fields("FPTXAMT").Value = vAmount
        tblAPHeader.Recordset.Fields("FPDELAMTCNT").Value = vDelAmtCount
        tblAPHeader.Recordset.Update()
        clsDBHelper.ADODCRefresh(tblAPHeader)

    End Sub

    ''' <summary>
    ''' Imports a text file of comma-separated quoted fields. DecomposeHdrRec parses the first line
    ''' as the header, and the user may continue past a mismatched transaction type or header.
    ''' DecomposeTxRec parses and validates each later line. Valid lines are appended to APDetail,
    ''' and rejected lines go to ImportRptDetail with their reasons. A summary with the counts and a
    ''' status goes into ImportRptHeader, the grid and totals are refreshed, and frmImportRpt is
    ''' shown.
    ''' </summary>
    Public Sub ImportTXTfile(ByVal sFileName As String)
        Logger.GetInstance.WriteLog("ImportTXTfile start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        ' With On Error Resume Next, a runtime error on one line does not stop the import. The
        ' loop logs Err.Description at the start of the next pass and clears it.
        On Error Resume Next

        Dim sRecFound As Boolean
        Dim sBuffer As String
        Dim sHdrFileName As String
        Dim sCode As String
        Dim sACNo As String
        Dim sACName As String
        Dim sRef As String
        Dim sRejReason As String
        Dim sAcNumber As String
        Dim sAmount As String
        Dim sDef As String

        Dim nCnt1 As Short
        Dim nCnt2 As Short


        ' smTxType is empty only if Load did not get a pay code from the header row.
        If String.IsNullOrEmpty(smTxType) Then
            MsgBox("Transaction type mismatch and cannot proceed further.")
            Exit Sub
        End If
        ' Every import routine uses file number 1, and each exit after FileOpen closes it.
        FileOpen(1, sFileName, OpenMode.Input)

        Dim vNewBuffer As String = LineInput(1)

        If DecomposeHdrRec(vNewBuffer, sHdrFileName, sCode, sACNo, sACName, sRef, sRejReason) = False Then
            MsgBox(sRejReason, MsgBoxStyle.Exclamation, "Import Data")
            FileClose(1)
            Exit Sub
        End If

        ' Only codes 08, 20 and 22 are accepted. IsValidHdrRec's message names them Direct Debit,
        ' Sundry Credit and Salary Credit.
        If sCode <> "08" And sCode <> "20" And sCode <> "22" Then
            MsgBox("Transaction type is invalid. ", MsgBoxStyle.Exclamation, "Import Data")
            FileClose(1)
            Exit Sub
        End If

        ' Codes are compared with Val, so "08" and "8" count as equal. A code that differs asks
        ' whether to continue. A matching code leads instead to a comparison of the header fields
        ' with the labels. Both prompts default to No.
        If Val(sCode) <> Val(lblCode.Text) Then
            If MsgBox("Transaction type mismatch. Proceed or not?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Import Data") = MsgBoxResult.No Then
                FileClose(1)
                Exit Sub
            End If
        Else
            ' The reference is upper-cased before it is compared with lblRef; the other fields are
            ' only trimmed.
            If Trim(sHdrFileName) <> lblFileName.Text Or Trim(sACNo) <> lblACNo.Text Or Trim(sACName) <> lblACName.Text Or
           UCase(Trim(sRef)) <> lblRef.Text Then
                If MsgBox("Header Record is incorrect. Proceed or not?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Import Data") = MsgBoxResult.No Then
                    FileClose(1)
                    Exit Sub
                End If
            End If
        End If
        ' ImportRptDetail is emptied first, so the report shows only the rejects from this import.
        ClearImportRptDetailTable()
        clsDBHelper.ADODCRefresh(tblImportRptHeader)
        clsDBHelper.ADODCRefresh(tblImportRptDetail)

        nCnt1 = 0
        nCnt2 = 0
        Do While Not EOF(1)
            If Err.Number <> 0 Then
                Logger.GetInstance.WriteLog(Err.Description, LogType.Error, "", "", "", EntryStatus.PROCESS, "")
                Err.Clear()
            End If
            sBuffer = LineInput(1)
            ' DecomposeTxRec ends by calling IsValidTxRec, so a False result covers both a bad
            ' format and bad content, and sRejReason says which.
            sRecFound = DecomposeTxRec(sBuffer, sAcNumber, sACName, sAmount, sDef, sRejReason)

            If sRecFound Then
                nCnt1 = nCnt1 + 1
                If Not APDetailRecordSet.EOF Then APDetailRecordSet.MoveLast()
                APDetailRecordSet.AddNew()
                APDetailRecordSet.Fields("spfilename").Value = ModAPmain.sgCurFileName
                APDetailRecordSet.Fields("spacname").Value = sACName
                APDetailRecordSet.Fields("sptmpacno").Value = sAcNumber
                ' sAcNumber has the form BBB-RRR-account. For "004-123-456789" the bank is "004"
                ' (characters 1–3), the branch is "123" (5–7) and the account is "456789" (from
                ' 9).
                APDetailRecordSet.Fields("spbankcode").Value = Mid(sAcNumber, 1, 3)
                APDetailRecordSet.Fields("spbranchcode").Value = Mid(sAcNumber, 5, 3)
                APDetailRecordSet.Fields("spacno").Value = Trim(Mid(sAcNumber, 9, 31))
                ' A DELETE amount is stored as 0, with the word kept in spAmtDesc. Any other
                ' amount has already passed IsValidTxRec, so CDec("1500.25") gives 1500.25.
                If sAmount = "DELETE" Then
                    APDetailRecordSet.Fields("spamount").Value = 0
                Else
                    APDetailRecordSet.Fields("spamount").Value = CDec(sAmount)
                End If
                APDetailRecordSet.Fields("spAmtDesc").Value = sAmount

                APDetailRecordSet.Fields("sppayref").Value = sDef
                APDetailRecordSet.Update()

                If Not APDetailRecordSet.EOF Then APDetailRecordSet.MoveNext()
            Else
                nCnt2 = nCnt2 + 1
                If Not tblImportRptDetail.Recordset.EOF Then tblImportRptDetail.Recordset.MoveLast()
                tblImportRptDetail.Recordset.AddNew()
                tblImportRptDetail.Recordset.Fields("LineNo").Value = nCnt1 + nCnt2 + 1
                ' The values are cut to the report table's widths: 50 characters for the number,
                ' amount and reference, and 140 for the name.
                tblImportRptDetail.Recordset.Fields("ACNo").Value = Strings.Left(Trim(sAcNumber), 50)
                tblImportRptDetail.Recordset.Fields("ACName").Value = Strings.Left(Trim(sACName), 140)
                tblImportRptDetail.Recordset.Fields("Amount").Value = Strings.Left(Trim(sAmount), 50)
                tblImportRptDetail.Recordset.Fields("Reference").Value = Strings.Left(Trim(sDef), 50)
                tblImportRptDetail.Recordset.Fields("RejectReason").Value = sRejReason
                tblImportRptDetail.Recordset.Update()

                If Not tblImportRptDetail.EOF Then tblImportRptDetail.Recordset.MoveNext()
            End If
        Loop
        FileClose(1)

        Dim sFile As String
        Dim nPos As Short

        sFile = sFileName 'Preserving the original file name
        ' Each pass drops everything up to and including the first backslash. When no backslash is
        ' left, nPos is 0, Mid(sFile, 1) keeps the rest and the loop ends. "C:\in\pay.txt" becomes
        ' "in\pay.txt" and then "pay.txt".
        Do
            nPos = InStr(1, sFile, "\")
            sFile = Mid(sFile, nPos + 1)
        Loop While nPos > 0

        ' These values go into the row tblImportRptHeader is positioned on; no AddNew is called
        ' for the header.
        tblImportRptHeader.Recordset.Fields("BatchID").Value = lblFileName.Text
        tblImportRptHeader.Recordset.Fields("BatchName").Value = lblRef.Text
        tblImportRptHeader.Recordset.Fields("BatchACNo").Value = lblACNo.Text
        tblImportRptHeader.Recordset.Fields("BatchACName").Value = lblACName.Text
        tblImportRptHeader.Recordset.Fields("TxType").Value = lblTxType.Text
        tblImportRptHeader.Recordset.Fields("TotalCount").Value = nCnt1 + nCnt2

        tblImportRptHeader.Recordset.Fields("InsertCount").Value = nCnt1
        tblImportRptHeader.Recordset.Fields("RejectCount").Value = nCnt2
        tblImportRptHeader.Recordset.Fields("ImportDateTime").Value = Now
        tblImportRptHeader.Recordset.Fields("ImportFileName").Value = sFile
        tblImportRptHeader.Recordset.Fields("ImportBy").Value = ModAPmain.sgCurUserID
        ' Status 1 means no rejects, and this includes a file with no detail lines. Status 2 means
        ' there were both inserts and rejects. Status 3 means rejects only. For example, 5 and 0
        ' give 1, 5 and 2 give 2, and 0 and 3 give 3 with "No valid record".
        If nCnt2 = 0 Then
            tblImportRptHeader.Recordset.Fields("Status").Value = 1 'Success
        ElseIf nCnt1 > 0 And nCnt2 > 0 Then
            tblImportRptHeader.Recordset.Fields("Status").Value = 2 'Success with exceptions
        Else
            tblImportRptHeader.Recordset.Fields("Status").Value = 3 'Error
            tblImportRptHeader.Recordset.Fields("RejectReason").Value = "No valid record"
        End If
        tblImportRptHeader.Recordset.Update()

        clsDBHelper.ADODCRefresh(tblImportRptHeader)
        clsDBHelper.ADODCRefresh(tblImportRptDetail)

        APDetailRecordSet.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

        MDIfrmAPMain.Message("The number of records imported = " & nCnt1)

        ' The grid is rebuilt from the recordset so the new rows show, and CalculateTotal writes
        ' the new count and amount to the header row.
        BindGridView(APDetailRecordSet)
        CalculateTotal()

        Dim frmImportRpt As New frmImportRpt()
        frmImportRpt.Display()

        Logger.GetInstance.WriteLog("ImportTXTfile end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Imports a plain fixed-width file. The header line is sliced into Header_Record, and only its
    ''' pay code is checked against the batch, with an option to continue on a mismatch. Each detail
    ''' line is sliced into Detail_Record, turned into an account number, amount and reference, and
    ''' validated with IsValidTxRec. Accepted and rejected lines, the report header and the refresh
    ''' are handled as in ImportTXTfile.
    ''' </summary>
    Public Sub ImportDHBfile(ByVal sFileName As String)
        Logger.GetInstance.WriteLog("ImportDHBfile start ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        On Error Resume Next
        Dim FP_REC As Header_Record
        Dim SP_REC As Detail_Record
        Dim sBuffer As String
        Dim sACNoX As String
        Dim Ok_OK As Boolean
        Dim sAmount1 As String
        Dim sRejReason As String

        Dim nCnt1 As Short
        Dim nCnt2 As Short

        If String.IsNullOrEmpty(smTxType) Then
            MsgBox("Transaction type mismatch and cannot proceed further.")
            Exit Sub
        End If
        FileOpen(1, sFileName, OpenMode.Input)

        sBuffer = LineInput(1)
        ' Header positions: code at 1, bank at 2–4, branch at 5–7, account at 8–38, pay code at
        ' 39–41, reference at 42–53, date at 54–61, medium at 62, file name at 63–70, counts and
        ' amounts at 71–105, and the name from 106 to the end.
        FP_REC.FP_CODE = Mid(sBuffer, 1, 1)
        FP_REC.FP_BKNO = Mid(sBuffer, 2, 3)
        FP_REC.FP_BRNO = Mid(sBuffer, 5, 3)
        FP_REC.FP_ACNO = Mid(sBuffer, 8, 31)
        FP_REC.PY_CD = Mid(sBuffer, 39, 3)
        FP_REC.FP_REF = Mid(sBuffer, 42, 12)
        FP_REC.P_DATEX = Mid(sBuffer, 54, 8)
        FP_REC.I_MED = Mid(sBuffer, 62, 1)
        FP_REC.FLNAM = Mid(sBuffer, 63, 8)

        'CN_CT, CN_AMT, OVF_CT, OVR_AMT unused, supplied by user
        FP_REC.CN_CT = Mid(sBuffer, 71, 5)
        FP_REC.CN_AMT = Mid(sBuffer, 76, 11)
        FP_REC.OVF_CT = Mid(sBuffer, 87, 7)
        FP_REC.OVR_AMT = Mid(sBuffer, 94, 12)

        FP_REC.FP_ACNAM = Mid(sBuffer, 106)

        ' The pay code is compared with Val, so "022" matches a batch code of "22".
        If Val(CStr(FP_REC.PY_CD)) <> Val(lblCode.Text) Then
            If MsgBox("Transaction type mismatch. Proceed or not?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Import Data") = MsgBoxResult.No Then
                FileClose(1)
                Exit Sub
            End If
        End If

        ClearImportRptDetailTable()
        clsDBHelper.ADODCRefresh(tblImportRptHeader)
        clsDBHelper.ADODCRefresh(tblImportRptDetail)
        nCnt1 = 0
        nCnt2 = 0

        While Not EOF(1)

            If Err.Number <> 0 Then
                Logger.GetInstance.WriteLog(Err.Description, LogType.Error, "", "", "", EntryStatus.PROCESS, "")
                Err.Clear()
            End If

            sBuffer = LineInput(1)

            SP_REC.SP_CODE = Mid(sBuffer, 1, 1)
            SP_REC.PAY_ID = Mid(sBuffer, 2, 12)
            SP_REC.SP_ACNAM = Mid(sBuffer, 14, 140)
            SP_REC.SP_BKNO = Mid(sBuffer, 154, 3)
            SP_REC.SP_BRNO = Mid(sBuffer, 157, 3)
            SP_REC.SP_ACNO = Mid(sBuffer, 160, 31)
            SP_REC.PAY_AMT = Mid(sBuffer, 191, 10)
            SP_REC.SP_P_DATE = Mid(sBuffer, 201, 4)
            SP_REC.PAY_IDC = Mid(sBuffer, 205, 6)
            SP_REC.SP_REF = Mid(sBuffer, 211)
            SP_REC.FILLER = Space(40)

            ' Builds the same BBB-RRR-account shape that IsValidTxRec checks. The 31-character
            ' account slice is trimmed by IsValidTxRec before its length is measured.
            sACNoX = CStr(SP_REC.SP_BKNO) & "-" & CStr(SP_REC.SP_BRNO) & "-" & CStr(SP_REC.SP_ACNO)
            ' PAY_AMT is ten digits with two implied decimals: the first eight are whole units and
            ' the last two are cents. For example, "0000123450" becomes CDec("00001234") = 1234,
            ' then "1234" & "." & "50" gives "1234.50". CDec drops the leading zeros. A field that
            ' is not a number, such as DELETE, is checked as it stands.
            sAmount1 = Trim(CStr(SP_REC.PAY_AMT))
            sAmount1 = CStr(CDec(Mid(CStr(SP_REC.PAY_AMT) & "", 1, 8))) & "." & Mid(CStr(SP_REC.PAY_AMT) & "", 9, 2)
            ' The reference is the 12-character PAY_ID joined to the 6-character PAY_IDC, so it
            ' can be at most 18 characters, which is the limit IsValidTxRec applies.
            Ok_OK = IsValidTxRec(sACNoX, CStr(SP_REC.SP_ACNAM), sAmount1, Trim(CStr(SP_REC.PAY_ID) & CStr(SP_REC.PAY_IDC)), sRejReason)

            If Ok_OK Then

                If Not APDetailRecordSet.EOF Then APDetailRecordSet.MoveLast()
                APDetailRecordSet.AddNew()
                APDetailRecordSet.Fields("spfilename").Value = ModAPmain.sgCurFileName
                ' The name and the account parts are stored as sliced, without trimming.
                APDetailRecordSet.Fields("spacname").Value = CStr(SP_REC.SP_ACNAM) & ""
                APDetailRecordSet.Fields("sptmpacno").Value = CStr(SP_REC.SP_BKNO) & "-" & CStr(SP_REC.SP_BRNO) & "-" & CStr(SP_REC.SP_ACNO)

                APDetailRecordSet.Fields("spbankcode").Value = CStr(SP_REC.SP_BKNO) & ""
                APDetailRecordSet.Fields("spbranchcode").Value = CStr(SP_REC.SP_BRNO) & ""
                APDetailRecordSet.Fields("spacno").Value = CStr(SP_REC.SP_ACNO) & ""
                ' IsNumeric on the whole 10-character field chooses the path. A numeric field is
                ' split into 8 whole digits and 2 cents. Any other text, such as DELETE, is stored
                ' trimmed with an amount of 0.
                If IsNumeric(CStr(SP_REC.PAY_AMT) & "") Then
                    APDetailRecordSet.Fields("spAmtDesc").Value = CStr(CDec(Mid(CStr(SP_REC.PAY_AMT), 1, 8))) & "." & Mid(CStr(SP_REC.PAY_AMT), 9, 2)
                    APDetailRecordSet.Fields("spAmount").Value = CDec(APDetailRecordSet.Fields("spAmtDesc").Value)
                Else
                    APDetailRecordSet.Fields("spAmtDesc").Value = Trim(CStr(SP_REC.PAY_AMT) & "")
                    APDetailRecordSet.Fields("spAmount").Value = 0
                End If

                APDetailRecordSet.Fields("sppayref").Value = Trim(CStr(SP_REC.PAY_ID) & CStr(SP_REC.PAY_IDC))
                APDetailRecordSet.Update()
                If Not APDetailRecordSet.EOF Then APDetailRecordSet.MoveNext()

                nCnt1 = nCnt1 + 1
            Else
                nCnt2 = nCnt2 + 1

                If Not tblImportRptDetail.Recordset.EOF Then tblImportRptDetail.Recordset.MoveLast()
                tblImportRptDetail.Recordset.AddNew()
                tblImportRptDetail.Recordset.Fields("LineNo").Value = nCnt1 + nCnt2 + 1
                tblImportRptDetail.Recordset.Fields("ACNo").Value = Strings.Left(Trim(sACNoX), 50)
                tblImportRptDetail.Recordset.Fields("ACName").Value = Strings.Left(Trim(CStr(SP_REC.SP_ACNAM)), 140)
                ' The rejected amount is shown with the same split, so "0000123450" appears as
                ' "1234.50".
                tblImportRptDetail.Recordset.Fields("Amount").Value =
                Strings.Left(Trim(CStr(CDec(Mid(CStr(SP_REC.PAY_AMT) & "", 1, 8))) & "." & Mid(CStr(SP_REC.PAY_AMT) & "", 9, 2)), 50)
                tblImportRptDetail.Recordset.Fields("Reference").Value = Strings.Left(Trim(CStr(SP_REC.PAY_ID) & CStr(SP_REC.PAY_IDC)), 50)
                tblImportRptDetail.Recordset.Fields("RejectReason").Value = sRejReason
                tblImportRptDetail.Recordset.Update()
                If Not tblImportRptDetail.EOF Then tblImportRptDetail.Recordset.MoveNext()
            End If
        End While

        FileClose(1)

        Dim sFile As String
        Dim nPos As Short

        sFile = sFileName 'Preserving the original file name
        Do
            nPos = InStr(1, sFile, "\")
            sFile = Mid(sFile, nPos + 1)
        Loop While nPos > 0

        tblImportRptHeader.Recordset.Fields("BatchID").Value = lblFileName.Text
        tblImportRptHeader.Recordset.Fields("BatchName").Value = lblRef.Text
        tblImportRptHeader.Recordset.Fields("BatchACNo").Value = lblACNo.Text
        tblImportRptHeader.Recordset.Fields("BatchACName").Value = lblACName.Text
        tblImportRptHeader.Recordset.Fields("TxType").Value = lblTxType.Text
        tblImportRptHeader.Recordset.Fields("TotalCount").Value = nCnt1 + nCnt2

        tblImportRptHeader.Recordset.Fields("InsertCount").Value = nCnt1
        tblImportRptHeader.Recordset.Fields("RejectCount").Value = nCnt2
        tblImportRptHeader.Recordset.Fields("ImportDateTime").Value = Now
        tblImportRptHeader.Recordset.Fields("ImportFileName").Value = sFile
        tblImportRptHeader.Recordset.Fields("ImportBy").Value = ModAPmain.sgCurUserID
        If nCnt2 = 0 Then
            tblImportRptHeader.Recordset.Fields("Status").Value = 1 'Success
        ElseIf nCnt1 > 0 And nCnt2 > 0 Then
            tblImportRptHeader.Recordset.Fields("Status").Value = 2 'Success with exceptions
        Else
            tblImportRptHeader.Recordset.Fields("Status").Value = 3 'Error
            tblImportRptHeader.Recordset.Fields("RejectReason").Value = "No valid record"
        End If
        tblImportRptHeader.Recordset.Update()

        clsDBHelper.ADODCRefresh(tblImportRptHeader)
        clsDBHelper.ADODCRefresh(tblImportRptDetail)

        MDIfrmAPMain.Message("The number of records imported = " & nCnt1)
        APDetailRecordSet.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

        BindGridView(APDetailRecordSet)
        CalculateTotal()

        Dim frmImportRpt As New frmImportRpt()
        frmImportRpt.Display()

        Logger.GetInstance.WriteLog("ImportDHBfile end ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Works like ImportDHBfile, but AUTO3DES.clsDes first decrypts the input into aptemp.tmp in
    ''' the application folder, and the import reads that file. The temporary file is deleted after
    ''' the loop, or when the user cancels at the transaction-type prompt. A wait cursor is shown
    ''' from decryption until the file is closed.
    ''' </summary>
    Public Sub ImportPAYfile(ByVal sFileName As String)
        Logger.GetInstance.WriteLog("ImportPAYfile start ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        On Error Resume Next
        Dim FP_REC As Header_Record
        Dim SP_REC As Detail_Record
        Dim sBuffer As String
        Dim sDecFile As String
        Dim Ok_OK As Boolean
        Dim sReturnCode As Short
        Dim sRejReason As String

        Dim nCnt1 As Short
        Dim nCnt2 As Short

        If String.IsNullOrEmpty(smTxType) Then
            MsgBox("Transaction type mismatch and cannot proceed further.")
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' The temporary file has a fixed name, so each import writes over the previous one.
        sDecFile = My.Application.Info.DirectoryPath & "\aptemp.tmp"

        Logger.GetInstance.WriteLog("AUTO3DES.clsDes.decrypt start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        Dim objclsDes As New AUTO3DES.clsDes
        ' decrypt returns a code that is compared with clsDes.RC_OK. Each known failure code has
        ' its own message, and anything else is reported as a system error.
        sReturnCode = objclsDes.decrypt(sFileName, sDecFile, "YOUR_DES_KEY")

        Logger.GetInstance.WriteLog("AUTO3DES.clsDes.decrypt end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

        ' On failure no file has been opened, so only the cursor needs restoring.
        If sReturnCode <> AUTO3DES.clsDes.RC_OK Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Select Case sReturnCode
                Case AUTO3DES.clsDes.RC_SOURCE_NOT_FOUND
                    MsgBox("source file not found.")
                Case AUTO3DES.clsDes.RC_SOURCE_INVALID
                    MsgBox("source file invalid.")
                Case AUTO3DES.clsDes.RC_DEST_PATH_NOT_FOUND
                    MsgBox("destination file path not found.")
                Case Else
                    MsgBox("system error.")
            End Select

            Exit Sub
        End If

        FileOpen(1, sDecFile, OpenMode.Input)

        sBuffer = LineInput(1)

        FP_REC.FP_CODE = Mid(sBuffer, 1, 1)
        FP_REC.FP_BKNO = Mid(sBuffer, 2, 3)
        FP_REC.FP_BRNO = Mid(sBuffer, 5, 3)
        FP_REC.FP_ACNO = Mid(sBuffer, 8, 31)
        FP_REC.PY_CD = Mid(sBuffer, 39, 3)
        FP_REC.FP_REF = Mid(sBuffer, 42, 12)
        FP_REC.P_DATEX = Mid(sBuffer, 54, 8)
        FP_REC.I_MED = Mid(sBuffer, 62, 1)
        FP_REC.FLNAM = Mid(sBuffer, 63, 8)

        'CN_CT, CN_AMT, OVF_CT, OVR_AMT unused, supplied by user
        FP_REC.CN_CT = Mid(sBuffer, 71, 5)
        FP_REC.CN_AMT = Mid(sBuffer, 76, 11)
        FP_REC.OVF_CT = Mid(sBuffer, 87, 7)
        FP_REC.OVR_AMT = Mid(sBuffer, 94, 12)

        FP_REC.FP_ACNAM = Mid(sBuffer, 106)

        If Val(CStr(FP_REC.PY_CD)) <> Val(lblCode.Text) Then
            If MsgBox("Transaction type mismatch. Proceed or not?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Import Data") = MsgBoxResult.No Then
                FileClose(1)
                ' Dir returns a non-empty name only when the file exists, so Kill runs only when
                ' the file is there.
                If Dir(sDecFile, FileAttribute.Normal) <> "" Then Kill(sDecFile)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
        End If

        ClearImportRptDetailTable()
        clsDBHelper.ADODCRefresh(tblImportRptHeader)
        clsDBHelper.ADODCRefresh(tblImportRptDetail)
        nCnt1 = 0
        nCnt2 = 0

        While Not EOF(1)

            If Err.Number <> 0 Then
                Logger.GetInstance.WriteLog(Err.Description, LogType.Error, "", "", "", EntryStatus.PROCESS, "")
                Err.Clear()
            End If


            sBuffer = LineInput(1)

            SP_REC.SP_CODE = Mid(sBuffer, 1, 1)
            SP_REC.PAY_ID = Mid(sBuffer, 2, 12)
            SP_REC.SP_ACNAM = Mid(sBuffer, 14, 140)
            SP_REC.SP_BKNO = Mid(sBuffer, 154, 3)
            SP_REC.SP_BRNO = Mid(sBuffer, 157, 3)
            SP_REC.SP_ACNO = Mid(sBuffer, 160, 31)
            SP_REC.PAY_AMT = Mid(sBuffer, 191, 10)
            SP_REC.SP_P_DATE = Mid(sBuffer, 201, 4)
            SP_REC.PAY_IDC = Mid(sBuffer, 205, 6)
            SP_REC.SP_REF = Mid(sBuffer, 211)
            SP_REC.FILLER = Space(40)

            Dim sName, sAcNumber, sAmount, sDef As String
            sName = CStr(SP_REC.SP_ACNAM) & ""
            sAcNumber = CStr(SP_REC.SP_BKNO) & "-" & CStr(SP_REC.SP_BRNO) & "-" & CStr(SP_REC.SP_ACNO)
            sAmount = Trim(CStr(SP_REC.PAY_AMT))
            ' Same 8-and-2 split as ImportDHBfile: "0000123450" becomes "1234.50" for validation.
            sAmount = CStr(CDec(Mid(CStr(SP_REC.PAY_AMT) & "", 1, 8))) & "." & Mid(CStr(SP_REC.PAY_AMT) & "", 9, 2)
            sDef = Trim(CStr(SP_REC.PAY_ID) & CStr(SP_REC.PAY_IDC))
            Ok_OK = IsValidTxRec(sAcNumber, sName, sAmount, sDef, sRejReason)

            If Ok_OK Then
                If Not APDetailRecordSet.EOF Then APDetailRecordSet.MoveLast()
                APDetailRecordSet.AddNew()
                APDetailRecordSet.Fields("spfilename").Value = ModAPmain.sgCurFileName

                APDetailRecordSet.Fields("spacname").Value = CStr(SP_REC.SP_ACNAM) & ""
                APDetailRecordSet.Fields("sptmpacno").Value = CStr(SP_REC.SP_BKNO) & "-" & CStr(SP_REC.SP_BRNO) & "-" & CStr(SP_REC.SP_ACNO)

                APDetailRecordSet.Fields("spbankcode").Value = CStr(SP_REC.SP_BKNO) & ""
                APDetailRecordSet.Fields("spbranchcode").Value = CStr(SP_REC.SP_BRNO) & ""
                APDetailRecordSet.Fields("spacno").Value = CStr(SP_REC.SP_ACNO) & ""
                If IsNumeric(CStr(SP_REC.PAY_AMT) & "") Then
                    APDetailRecordSet.Fields("spAmtDesc").Value = CStr(CDec(Mid(CStr(SP_REC.PAY_AMT) & "", 1, 8))) & "." & Mid(CStr(SP_REC.PAY_AMT) & "", 9, 2)
                    APDetailRecordSet.Fields("spAmount").Value = CDec(APDetailRecordSet.Fields("spAmtDesc").Value)
                Else
                    APDetailRecordSet.Fields("spAmtDesc").Value = Trim(CStr(SP_REC.PAY_AMT) & "")
                    APDetailRecordSet.Fields("spAmount").Value = 0
                End If

                APDetailRecordSet.Fields("sppayref").Value = Trim(CStr(SP_REC.PAY_ID) & CStr(SP_REC.PAY_IDC))
                APDetailRecordSet.Update()
                If Not APDetailRecordSet.EOF Then APDetailRecordSet.MoveNext()

                nCnt1 = nCnt1 + 1
            Else
                nCnt2 = nCnt2 + 1

                If Not tblImportRptDetail.Recordset.EOF Then tblImportRptDetail.Recordset.MoveLast()
                tblImportRptDetail.Recordset.AddNew()
                tblImportRptDetail.Recordset.Fields("LineNo").Value = nCnt1 + nCnt2 + 1
                tblImportRptDetail.Recordset.Fields("ACNo").Value = Strings.Left(Trim(sAcNumber), 50)
                tblImportRptDetail.Recordset.Fields("ACName").Value = Strings.Left(Trim(CStr(SP_REC.SP_ACNAM)), 140)
                ' Unlike ImportDHBfile, this joins the text first and then applies CDec to the
                ' whole string. "0000123450" becomes "00001234.50", which is 1234.5, and the
                ' report shows "1234.5".
                tblImportRptDetail.Recordset.Fields("Amount").Value =
                    Strings.Left(CStr(CDec(Trim(Mid(CStr(SP_REC.PAY_AMT) & "", 1, 8)) & "." & Mid(CStr(SP_REC.PAY_AMT) & "", 9, 2))), 50)
                tblImportRptDetail.Recordset.Fields("Reference").Value = Strings.Left(Trim(CStr(SP_REC.PAY_ID) & CStr(SP_REC.PAY_IDC)), 50)
                tblImportRptDetail.Recordset.Fields("RejectReason").Value = sRejReason
                tblImportRptDetail.Recordset.Update()
                If Not tblImportRptDetail.EOF Then tblImportRptDetail.Recordset.MoveNext()
            End If

        End While

        FileClose(1)
        ' The decrypted copy is removed as soon as reading ends, before the report tables are
        ' written.
        If Dir(sDecFile, FileAttribute.Normal) <> "" Then Kill(sDecFile)
        Me.Cursor = System.Windows.Forms.Cursors.Default

        Dim sFile As String
        Dim nPos As Short

        sFile = sFileName 'Preserving the original file name
        Do
            nPos = InStr(1, sFile, "\")
            sFile = Mid(sFile, nPos + 1)
        Loop While nPos > 0

        tblImportRptHeader.Recordset.Fields("BatchID").Value = lblFileName.Text
        tblImportRptHeader.Recordset.Fields("BatchName").Value = lblRef.Text
        tblImportRptHeader.Recordset.Fields("BatchACNo").Value = lblACNo.Text
        tblImportRptHeader.Recordset.Fields("BatchACName").Value = lblACName.Text
        tblImportRptHeader.Recordset.Fields("TxType").Value = lblTxType.Text
        tblImportRptHeader.Recordset.Fields("TotalCount").Value = nCnt1 + nCnt2

        tblImportRptHeader.Recordset.Fields("InsertCount").Value = nCnt1
        tblImportRptHeader.Recordset.Fields("RejectCount").Value = nCnt2
        tblImportRptHeader.Recordset.Fields("ImportDateTime").Value = Now
        tblImportRptHeader.Recordset.Fields("ImportFileName").Value = sFile
        tblImportRptHeader.Recordset.Fields("ImportBy").Value = ModAPmain.sgCurUserID
        If nCnt2 = 0 Then
            tblImportRptHeader.Recordset.Fields("Status").Value = 1 'Success
        ElseIf nCnt1 > 0 And nCnt2 > 0 Then
            tblImportRptHeader.Recordset.Fields("Status").Value = 2 'Success with exceptions
        Else
            tblImportRptHeader.Recordset.Fields("Status").Value = 3 'Error
            tblImportRptHeader.Recordset.Fields("RejectReason").Value = "No valid record"
        End If
        tblImportRptHeader.Recordset.Update()

        clsDBHelper.ADODCRefresh(tblImportRptHeader)
        clsDBHelper.ADODCRefresh(tblImportRptDetail)

        APDetailRecordSet.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

        MDIfrmAPMain.Message("The number of records imported = " & nCnt1)
        ' Cal_Total works on tblTmp and tblAPHeader, not on the grid, so running it before
        ' BindGridView gives the same totals.
        CalculateTotal()
        BindGridView(APDetailRecordSet)

        Dim frmImportRpt As New frmImportRpt()
        frmImportRpt.Display()

        Logger.GetInstance.WriteLog("ImportPAYfile end ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

    End Sub

    ''' <summary>
    ''' Imports a fixed-width file into a batch whose code is 08. The header must start with three
    ''' blanks and carry a valid yyyyMMdd creation date. The header's account and name are compared
    ''' with the batch, and the user may continue past a mismatch. Every detail line is appended
    ''' without IsValidTxRec and without report rows. The shown count includes only lines that
    ''' raised no runtime error.
    ''' </summary>
    Public Sub ImportCGUDDfile(ByVal sFileName As String)
        Logger.GetInstance.WriteLog("ImportCGUDDfile start ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        If String.IsNullOrEmpty(smTxType) Then
            MsgBox("Transaction type mismatch and cannot proceed further.")
            Exit Sub
        End If

        ' On Error Resume Next starts after the transaction-type check, so that check behaves as
        ' in the other routines.
        On Error Resume Next
        Dim sBuffer As String
        Dim sDummy1 As String
        Dim sDummy2 As String
        Dim sDummy3 As String
        Dim sCreationDate As String
        Dim sDummy4 As String
        Dim sDummy5 As String
        Dim sProductId As String
        Dim sDummy7X As String
        Dim sBankCodeX As String
        Dim sBranCodeX As String
        Dim sACNumberX As String
        Dim sACNameX As String
        Dim sDesc As String
        Dim sAmount As String

        Dim nCnt1 As Short

        FileOpen(1, sFileName, OpenMode.Input)

        sBuffer = LineInput(1)
        ' Header positions: three blank characters at 1–3, creation date at 10–17, product id at
        ' 42–53, bank at 62–64, branch at 65–67, account at 68–98, and name at 99–238.
        sDummy1 = Mid(sBuffer, 1, 3)
        sDummy2 = Mid(sBuffer, 4, 3)
        sDummy3 = Mid(sBuffer, 7, 3)
        sCreationDate = Mid(sBuffer, 10, 8)
        sDummy4 = Mid(sBuffer, 18, 18)
        sDummy5 = Mid(sBuffer, 36, 6)
        sProductId = Mid(sBuffer, 42, 12)
        sDummy7X = Mid(sBuffer, 54, 8)
        sBankCodeX = Mid(sBuffer, 62, 3)
        sBranCodeX = Mid(sBuffer, 65, 3)
        sACNumberX = Mid(sBuffer, 68, 31)
        sACNameX = Mid(sBuffer, 99, 140)


        If Trim(lblCode.Text) <> "08" Then
            MsgBox("Transaction type mismatch", vbExclamation, MT_TXTYPE_MISMATCH)
            FileClose(1)
            Exit Sub
        End If

        If Trim(sDummy1) <> "" Then
            MsgBox("Header record invalid", MsgBoxStyle.Exclamation, "Invalid File Format")
            FileClose(1)
            Exit Sub
        End If

        ' The eight date digits are split into yyyy/MM/dd before being formatted and checked with
        ' IsDate, so a non-date such as "ABCDEFGH" stops the import.
        If Not IsDate(clsUtilities.FormatDateStandard(Strings.Left(sCreationDate, 4) & "/" & Mid(sCreationDate, 5, 2) & "/" & Mid(sCreationDate, 7, 2),
                                                 clsUtilities.DateFormatType.yyyyMMdd, "/")) Then
            MsgBox("Header record invalid", MsgBoxStyle.Exclamation, "Invalid File Format")
            FileClose(1)
            Exit Sub
        End If

        ' Built in the same BBB-RRR-account shape as lblACNo. Both sides are trimmed, so padding
        ' after the account does not cause a mismatch.
        sACNumberX = sBankCodeX & "-" & sBranCodeX & "-" & sACNumberX
        If Trim(sACNumberX) <> Trim(lblACNo.Text) Then
            If MsgBox("Batch A/C number (" & sACNumberX & ") not match. Proceed or not?",
                      MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "A/C number Mismatch") = MsgBoxResult.No Then
                FileClose(1)
                Exit Sub
            End If
        End If

        If Trim(sACNameX) <> Trim(lblACName.Text) Then
            If MsgBox("Batch A/C name (" & sACNameX & ")  not match. Proceed or not?",
                      MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "A/C number Mismatch") = MsgBoxResult.No Then
                FileClose(1)
                Exit Sub
            End If
        End If

        nCnt1 = 0
        Dim sBankCode As String
        Dim sBranCode As String
        Dim sACNumber As String
        Dim sHolderID As String
        Dim sTxCode As String
        Dim sBankCode2 As String
        Dim sBranCode2 As String
        Dim sACNumber2 As String
        Dim sHolderID2 As String

        While Not EOF(1)
            If Err.Number <> 0 Then
                Logger.GetInstance.WriteLog(Err.Description, LogType.Error, "", "", "", EntryStatus.PROCESS, "")
                Err.Clear()
            End If
            'Hardcode on the field positions
            sBuffer = LineInput(1)
            ' Detail positions: bank at 1–3, branch at 4–6, account at 7–37, holder name at
            ' 38–177, transaction code at 178–179, amount at 180–190, a second bank, branch,
            ' account and name at 191–367, and description at 368–385.
            sBankCode = Mid(sBuffer, 1, 3)
            sBranCode = Mid(sBuffer, 4, 3)
            sACNumber = Mid(sBuffer, 7, 31)
            sHolderID = Mid(sBuffer, 38, 140)
            sTxCode = Mid(sBuffer, 178, 2)
            sAmount = Mid(sBuffer, 180, 11)
            sBankCode2 = Mid(sBuffer, 191, 3)
            sBranCode2 = Mid(sBuffer, 194, 3)
            sACNumber2 = Mid(sBuffer, 197, 31)
            sHolderID2 = Mid(sBuffer, 228, 140)
            sDesc = Mid(sBuffer, 368, 18)

            If Not APDetailRecordSet.EOF Then APDetailRecordSet.MoveLast()
            APDetailRecordSet.AddNew()
            APDetailRecordSet.Fields("spfilename").Value = ModAPmain.sgCurFileName
            APDetailRecordSet.Fields("spacname").Value = sHolderID
            APDetailRecordSet.Fields("sptmpacno").Value = sBankCode & "-" & sBranCode & "-" & sACNumber

            APDetailRecordSet.Fields("spbankcode").Value = sBankCode
            APDetailRecordSet.Fields("spbranchcode").Value = sBranCode
            APDetailRecordSet.Fields("spacno").Value = sACNumber
            If IsNumeric(sAmount) Then
                ' The 11-digit amount has two implied decimals, and the leading zeros stay in the
                ' text. "00000012345" becomes "000000123.45" in spAmtDesc and 123.45 in spAmount.
                APDetailRecordSet.Fields("spAmtDesc").Value = Mid(sAmount, 1, 9) & "." & Mid(sAmount, 10, 2)
                APDetailRecordSet.Fields("spAmount").Value = CDec(APDetailRecordSet.Fields("spAmtDesc").Value)
            Else
                APDetailRecordSet.Fields("spAmtDesc").Value = Trim(sAmount)
                APDetailRecordSet.Fields("spAmount").Value = 0
            End If
            ' The 18-character description becomes the payment reference.
            APDetailRecordSet.Fields("sppayref").Value = Trim(sDesc)
            APDetailRecordSet.Update()

            APDetailRecordSet.MoveNext()

            ' Err is cleared only at the top of the loop, so a non-zero value here means some step
            ' for this line failed, and the line is not counted.
            If Err.Number = 0 Then nCnt1 = nCnt1 + 1

        End While

        FileClose(1)

        APDetailRecordSet.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
        MDIfrmAPMain.Message("The number of records imported = " & nCnt1)
        CalculateTotal()
        BindGridView(APDetailRecordSet)

        Logger.GetInstance.WriteLog("ImportCGUDDfile end ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    'By entering a batch ID, copy the records from the selected batch to
    'current batch and recal the total amount and count.
    Public Sub ImportBatch(ByVal sBatchID As String)
        ' Works in four steps through the TEMPDETAIL staging table: empty it, copy in the source
        ' batch's rows, relabel them with the current file name, and insert them into APDETAIL.
        ' The imported count is the change in lblTotalCnt across Cal_Total; 10 rows before and 25
        ' after reports 15. If sBatchID is the current batch, its rows are copied into itself and
        ' the count doubles. Any exception is shown and logged.
        Logger.GetInstance.WriteLog("ImportBatch start ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Try


            Dim dbEngine As DAO.DBEngine
            Dim dbACMASTER As DAO.Database
            Dim nRecIns As Short

            dbEngine = New DAO.DBEngine
            ' Opens acmaster.mdb in the application folder with its own DAO engine, not exclusive
            ' and not read-only.
            dbACMASTER = dbEngine.OpenDatabase(My.Application.Info.DirectoryPath & "\acmaster.mdb", False, False, "MS Access;PWD=YOUR_DB_PASSWORD")

            ' Emptying TEMPDETAIL first means only this batch's rows are staged.
            dbACMASTER.Execute("DELETE FROM TEMPDETAIL")
            ' Assume that the APDetail is error free.
            dbACMASTER.Execute("INSERT INTO TEMPDETAIL SELECT * FROM APDETAIL WHERE APDETAIL.spFileName = '" & GobalFn1.fnt_TailorSingleQuote(sBatchID) & "'")
            dbACMASTER.Execute("UPDATE TEMPDETAIL SET spFileName = '" & GobalFn1.fnt_TailorSingleQuote(ModAPmain.sgCurFileName) & "'")
            ' SELECT * copies every column, so TEMPDETAIL must have the same column layout as
            ' APDETAIL.
            dbACMASTER.Execute("INSERT INTO APDETAIL SELECT * FROM TEMPDETAIL")

            ' The SQL inserts are not visible through the old recordset, so it is closed and
            ' rebuilt from APDetailSql.
            clsDBHelper.CloseDAORecordSet(APDetailRecordSet)
            APDetailRecordSet = clsDBHelper.GetDAORecordset(APDetailSql)
            APDetailRecordSet.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' lblTotalCnt still holds the count from the last Cal_Total, so it gives the count
            ' before the copy.
            nRecIns = CShort(lblTotalCnt.Text)
            Cal_Total()
            nRecIns = CShort(lblTotalCnt.Text) - nRecIns

            BindGridView(APDetailRecordSet)
            MDIfrmAPMain.Message("The number of records imported = " & nRecIns)

            If Not dbACMASTER Is Nothing Then
                dbACMASTER.Close()
                dbACMASTER = Nothing
            End If

            dbEngine = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Logger.GetInstance.WriteLog("ImportBatch:" + ex.ToString(), LogType.Error, "", "", "", EntryStatus.PROCESS, "")

        End Try

        Logger.GetInstance.WriteLog("ImportBatch end ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the recordset: one row per record in recordset order, collected in an
    ''' array and added with a single AddRange. Cells 4 and 5 are left empty. The bookmark stored in
    ''' each Tag links the row back to its record for UpdateRec and Reflesh_DGV.
    ''' </summary>
    Private Sub BindGridView(ByVal adoRS As DAO.Recordset)
        Logger.GetInstance.WriteLog("BindGridView start ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        dgvAmount.AutoGenerateColumns = False
        dgvAmount.Rows.Clear()

        If adoRS IsNot Nothing Then

            Dim i As Integer = 0
            ' A DAO recordset's RecordCount covers only the rows it has visited, so MoveLast is
            ' needed first to get the full count for sizing the array.
            If Not adoRS.EOF Then adoRS.MoveLast()
            ' An empty recordset gives an upper bound of -1, which is an empty array, and nothing
            ' is added.
            Dim strRows2(adoRS.RecordCount - 1) As DataGridViewRow
            If adoRS.RecordCount > 0 Then
                adoRS.MoveFirst()
                While Not adoRS.EOF
                    Dim rowChild As New DataGridViewRow
                    rowChild.CreateCells(dgvAmount)
                    rowChild.Cells(0).Value = adoRS.Fields("SpFileName").Value
                    rowChild.Cells(1).Value = adoRS.Fields("SpCode").Value
                    rowChild.Cells(2).Value = adoRS.Fields("SpPayID").Value
                    rowChild.Cells(3).Value = adoRS.Fields("SpACName").Value
                    rowChild.Cells(6).Value = adoRS.Fields("SpAcNo").Value
                    rowChild.Cells(7).Value = adoRS.Fields("SptmpACNo").Value
                    rowChild.Cells(8).Value = adoRS.Fields("SpAmtDesc").Value
                    rowChild.Cells(9).Value = adoRS.Fields("spAmount").Value
                    rowChild.Cells(10).Value = adoRS.Fields("SpPayRef").Value
                    rowChild.Cells(11).Value = adoRS.Fields("SpRef").Value
                    ' The bookmark is a byte array; Reflesh_DGV compares it by content.
                    rowChild.Tag = adoRS.Bookmark
                    strRows2(i) = rowChild
                    i += 1
                    adoRS.MoveNext()
                End While
                dgvAmount.Rows.AddRange(strRows2)
            End If
        End If
        Logger.GetInstance.WriteLog("BindGridView end ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    ''' <summary>
    ''' Writes what frmInputTxn passes for the open batch: Add (1) and Duplicate (5) add a row,
    ''' Edit (2) changes and Delete (3) removes the row selected in the grid. sACNo has the form
    ''' BBB-RRR-account; a DELETE amount is stored as 0 with the word kept in spAmtDesc.
    ''' </summary>
    Public Sub UpdateRec(ByVal nAction As Short, ByVal sACName As String, ByVal sACNo As String, ByVal sAmount As String, ByVal sRef As String)
        Logger.GetInstance.WriteLog("UpdateRec start, action:" & nAction, LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        ' Add and Duplicate start a new record tagged with the current file name. Edit and Delete
        ' first move the recordset to the selected grid row through its bookmark. The click
        ' handlers checked that a row was selected.
        If nAction = ACTION_ADD Or nAction = ACTION_DUPLICATE Then
            APDetailRecordSet.AddNew()
            APDetailRecordSet.Fields("spfilename").Value = ModAPmain.sgCurFileName
        Else
            APDetailRecordSet.Bookmark = dgvAmount.SelectedRows(0).Tag
            If nAction = ACTION_DELETE Then
                ' A DAO Delete takes effect at once without Update, which is why the field block
                ' below is skipped for Delete.
                APDetailRecordSet.Delete()
            Else
                APDetailRecordSet.Edit()
            End If
        End If
        If nAction <> ACTION_DELETE Then
            With APDetailRecordSet
                .Fields("spacname").Value = sACName
                .Fields("sptmpacno").Value = sACNo
                ' Same BBB-RRR-account split as the text import: "004-123-456789" gives "004",
                ' "123" and "456789".
                .Fields("spbankcode").Value = Mid(sACNo, 1, 3)
                .Fields("spbranchcode").Value = Mid(sACNo, 5, 3)
                .Fields("spacno").Value = Trim(Mid(sACNo, 9, 31))
                ' For example, "250" is stored as 250. DELETE is stored as 0D so that the numeric
                ' column still gets a value.
                .Fields("spamount").Value = If(sAmount = "DELETE", 0D, CDec(sAmount))
                .Fields("spAmtDesc").Value = sAmount
                .Fields("sppayref").Value = sRef
                .Update()
            End With
        End If
        ' The grid is rebuilt and the header totals are rewritten after every action, including
        ' Delete.
        BindGridView(APDetailRecordSet)
        Cal_Total()
        Logger.GetInstance.WriteLog("UpdateRec end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    ''' <summary>
    ''' The "Delete Amount" button: removes the batch's rows whose amount is the word DELETE.
    ''' </summary>
    Private Sub cmdDelAmt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The confirmation defaults to No.
        If MsgBox(MC_CONFIRM_DEL_AMT, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MT_CONFIRM_DEL_AMT) = MsgBoxResult.No Then
            Exit Sub
        End If
        Logger.GetInstance.WriteLog("cmdDelAmt_Click, action:" & ACTION_DEL_AMT, LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        ' Removes every row of the batch whose spAmtDesc is exactly DELETE, which are the rows
        ' stored with an amount of 0. The file name and marker are passed as parameters.
        clsDBHelper.ExecuteCommand("DELETE FROM APDETAIL WHERE SPFILENAME = ? AND spAmtDesc = ?", ModAPmain.sgCurFileName, "DELETE")
        ' The rows were deleted by SQL, so the recordset is rebuilt before rebinding. Cal_Total
        ' then shows 0 in lblDelAmtCnt.
        clsDBHelper.CloseDAORecordSet(APDetailRecordSet)
        APDetailRecordSet = clsDBHelper.GetDAORecordset(APDetailSql)
        BindGridView(APDetailRecordSet)
        Cal_Total()
    End Sub

    ''' <summary>
    ''' Public entry point to Cal_Total; the import routines use it too.
    ''' </summary>
    Public Sub CalculateTotal()
        Cal_Total()
    End Sub

    ''' <summary>
    ''' Reverses Load's menu changes, then closes the data controls and the recordset.
    ''' </summary>
    Private Sub frmMaintenance_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MDIfrmAPMain.MenuEnable("IMPORT", False)
        MDIfrmAPMain.MenuEnable("BATCH", True)
        CloseDBConnection()
        Logger.GetInstance.WriteLog("frmMaintenance_Form is closed ", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub

    Private Sub CloseDBConnection()
        clsDBHelper.CloseAdodc(tblAPHeader)
        clsDBHelper.CloseAdodc(tblImportRptDetail)
        clsDBHelper.CloseAdodc(tblImportRptHeader)
        clsDBHelper.CloseAdodc(tblTmp)
        clsDBHelper.CloseDAORecordSet(APDetailRecordSet)

    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets typing replace the previous search.
    ''' </summary>
    Private Sub txtSearch_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.Enter
        Me.txtSearch.SelectionStart = 0
        Me.txtSearch.SelectionLength = Len(Me.txtSearch.Text)
    End Sub


    ''' <summary>
    ''' Empties the whole ImportRptDetail table, not just the rows for this batch.
    ''' </summary>
    Private Sub ClearImportRptDetailTable()
        Logger.GetInstance.WriteLog("frmMaintenance.ClearImportRptDetailTable() start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim sSql As String
        sSql = "DELETE FROM ImportRptDetail"
        clsDBHelper.DAOExecute(sSql)
        Logger.GetInstance.WriteLog("frmMaintenance.ClearImportRptDetailTable() end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub


    ''' <summary>
    ''' Checks a header in a fixed order and stops at the first failure, which it reports in
    ''' sRejReason. The pay code must be 08, 20 or 22. The account must look like BBB-RRR-account
    ''' with a numeric 3-digit bank and a numeric account part of 6 to 31 characters. The name may
    ''' be 1 to 140 characters and the batch name 1 to 25, and every character of both must pass
    ''' fnt01_CheckValidChar.
    ''' </summary>
    Private Function IsValidHdrRec(ByVal sFileName As String, ByVal sPaycode As String, ByVal sACNumber As String, ByVal sACName As String,
                                    ByVal sBatchName As String, ByRef sRejReason As String) As Boolean
        Dim bOk As Boolean

        bOk = False
        sPaycode = Trim(sPaycode)
        If Not (sPaycode = "08" Or sPaycode = "20" Or sPaycode = "22") Then
            sRejReason = "Invalid Transaction Type (08-Direct Debit, 20-Sundry Credit, 22-Salary Credit)"
            IsValidHdrRec = bOk
            Exit Function
        End If

        'Get the 3 sections of A/C no
        sACNumber = Trim(sACNumber)
        Dim sBankCode As String = Mid(sACNumber, 1, 3)
        Dim sBranCode As String = Mid(sACNumber, 5, 3)
        Dim sACNum As String = Mid(sACNumber, 9)

        ' A/C Number Validation
        If sACNumber = "" Then 'Must be provided
            sRejReason = "Missing A/C Number"
            IsValidHdrRec = bOk
            Exit Function
        End If

        ' Dashes are required at positions 4 and 8, as in "004-123-456789". The branch digits
        ' between them are not checked.
        If Mid(sACNumber, 4, 1) <> "-" Or Mid(sACNumber, 8, 1) <> "-" Then 'Proper format?
            sRejReason = "Invalid A/C Number Format"
            IsValidHdrRec = bOk
            Exit Function
        End If

        If (Len(sBankCode) <> 3) Or (Not IsNumeric(sBankCode)) Then 'Proper format?
            sRejReason = "Invalid A/C Number (Bank code)"
            IsValidHdrRec = bOk
            Exit Function
        End If

        ' IsNumeric also accepts signs, decimal points and exponents. IsValidTxRec uses isNumber
        ' instead, which accepts digits only.
        If Len(sACNum) < 6 Or Len(sACNum) > 31 Or
           (Not IsNumeric(sACNum)) Then
            sRejReason = "Invalid A/C Number"
            IsValidHdrRec = bOk
            Exit Function
        End If

        ' A/C Name Validation
        sACName = Trim(sACName)
        If sACName = "" Then
            sRejReason = "Missing A/C Name"
            IsValidHdrRec = bOk
            Exit Function
        End If

        If Len(sACName) > 140 Then
            sRejReason = "A/C Name is longer than 140 characters"
            IsValidHdrRec = bOk
            Exit Function
        End If

        Dim i As Short
        For i = 1 To Len(sACName)
            If Not ModAP1.fnt01_CheckValidChar(Asc(Mid(sACName, i, 1))) Then
                sRejReason = "Invalid A/C Name (The " & Chr(34) & Mid(sACName, i, 1) & Chr(34) & " character is not acceptable"
                IsValidHdrRec = bOk
                Exit Function
            End If
        Next

        ' Batch Name (Reference) Validation
        sBatchName = Trim(sBatchName)
        If sBatchName = "" Then
            sRejReason = "Missing Batch Name"
            IsValidHdrRec = bOk
            Exit Function
        End If

        If Len(sBatchName) > 25 Then
            sRejReason = "Batch Name is longer than 25 characters"
            IsValidHdrRec = bOk
            Exit Function
        End If

        For i = 1 To Len(sBatchName)
            If Not ModAP1.fnt01_CheckValidChar(Asc(Mid(sBatchName, i, 1))) Then
                sRejReason = "Invalid Batch Name (The " & Chr(34) & Mid(sBatchName, i, 1) & Chr(34) & " character is not acceptable"
                IsValidHdrRec = bOk
                Exit Function
            End If
        Next

        bOk = True

        IsValidHdrRec = bOk
    End Function

    ''' <summary>
    ''' Returns True only if every character is a digit according to Char.IsDigit. An empty string
    ''' also returns True because the loop never runs. IsValidTxRec checks lengths before relying on
    ''' it.
    ''' </summary>
    Public Function isNumber(ByVal str As String) As Boolean
        Dim charArray() As Char = str.ToCharArray()
        Dim i As Integer
        For i = 0 To str.Length - 1
            If Not Char.IsDigit(charArray(i)) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Unlike IsValidHdrRec, this collects problems from four groups and joins them with "; ": the
    ''' account (first failure only), the name, the amount and the reference. It returns True only
    ''' when no reason is left. For example, account "12-345-678" with amount "0" gives "Invalid A/C
    ''' Number Format; Amount cannot be zero".
    ''' </summary>
    Private Function IsValidTxRec(ByVal sACNumber As String, ByVal sACName As String, ByVal sAmount As String, ByVal sRef As String, ByRef sRejReason As String) As Boolean
        Dim sMsg As String
        sMsg = ""
        sRejReason = ""

        sACNumber = Trim(sACNumber)
        ' For "004-123-456789", the bank is "004", the branch is "123" and the account part is
        ' "456789".
        Dim sBankCode As String = Mid(sACNumber, 1, 3)
        Dim sBranCode As String = Mid(sACNumber, 5, 3)
        Dim sACNum As String = Mid(sACNumber, 9)

        ' A/C Number Validation
        If sACNumber = "" Then 'Must be provided
            sRejReason = "Missing A/C Number"
        ElseIf Mid(sACNumber, 4, 1) <> "-" Or Mid(sACNumber, 8, 1) <> "-" Then 'Proper format?
            sRejReason = "Invalid A/C Number Format"
        ElseIf (Len(sBankCode) <> 3) Or (Not isNumber(sBankCode)) Then 'Proper format?
            sRejReason = "Invalid A/C Number (Bank code)"
        ElseIf Len(sACNum) < 6 Or Len(sACNum) > 31 Or
            (Not isNumber(sACNum)) Then
            sRejReason = "Invalid A/C Number"
        End If

        ' A/C Name Validation
        sACName = Trim(sACName)
        If sACName = "" Then
            sMsg = "Missing A/C Name"
        ElseIf Len(sACName) > 140 Then
            sMsg = "A/C Name is longer than 140 characters"
        End If

        Dim i As Short
        ' The character check runs after the empty and length checks and replaces their message
        ' when it finds a bad character.
        For i = 1 To Len(sACName)
            If Not ModAP1.fnt01_CheckValidChar(Asc(Mid(sACName, i, 1))) Then
                sMsg = "Invalid A/C Name (" & Chr(34) & Mid(sACName, i, 1) & Chr(34) & " char is not acceptable)"
                Exit For
            End If
        Next

        If sMsg <> "" Then
            If sRejReason = "" Then
                sRejReason = sMsg
            Else
                sRejReason = sRejReason & "; " & sMsg
            End If
        End If

        sMsg = ""
        sAmount = Trim(sAmount)

        ' Checked in this order: empty, the DELETE marker (accepted), not numeric, zero, above
        ' 99,999,999.99, below 0.01. "-5" passes the zero and maximum checks and fails the last
        ' one with "Amount is lesser than 0.01".
        If sAmount = "" Then
            sMsg = "Missing Amount"
        ElseIf sAmount = "DELETE" Then
            ' The DELETE marker is stored with an amount of 0, for "Delete Amount" to remove.
        ElseIf Not IsNumeric(sAmount) Then
            sMsg = "Invalid Amount"
        ElseIf CDec(sAmount) = 0 Then
            sMsg = "Amount cannot be zero"
        ElseIf CDec(sAmount) > 99999999.99 Then
            sMsg = "Amount is greater than 99,999,999.99"
        ElseIf CDec(sAmount) < 0.01 Then
            sMsg = "Amount is lesser than 0.01"
        End If

        If sMsg <> "" Then
            If sRejReason = "" Then
                sRejReason = sMsg
            Else
                sRejReason = sRejReason & "; " & sMsg
            End If
        End If

        sMsg = ""
        sRef = Trim(sRef)
        ' A non-empty reference is limited to 18 characters. The character check after the length
        ' check replaces the length message if it finds a bad character.
        If sRef <> "" Then
            If Len(sRef) > 18 Then
                sMsg = "Reference is longer than 18 characters"
            End If

            For i = 1 To Len(sRef)
                If Not ModAP1.fnt01_CheckValidChar(Asc(Mid(sRef, i, 1))) Then
                    sMsg = "Invalid Reference (" & Chr(34) & Mid(sRef, i, 1) & Chr(34) & " char is not acceptable)"
                    Exit For
                End If
            Next

        End If

        ' The reference may be left out except when the batch type is 08.
        If sRef = "" And smTxType = "08" Then
            sMsg = "Missing ""Debtor's Reference"""
        End If

        If sMsg <> "" Then
            If sRejReason = "" Then
                sRejReason = sMsg
            Else
                sRejReason = sRejReason & "; " & sMsg
            End If
        End If
        If sRejReason = "" Then
            IsValidTxRec = True
        Else
            IsValidTxRec = False
        End If
    End Function

    ''' <summary>
    ''' Parses a line of four double-quoted fields separated by commas: account, name, amount and
    ''' reference. Spaces around the quotes and commas are allowed. Each value is trimmed, and the
    ''' name and reference are upper-cased. For example, "004-123-456789" , "abc
    ''' trading","100.00","inv1" gives ACNo 004-123-456789, name ABC TRADING, amount 100.00 and
    ''' reference INV1. Any break in the pattern returns False with "Invalid record format ". Text
    ''' after the fourth closing quote is ignored. Valid layouts are then checked by IsValidTxRec.
    ''' </summary>
    Public Function DecomposeTxRec(ByVal sLine As String, ByRef sACNo As String, ByRef sACName As String, ByRef sAmount As String,
                                    ByRef sDef As String, ByRef sRejReason As String) As Boolean
        Dim bFound As Boolean
        Dim nPos As Short
        'Remove unwanted spaces. Most likely trailing spcs
        Dim sErrMsg As String
        sErrMsg = ""
        sRejReason = ""

        ' The outputs are reset at the start, so on a format failure only the fields parsed before
        ' it have values. ImportTXTfile writes those values to the reject report.
        bFound = False
        sACNo = ""
        sACName = ""
        sAmount = ""
        sDef = ""

        sLine = Trim(sLine)
        ' Chr(34) is the double quote and Chr(44) is the comma. A value ends at the next double
        ' quote, so a value cannot contain one.
        If Strings.Left(sLine, 1) <> Chr(34) Then
            sRejReason = "Invalid record format "
            DecomposeTxRec = bFound
            Exit Function
        End If
        sLine = Mid(sLine, 2)
        nPos = InStr(1, sLine, Chr(34))
        If nPos = 0 Then
            sRejReason = "Invalid record format "
            DecomposeTxRec = bFound
            Exit Function
        End If

        sACNo = Trim(Mid(sLine, 1, nPos - 1))
        sLine = Mid(sLine, nPos + 1)
        sLine = Trim(sLine)

        If Strings.Left(sLine, 1) <> Chr(44) Then
            sRejReason = "Invalid record format "
            DecomposeTxRec = bFound
            Exit Function
        End If

        sLine = Trim(Mid(sLine, 2))
        If Strings.Left(sLine, 1) <> Chr(34) Then
            sRejReason = "Invalid record format "
            DecomposeTxRec = bFound
            Exit Function
        End If
        sLine = Trim(Mid(sLine, 2))
        nPos = InStr(1, sLine, Chr(34))
        If nPos = 0 Then
            sRejReason = "Invalid record format "
            DecomposeTxRec = bFound
            Exit Function
        End If
        sACName = Trim(Mid(sLine, 1, nPos - 1))
        sACName = UCase(sACName)
        sLine = Mid(sLine, nPos + 1)
        sLine = Trim(sLine)

        If Strings.Left(sLine, 1) <> Chr(44) Then
            sRejReason = "Invalid record format "
            DecomposeTxRec = bFound
            Exit Function
        End If

        sLine = Trim(Mid(sLine, 2))
        If Strings.Left(sLine, 1) <> Chr(34) Then
            sRejReason = "Invalid record format "
            DecomposeTxRec = bFound
            Exit Function
        End If
        sLine = Trim(Mid(sLine, 2))
        nPos = InStr(1, sLine, Chr(34))
        If nPos = 0 Then
            sRejReason = "Invalid record format "
            DecomposeTxRec = bFound
            Exit Function
        End If

        sAmount = Trim(Mid(sLine, 1, nPos - 1))

        sLine = Mid(sLine, nPos + 1)
        sLine = Trim(sLine)

        If Strings.Left(sLine, 1) <> Chr(44) Then
            sRejReason = "Invalid record format "
            DecomposeTxRec = bFound
            Exit Function
        End If

        sLine = Trim(Mid(sLine, 2))
        If Strings.Left(sLine, 1) <> Chr(34) Then
            sRejReason = "Invalid record format "
            DecomposeTxRec = bFound
            Exit Function
        End If
        sLine = Trim(Mid(sLine, 2))
        nPos = InStr(1, sLine, Chr(34))
        If nPos = 0 Then
            sRejReason = "Invalid record format "
            DecomposeTxRec = bFound
            Exit Function
        End If
        sDef = Trim(Mid(sLine, 1, nPos - 1))
        sDef = UCase(sDef)
        bFound = IsValidTxRec(sACNo, sACName, sAmount, sDef, sRejReason)

        DecomposeTxRec = bFound
    End Function

    ''' <summary>
    ''' Parses five double-quoted, comma-separated header fields: file name, pay code, account
    ''' number, account name and reference. The values are trimmed but not upper-cased and not
    ''' validated, since validation is left to the caller. Any break in the pattern returns False
    ''' with "Invalid header record format ".
    ''' </summary>
    Public Function DecomposeHdrRec(ByVal sLine As String, ByRef sFileName As String, ByRef sPaycode As String, ByRef sACNo As String,
                                     ByRef sACName As String, ByRef sRef As String, ByRef sRejReason As String) As Boolean
        Dim nPos As Short
        'Remove unwanted spaces. Most likely trailing spcs
        Dim sErrMsg As String
        sErrMsg = ""
        sRejReason = ""
        sFileName = ""
        sPaycode = ""
        sACNo = ""
        sACName = ""
        sRef = ""
        ' The result is set to False first, so each early Exit Function returns False.
        DecomposeHdrRec = False

        sLine = Trim(sLine)
        If Strings.Left(sLine, 1) <> Chr(34) Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sLine = Mid(sLine, 2)
        nPos = InStr(1, sLine, Chr(34))
        If nPos = 0 Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sFileName = Trim(Mid(sLine, 1, nPos - 1))
        sLine = Mid(sLine, nPos + 1)
        sLine = Trim(sLine)

        If Strings.Left(sLine, 1) <> Chr(44) Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sLine = Trim(Mid(sLine, 2))
        If Strings.Left(sLine, 1) <> Chr(34) Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sLine = Trim(Mid(sLine, 2))
        nPos = InStr(1, sLine, Chr(34))
        If nPos = 0 Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sPaycode = Trim(Mid(sLine, 1, nPos - 1))
        sLine = Mid(sLine, nPos + 1)
        sLine = Trim(sLine)

        If Strings.Left(sLine, 1) <> Chr(44) Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If

        sLine = Trim(Mid(sLine, 2))
        If Strings.Left(sLine, 1) <> Chr(34) Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sLine = Trim(Mid(sLine, 2))
        nPos = InStr(1, sLine, Chr(34))
        If nPos = 0 Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sACNo = Trim(Mid(sLine, 1, nPos - 1))
        sLine = Mid(sLine, nPos + 1)
        sLine = Trim(sLine)

        If Strings.Left(sLine, 1) <> Chr(44) Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sLine = Trim(Mid(sLine, 2))
        If Strings.Left(sLine, 1) <> Chr(34) Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sLine = Trim(Mid(sLine, 2))
        nPos = InStr(1, sLine, Chr(34))
        If nPos = 0 Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sACName = Trim(Mid(sLine, 1, nPos - 1))
        sLine = Mid(sLine, nPos + 1)
        sLine = Trim(sLine)

        If Strings.Left(sLine, 1) <> Chr(44) Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sLine = Trim(Mid(sLine, 2))
        If Strings.Left(sLine, 1) <> Chr(34) Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sLine = Trim(Mid(sLine, 2))
        nPos = InStr(1, sLine, Chr(34))
        If nPos = 0 Then
            sRejReason = "Invalid header record format "
            Exit Function
        End If
        sRef = Trim(Mid(sLine, 1, nPos - 1))

        DecomposeHdrRec = True
    End Function

    ''' <summary>
    ''' The task must be stored before MyBase.Show, because the first Show raises Load, which reads
    ''' nmTask to decide whether editing is enabled. nTask is only read here.
    ''' </summary>
    Public Sub Display(ByRef nTask As Short)
        nmTask = nTask
        MyBase.Show()
    End Sub

    ''' <summary>
    ''' A double-click acts like Edit, when Edit is enabled, and goes through the same selection checks.
    ''' </summary>
    Private Sub dgvAmount_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvAmount.CellMouseDoubleClick
        ' Calling cmdEdit_Click directly reuses its empty-batch and selection checks.
        If cmdEdit.Enabled Then cmdEdit_Click(cmdEdit, New System.EventArgs())
    End Sub
End Class
