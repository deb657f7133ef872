' Collects a new batch's ID, name, account number, account name and pay code, pre-filled on load
' from the first row of tblSystemPara. On OK it validates the fields in order and inserts one
' header row in the acmaster database: a Batchheader row for "Manager Cheque Issuance", otherwise
' an apheader row. Either way the batch ID must first be absent from both apheader.fpfilename and
' Batchheader.batch_id. After a save it sets sgCurFileName, closes, and opens frmMaintenance or
' frmMaintMCQ. KeyPress handlers uppercase and filter typed characters, and closing the form
' releases all three data controls.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmNewBatch
    Inherits System.Windows.Forms.Form
    Private Sub cboPayCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPayCode.SelectedIndexChanged
        ' The two customer-name fields are shown only for this pay code, because only the
        ' Batchheader path saves cust_name1 and cust_name2.
        If cboPayCode.Text = "Manager Cheque Issuance" Then
            oCustNameText1.Visible = True
            oCustNameText2.Visible = True
            oCustNameLabel.Visible = True
        Else
            oCustNameText1.Visible = False
            oCustNameText2.Visible = False
            oCustNameLabel.Visible = False
        End If
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Logger.GetInstance.WriteLog("NewBatch cmdOK_Click start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim sBankCode As String
        Dim sBranchNo As String
        Dim sAcNo As String
        Dim nPosSpace As Short
        Dim strPayCode As String
        Dim sAcNoDoubleSpace As String


        ' Checks run in a fixed order and stop at the first failure, so only one field is flagged
        ' at a time and nothing is written.
        If Trim(txtFileName.Text) = "" Then
            SetErrField(txtFileName, "Please give it a Batch ID", "Missing information")
            Exit Sub
        End If

        If Trim(txtRef.Text) = "" Then
            SetErrField(txtRef, "Please give it a Batch Name", "Missing information")
            Exit Sub
        End If

        ' Bank code and branch come from fixed positions 1-3 and 5-7 of the raw mask text, while
        ' the account part is the trimmed FormatMaskClipText result from character 7 on; Mid
        ' returns an empty string when the text is shorter, so these lines run even before the
        ' emptiness check below.
        sBankCode = Mid(mskACNO.Text, 1, 3)
        sBranchNo = Mid(mskACNO.Text, 5, 3)
        sAcNo = Mid(Trim(clsUtilities.FormatMaskClipText(mskACNO.Text, "-")), 7)
        ' The raw mask text from character 31 on is the area scanned for a stray space.
        sAcNoDoubleSpace = Mid(mskACNO.Text, 31)
        If Trim(clsUtilities.FormatMaskClipText(mskACNO.Text, "-")) = "" Then
            SetErrField(mskACNO, "Please give it an A/C Number", "Missing information")
            Exit Sub
        End If

        If sBankCode <> "016" And sBankCode <> "052" Then
            SetErrField(mskACNO, "Bank code is invalid. (Must be 016 or 052 only)", "Invalid Account Number")
            Exit Sub
        End If
        'Double Space at the end of account number
        nPosSpace = InStr(1, sAcNoDoubleSpace, " ")
        ' A space in that tail is rejected only when its position is within the account length:
        ' with a 10-character sAcNo, a space at position 3 fails, but a space at position 12
        ' passes.
        If nPosSpace <> 0 And nPosSpace <= Len(sAcNo) Then
            SetErrField(mskACNO, "Invalid account number", "Invalid Account Number")
            Exit Sub
        End If
        '------------------------------
        '//***** ./MSG/MsgAP/MsgID04
        '//  The length of A/C must be shorter than or equal to 31 characters.
        If Not ugSystem.bCGUFunc Then
            ' The 31-character upper limit is skipped when ugSystem.bCGUFunc is set, but the
            ' 8-character lower limit below always applies.
            If Len(sAcNo) > 31 Then
                SetErrField(mskACNO, "The length of A/C must be shorter than or equal to 31 characters.", "Invalid Account Number")
                Exit Sub
            End If
        End If

        If Len(sAcNo) < 8 Then
            SetErrField(mskACNO, "The length of A/C must be longer than or equal to 8 characters.", "Invalid Account Number")
            Exit Sub
        Else

            ' The account name is checked only after the account number has passed every check.
            If Trim(txtACName.Text) = "" Then
                SetErrField(txtACName, "Please give it an A/C Name", "Missing information")
                Exit Sub
            End If

            ' Pay code mapping: Direct Debit is 08, Sundry Credit is 20, Salary Credit is 22, and
            ' any other text, including Manager Cheque Issuance, is 81.
            If cboPayCode.Text = "Direct Debit" Then
                strPayCode = "08"
            ElseIf cboPayCode.Text = "Sundry Credit" Then
                strPayCode = "20"
            ElseIf cboPayCode.Text = "Salary Credit" Then
                strPayCode = "22"
            Else
                ' CRF ZAM1510079 Start
                strPayCode = "81" 'CRF ZAM1510079 End 
            End If

            ' The global transaction type is set here, before the duplicate checks, so it changes
            ' even when a duplicate ID stops the save.
            sgCurTxType = strPayCode

            If cboPayCode.Text <> "Manager Cheque Issuance" Then
                ' The Batchheader check comes first so that the apheader query is the one left
                ' open on tblAPHeader when AddNew runs; swapping the two queries would insert into
                ' the wrong table.
                tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "DHBG0000")

                tblAPHeader.RecordSource = "select * from Batchheader where batch_id = '" _
                                         & fnt_TailorSingleQuote(Trim(txtFileName.Text)) & "'"

                clsDBHelper.ADODCRefresh(tblAPHeader)

                ' A recordset not at EOF means at least one row already has this ID.
                If Not tblAPHeader.Recordset.EOF Then
                    SetErrField(txtFileName, "Batch with the same ID already exists.  Please retry with another ID.", "Record Already Exist")
                    Exit Sub
                End If

                tblAPHeader.RecordSource = "select * from apheader where fpfilename = '" _
                                         & fnt_TailorSingleQuote(Trim(txtFileName.Text)) & "'"

                clsDBHelper.ADODCRefresh(tblAPHeader)

                If Not tblAPHeader.Recordset.EOF Then
                    SetErrField(txtFileName, "Batch with the same ID already exists.  Please retry with another ID.", "Record Already Exist")
                    Exit Sub

                Else

                    ' A new apheader row starts with code "P" and zero transaction count, amount
                    ' and deleted count, and the post date is today as day, month and four-digit
                    ' year with no separators.
                    tblAPHeader.Recordset.AddNew()
                    tblAPHeader.Recordset("fpcode").Value = "P"
                    tblAPHeader.Recordset("fpbankcode").Value = sBankCode
                    tblAPHeader.Recordset("FPbranchcode").Value = sBranchNo
                    tblAPHeader.Recordset("fpacno").Value = sAcNo
                    tblAPHeader.Recordset("fppaycode").Value = strPayCode
                    tblAPHeader.Recordset("fpref").Value = txtRef.Text
                    tblAPHeader.Recordset("fppostdate").Value = VB6.Format(Today, "DDMMYYYY")
                    tblAPHeader.Recordset("fpfilename").Value = txtFileName.Text
                    tblAPHeader.Recordset("fptxcount").Value = 0
                    tblAPHeader.Recordset("fpTXamt").Value = 0
                    tblAPHeader.Recordset("fpcompname").Value = txtACName.Text
                    ' The display account joins the parts with dashes: bank "016", branch "123",
                    ' account "45678901" give "016-123-45678901".
                    tblAPHeader.Recordset("fptmpacno").Value = sBankCode & "-" & sBranchNo & "-" & sAcNo
                    tblAPHeader.Recordset("fpTxTypeDesc").Value = cboPayCode.Text
                    tblAPHeader.Recordset("fpDelAmtCnt").Value = 0

                    tblAPHeader.Recordset.Update()
                    ' Refreshing after Update reloads the control from its record source.
                    clsDBHelper.ADODCRefresh(tblAPHeader)
                End If
            Else

                ' This path checks apheader first and Batchheader last, the reverse order, so that
                ' the Batchheader query is open on tblBatchHeader for AddNew.
                tblBatchHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "DHBG0000")

                tblBatchHeader.RecordSource = "select * from apheader where fpfilename = '" _
                                             & fnt_TailorSingleQuote(Trim(txtFileName.Text)) & "'"
                clsDBHelper.ADODCRefresh(tblBatchHeader)
                If Not tblBatchHeader.Recordset.EOF Then
                    SetErrField(txtFileName, "Batch with the same ID already exists.  Please retry with another ID.", "Record Already Exist")
                    Exit Sub

                End If

                tblBatchHeader.RecordSource = "select * from Batchheader where batch_id = '" _
                                               & fnt_TailorSingleQuote(Trim(txtFileName.Text)) & "'"
                clsDBHelper.ADODCRefresh(tblBatchHeader)
                If Not tblBatchHeader.Recordset.EOF Then
                    SetErrField(txtFileName, "Batch with the same ID already exists.  Please retry with another ID.", "Record Already Exist")
                    Exit Sub
                Else

                    ' The Batchheader row always gets transaction type "81" and currency "HKD",
                    ' and last_update_date is stored as today's date value rather than a formatted
                    ' string.
                    tblBatchHeader.Recordset.AddNew()
                    tblBatchHeader.Recordset("bank_id").Value = sBankCode
                    tblBatchHeader.Recordset("branch_code").Value = sBranchNo
                    tblBatchHeader.Recordset("acct_no").Value = sAcNo
                    tblBatchHeader.Recordset("txn_type").Value = "81"
                    tblBatchHeader.Recordset("batch_name").Value = txtRef.Text
                    tblBatchHeader.Recordset("last_update_date").Value = Today
                    tblBatchHeader.Recordset("batch_id").Value = txtFileName.Text
                    tblBatchHeader.Recordset("ccy_code").Value = "HKD" 'Batch Header
                    tblBatchHeader.Recordset("acct_name").Value = txtACName.Text
                    tblBatchHeader.Recordset("cust_name1").Value = oCustNameText1.Text
                    tblBatchHeader.Recordset("cust_name2").Value = oCustNameText2.Text

                    tblBatchHeader.Recordset.Update()
                    clsDBHelper.ADODCRefresh(tblBatchHeader)
                End If

            End If

            ' The current batch ID is set only after a row has been saved, because every failure
            ' above exits first.
            sgCurFileName = txtFileName.Text

            ' Manager cheque batches open frmMaintMCQ and every other pay code opens
            ' frmMaintenance.
            If cboPayCode.Text <> "Manager Cheque Issuance" Then
                Me.Close()
                frmMaintenance.Show()
            Else
                Me.Close()
                frmMaintMCQ.Show()
            End If

        End If
        ' Early exits skip this end-of-method log entry, so it appears only when the method
        ' reaches this point.
        Logger.GetInstance.WriteLog("New Batch cmdOK_Click end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub
    Private Sub frmNewBatch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Logger.GetInstance.WriteLog("New Batch frmNewBatch_Load start", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        ' tblAPHeader is connected here and again in cmdOK_Click, and tblBatchHeader is connected
        ' only on the manager cheque path.
        tblSystemPara.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "DHBG0000")
        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("acmaster.MDB", "DHBG0000")
        clsDBHelper.ADODCRefresh(tblSystemPara)

        ' Defaults always come from the first row of tblSystemPara.
        tblSystemPara.Recordset.MoveFirst()

        txtFileName.Text = tblSystemPara.Recordset("DefFilename").Value
        txtACName.Text = tblSystemPara.Recordset("DefACName").Value

        Dim sMskAcNo As String
        sMskAcNo = (tblSystemPara.Recordset("DefACNo").Value)
        ' The trimmed default is padded with the rightmost characters of Null_ACNO up to 39
        ' characters: a 12-character default takes the last 27 characters of Null_ACNO.
        mskACNO.Text = Trim(sMskAcNo) & Microsoft.VisualBasic.Right(Null_ACNO, 39 - Len(Trim(sMskAcNo)))

        txtRef.Text = tblSystemPara.Recordset("DefRef").Value
        Dim s As String
        ' Only the first two characters of the stored pay code are compared, and any unrecognised
        ' code selects index 3.
        s = Mid(tblSystemPara.Recordset("DefPayCode").Value, 1, 2) 'Fix INC4074977 Change from 1,3 to 1,2
        ' Setting SelectedIndex raises cboPayCode_SelectedIndexChanged, so the customer-name
        ' fields' visibility already matches the default before the form is shown.
        If s = "08" Then
            cboPayCode.SelectedIndex = 0
        ElseIf s = "20" Then
            cboPayCode.SelectedIndex = 1
        ElseIf s = "22" Then
            cboPayCode.SelectedIndex = 2
            ' CRF ZAM1510079 Start
        Else
            cboPayCode.SelectedIndex = 3
            'CRF ZAM1510079 End 
        End If

        ' Items are removed after the default selection is made. They are removed from the highest
        ' index down so that the lower indexes stay valid. A default that was removed gives way to
        ' the first item left.
        If Not ugSystem.bMCQFunc Then
            ' With bMCQFunc off, only the fourth item is removed; otherwise, with both bPayFunc
            ' and bCGUFunc off, the first three are removed and only the fourth remains.
            cboPayCode.Items.RemoveAt(3)
        ElseIf Not ugSystem.bPayFunc And Not ugSystem.bCGUFunc Then
            cboPayCode.Items.RemoveAt(2)
            cboPayCode.Items.RemoveAt(1)
            cboPayCode.Items.RemoveAt(0)
        End If
        If cboPayCode.SelectedIndex < 0 Then cboPayCode.SelectedIndex = 0

        ' The customer names are filled even when the fields stay hidden, so switching to the
        ' manager cheque pay code shows the stored defaults.
        oCustNameText1.Text = (tblSystemPara.Recordset("defCustName1").Value)
        oCustNameText2.Text = (tblSystemPara.Recordset("defCustName2").Value)
        Logger.GetInstance.WriteLog("New Batch frmNewBatch_Load end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
    End Sub
    Private Sub txtACName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtACName.TextChanged
        ' The account name's length is passed to sbr01_CheckLen with a limit of 140 on every text
        ' change, which includes pasted text that bypasses KeyPress.
        sbr01_CheckLen(txtACName, 140)
    End Sub
    Private Sub txtACName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtACName.KeyPress
        ' Each key is uppercased before it is checked, so a lowercase letter is entered as a
        ' capital.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = Asc(UCase(Chr(KeyAscii)))

        ' A rejected character raises a message, then becomes Chr(0) with Handled set, so nothing
        ' is inserted.
        If Not fnt01_CheckValidChar(KeyAscii) Then
            MsgBox("The """ & Chr(KeyAscii) & """ character is not acceptable", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Invalid Character")
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtFileName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFileName.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = Asc(UCase(Chr(KeyAscii)))

        ' The batch ID uses the narrower fnt01_CheckValidChar_AZ_09 check instead of the general
        ' one used for the names.
        If Not fnt01_CheckValidChar_AZ_09(KeyAscii) Then
            MsgBox("The """ & Chr(KeyAscii) & """ character is not acceptable", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Invalid Character")
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRef_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRef.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = Asc(UCase(Chr(KeyAscii)))

        ' The batch name follows the same uppercase-and-check rule as the account name.
        If Not fnt01_CheckValidChar(KeyAscii) Then
            MsgBox("The """ & Chr(KeyAscii) & """ character is not acceptable", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Invalid Character")
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub frmNewBatch_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' All three data controls are closed here, including tblBatchHeader, which is only
        ' connected on the manager cheque path.
        clsDBHelper.CloseAdodc(tblAPHeader)
        clsDBHelper.CloseAdodc(tblBatchHeader)
        clsDBHelper.CloseAdodc(tblSystemPara)
    End Sub

    Private Sub mskACNO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskACNO.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)


        KeyAscii = Asc(UCase(Chr(KeyAscii)))

        Select Case KeyAscii
            ' Digits, Ctrl+V (22) and Ctrl+C (3) pass through unchanged; any other key is
            ' swallowed with no message, unlike the other fields.
            Case 48 To 57, 22, 3
            Case Else
                KeyAscii = 0
                e.KeyChar = Chr(KeyAscii)
                e.Handled = True
        End Select

    End Sub
End Class
