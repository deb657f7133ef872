Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' File > Generate File: Display(TASK_GEN_PAY) writes a payment batch as an encrypted .PY2 file,
''' Display(TASK_GEN_CGU) a direct-debit batch as a .CGU file.
''' </summary>
Friend Class frmGenFile
    Inherits System.Windows.Forms.Form

    Dim nmTask As Short 'TASK_GEN_PAY or TASK_GEN_CGU

    Public Sub Display(ByVal nTask As Short)
        nmTask = nTask
        Me.Show()
    End Sub

    Private Sub frmGenFile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(nmTask = TASK_GEN_CGU, "Generate .CGU File", "Generate .PY2 File")
        mskPostDate.Text = VB6.Format(Today, "dd/mm/yyyy")
        Dim rsBatch As ADODB.Recordset
        If nmTask = TASK_GEN_CGU Then
            rsBatch = clsDBHelper.ExecuteCommand("SELECT fpfilename FROM APHEADER WHERE fppaycode = ? ORDER BY fpfilename", "08")
        Else
            rsBatch = clsDBHelper.ExecuteCommand("SELECT fpfilename FROM APHEADER ORDER BY fpfilename")
        End If
        Do While Not rsBatch.EOF
            cboBatchID.Items.Add(rsBatch.Fields("fpfilename").Value)
            rsBatch.MoveNext()
        Loop
        clsDBHelper.CloseRecordset(rsBatch)

        txtPathname.Text = DefaultFolder()
        If cboBatchID.Items.Count > 0 Then cboBatchID.SelectedIndex = 0
    End Sub

    Private Sub cboBatchID_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBatchID.SelectedIndexChanged
        Dim rsHeader As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM APHEADER WHERE fpfilename = ?", cboBatchID.Text)
        lblRef.Text = rsHeader.Fields("fpRef").Value & ""
        lblACNo.Text = rsHeader.Fields("fptmpacno").Value & ""
        lblTxType.Text = rsHeader.Fields("fpTxTypeDesc").Value & ""
        txtFileName.Text = BatchFileName(rsHeader.Fields("fpPayCode").Value & "", cboBatchID.Text) & IIf(nmTask = TASK_GEN_CGU, ".CGU", ".PY2")
        clsDBHelper.CloseRecordset(rsHeader)
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The posting date (dd/mm/yyyy) must be 1 to 30 days ahead and not on a weekend, the folder
    ''' must exist and the file name must not be blank.
    ''' </summary>
    Private Function Validate_Input_OK() As Boolean
        Dim DateInput As Date
        Validate_Input_OK = False
        If cboBatchID.SelectedIndex < 0 Then
            MsgBox(MC_NO_RECORD, MsgBoxStyle.Exclamation, MT_NO_RECORD)
        ElseIf Trim(clsUtilities.FormatMaskClipText(mskPostDate.Text, "/")) = "" Then
            SetErrField(Me.mskPostDate, MC_REQUIRED_FIELD, MT_REQUIRED_FIELD)
        ElseIf Not Date.TryParseExact(mskPostDate.Text, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, DateInput) Then
            SetErrField(Me.mskPostDate, MC_INVALID_DATE, MT_INVALID_DATE)
        ElseIf DateDiff(DateInterval.Day, Today, DateInput) > 30 Or DateDiff(DateInterval.Day, Today, DateInput) <= 0 Then
            MsgBox("Posting Date should be tomorrow or within 30 days!")
        ElseIf Weekday(DateInput) = vbSunday Or Weekday(DateInput) = vbSaturday Then
            MsgBox("Value Date cannot be on Sunday or Saturday!")
        ElseIf Trim(txtPathname.Text) = "" OrElse Not IO.Directory.Exists(txtPathname.Text.Replace("\", IO.Path.DirectorySeparatorChar)) Then
            SetErrField(Me.txtPathname, MC_INVALID_DIR, MT_INVALID_DIR)
        ElseIf Trim(txtFileName.Text) = "" Then
            SetErrField(Me.txtFileName, MC_REQUIRED_FIELD, MT_REQUIRED_FIELD)
        Else
            Validate_Input_OK = True
        End If
    End Function

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        If Not Validate_Input_OK() Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim sFile As String = IO.Path.Combine(txtPathname.Text.Replace("\", IO.Path.DirectorySeparatorChar), Trim(txtFileName.Text))
        Dim sPostDate As String = clsUtilities.FormatMaskClipText(mskPostDate.Text, "/")
        Dim bDone As Boolean
        If nmTask = TASK_GEN_CGU Then
            bDone = GenCGUFile(cboBatchID.Text, sPostDate, sFile)
        Else
            bDone = GenPY2File(cboBatchID.Text, sPostDate, sFile)
        End If
        Me.Cursor = Cursors.Default
        If bDone Then
            MsgBox("File (" & sFile & ") is generated successfully", vbInformation, "Generate File")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The destination folder of SystemParameter; "<DEFAULT>" stands for the DATA folder under the
    ''' application directory.
    ''' </summary>
    Friend Shared Function DefaultFolder() As String
        Dim rsSystem As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT DefDirectory FROM SystemParameter")
        DefaultFolder = rsSystem.Fields("DefDirectory").Value & ""
        clsDBHelper.CloseRecordset(rsSystem)
        If UCase(DefaultFolder) = "<DEFAULT>" Then DefaultFolder = My.Application.Info.DirectoryPath & "\DATA"
    End Function

    ''' <summary>
    ''' Sundry (20) and salary (22) credits are APP files, the others APC files, as frmGenI2File names them.
    ''' </summary>
    Private Shared Function BatchFileName(ByVal sPayCode As String, ByVal sBatchID As String) As String
        Return IIf(Mid(sPayCode, 1, 2) = "20" Or Mid(sPayCode, 1, 2) = "22", "APP", "APC") & sBatchID
    End Function

    ''' <summary>
    ''' Writes the lines to a plain file beside the program, encrypts it into sFile with
    ''' AUTO3DES.clsDes and removes the plain file; False, after its message, when that fails.
    ''' </summary>
    Friend Shared Function WriteEncrypted(ByVal lines As List(Of String), ByVal sFile As String) As Boolean
        Dim sPlainFile As String = My.Application.Info.DirectoryPath & "\gentemp.tmp"
        IO.File.WriteAllLines(sPlainFile, lines)
        Dim objclsDes As New AUTO3DES.clsDes
        Dim sReturnCode As Short = objclsDes.encrypt(sPlainFile, sFile, "YOUR_DES_KEY")
        Kill(sPlainFile)
        If sReturnCode <> AUTO3DES.clsDes.RC_OK Then MsgBox(fnt_DesResultMessage(sReturnCode))
        Return sReturnCode = AUTO3DES.clsDes.RC_OK
    End Function

    Private Sub ShowProgress(ByVal nDone As Integer, ByVal nTotal As Integer)
        ctlProgressBar.Maximum = Math.Max(nTotal, 1)
        ctlProgressBar.Value = Math.Min(nDone, ctlProgressBar.Maximum)
        ctlProgressBar.Visible = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The batch in the fixed-width layout that frmMaintenance.ImportDHBfile and ImportPAYfile read
    ''' (Header_Record, then one Detail_Record per entry; amounts as ten digits with two implied
    ''' decimals, the word DELETE kept), encrypted with AUTO3DES.clsDes. The posting date
    ''' (ddmmyyyy) goes into the header and APHEADER.FPPOSTDATE.
    ''' </summary>
    Public Function GenPY2File(ByVal sBatchID As String, ByVal sPostDate As String, ByVal sFile As String) As Boolean
        Logger.GetInstance.WriteLog("GenPY2File start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim rsHeader As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM APHEADER WHERE fpfilename = ?", sBatchID)
        Dim rsDetail As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM APDETAIL WHERE spfilename = ? ORDER BY SpAutoSeq", sBatchID)
        Dim sFileName As String = BatchFileName(rsHeader.Fields("fpPayCode").Value & "", sBatchID)
        Dim lines As New List(Of String)
        With rsHeader
            lines.Add(Cnv_To_String(.Fields("fpCode").Value & "", 1) & Cnv_To_String(.Fields("fpBankCode").Value & "", 3) &
                      Cnv_To_String(.Fields("fpBranchCode").Value & "", 3) & Cnv_To_String(.Fields("fpAcNo").Value & "", 31) &
                      Cnv_To_String(.Fields("fpPayCode").Value & "", 3) & Cnv_To_String(.Fields("fpRef").Value & "", 12) & Cnv_To_String(sPostDate, 8) &
                      " " & Cnv_To_String(sFileName, 8) & VB6.Format(rsDetail.RecordCount, "00000") & Cnv_To_Stringa(Val(.Fields("fpTxAmt").Value & ""), 11) &
                      VB6.Format(0, "0000000") & Cnv_To_Stringa(0, 12) & .Fields("fpCompName").Value)
        End With
        Do While Not rsDetail.EOF
            With rsDetail
                Dim sPayRef As String = .Fields("SpPayRef").Value & ""
                lines.Add(Cnv_To_String(.Fields("SpCode").Value & "", 1) & Cnv_To_String(Mid(sPayRef, 1, 12), 12) & Cnv_To_String(.Fields("SpACName").Value & "", 140) &
                          Cnv_To_String(.Fields("SpBankCode").Value & "", 3) & Cnv_To_String(.Fields("SpBranchCode").Value & "", 3) &
                          Cnv_To_String(.Fields("SpAcNo").Value & "", 31) & Cnv_To_String(Cnv_To_Stringa(.Fields("SpAmtDesc").Value, 10), 10) &
                          Mid(sPostDate, 1, 4) & Cnv_To_String(Mid(sPayRef, 13, 6), 6) & sPayRef)
                .MoveNext()
            End With
            ShowProgress(lines.Count - 1, rsDetail.RecordCount)
        Loop
        clsDBHelper.CloseRecordset(rsDetail)
        clsDBHelper.CloseRecordset(rsHeader)
        If Not WriteEncrypted(lines, sFile) Then Return False
        clsDBHelper.ExecuteCommand("UPDATE APHEADER SET FPPOSTDATE = ? WHERE fpfilename = ?", sPostDate, sBatchID)
        Logger.GetInstance.WriteLog("GenPY2File end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Return True
    End Function

    ''' <summary>
    ''' A direct-debit batch in the layout frmMaintenance.ImportCGUDDfile reads: a header with the
    ''' creation date (yyyyMMdd), the product ID (the file name) and the batch account and name; a
    ''' detail record per entry with its account, holder, transaction code 08, an eleven-digit
    ''' amount (two implied decimals) and the batch account as the second party. Not encrypted.
    ''' </summary>
    Public Function GenCGUFile(ByVal sBatchID As String, ByVal sPostDate As String, ByVal sFile As String) As Boolean
        Logger.GetInstance.WriteLog("GenCGUFile start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim rsHeader As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM APHEADER WHERE fpfilename = ?", sBatchID)
        Dim rsDetail As ADODB.Recordset = clsDBHelper.ExecuteCommand("SELECT * FROM APDETAIL WHERE spfilename = ? ORDER BY SpAutoSeq", sBatchID)
        Dim sBatchAccount As String = Cnv_To_String(rsHeader.Fields("fpBankCode").Value & "", 3) & Cnv_To_String(rsHeader.Fields("fpBranchCode").Value & "", 3) &
                                      Cnv_To_String(rsHeader.Fields("fpAcNo").Value & "", 31) & Cnv_To_String(rsHeader.Fields("fpCompName").Value & "", 140)
        Dim lines As New List(Of String)
        lines.Add(Space(9) & VB6.Format(Today, "yyyymmdd") & Space(24) & Cnv_To_String("APC" & sBatchID, 12) & Space(8) & sBatchAccount)
        Do While Not rsDetail.EOF
            With rsDetail
                lines.Add(Cnv_To_String(.Fields("SpBankCode").Value & "", 3) & Cnv_To_String(.Fields("SpBranchCode").Value & "", 3) &
                          Cnv_To_String(.Fields("SpAcNo").Value & "", 31) & Cnv_To_String(.Fields("SpACName").Value & "", 140) & "08" &
                          Cnv_To_String(Cnv_To_Stringa(.Fields("SpAmtDesc").Value, 11), 11) & sBatchAccount & Cnv_To_String(.Fields("SpPayRef").Value & "", 18))
                .MoveNext()
            End With
            ShowProgress(lines.Count - 1, rsDetail.RecordCount)
        Loop
        clsDBHelper.CloseRecordset(rsDetail)
        clsDBHelper.CloseRecordset(rsHeader)
        IO.File.WriteAllLines(sFile, lines)
        clsDBHelper.ExecuteCommand("UPDATE APHEADER SET FPPOSTDATE = ? WHERE fpfilename = ?", sPostDate, sBatchID)
        Logger.GetInstance.WriteLog("GenCGUFile end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Return True
    End Function
End Class
