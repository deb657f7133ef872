' Lets the user pick a payment batch from the APHEADER table and writes it out as a
' comma-separated I2 text file. The file has one "0," header record built from the batch's header
' row, then one "1," detail record for each APDETAIL row in SpAutoSeq order. Load fills the batch
' combo box and the 1-based array asmBatch in step, so combo position + 1 is the array row. OK
' validates the posting date, organisation ID, file name and directory, then calls GenI2File,
' which appends the records, stores the posting date back in FPPOSTDATE and lets the form close on
' success.
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Imports Common

''' <summary>
''' GenI2File reads its inputs straight from this form's controls (mskPostDate, txtOrgID,
''' cboBatchID) and the shared sgCurFileName, so those must be filled before it is called.
''' </summary>
Friend Class frmGenI2File
    Inherits System.Windows.Forms.Form

    ' Customize Vars
    Const CustomizeKey As String = "<CUSTOMIZE_KEY>"
    Const isCustomize As Boolean = True

    ''' <summary>
    ''' Row 0 and column 0 stay empty; rows 1..N match combo items 0..N-1, and columns 1-4 hold the
    ''' two-character pay code prefix, reference, account number and transaction type description.
    ''' </summary>
    Dim asmBatch(,) As Object 'Variable to store array of items from database
    Dim smFileName As String 'Variable to store filename to be proccessed
    Dim nmTask As Short 'Variable to store number of task

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub cboBatchID_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBatchID.SelectedIndexChanged

        Dim itemindex As Short
        ' Adds 1 because Load starts filling asmBatch at row 1 while combo indexes start at 0.
        itemindex = cboBatchID.SelectedIndex + 1
        lblRef.Text = asmBatch(itemindex, 2)
        lblACNo.Text = asmBatch(itemindex, 3)
        lblTxType.Text = asmBatch(itemindex, 4)

    End Sub

    ''' <summary>
    ''' Closes the three data controls that Load and GenI2File open against ACMaster.mdb.
    ''' </summary>
    Private Sub frmGenI2File_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        clsDBHelper.CloseAdodc(tblAPDetail)
        clsDBHelper.CloseAdodc(tblAPHeader)
        clsDBHelper.CloseAdodc(tblSystemPara)
    End Sub

    Private Sub frmGenI2File_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim nmItem As Short

        txtpgtool.Text = ""
        ctlProgressBar.Visible = False

        ' Builds the date as dd/mm/yyyy; the validation and GenI2File read day, month and year
        ' from fixed character positions of this layout.
        mskPostDate.Text = VB6.Format(Today, "dd") & "/" & VB6.Format(Today, "mm") & "/" & VB6.Format(Today, "yyyy")

        cboBatchID.Items.Clear()

        tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "DHBG0000")
        tblAPHeader.RecordSource = "select * from APHEADER order by fpfilename"

        tblAPHeader.Refresh()
        ' Moving to the last record lets RecordCount cover every row before the array is sized;
        ' ReDim to RecordCount gives rows 0..RecordCount, one spare for the unused row 0.
        If Not tblAPHeader.Recordset.EOF Then tblAPHeader.Recordset.MoveLast()
        ReDim asmBatch(tblAPHeader.Recordset.RecordCount, 4) 'Dim array to be with the number of record in database
        nmItem = 1
        If Not tblAPHeader.Recordset.EOF Then tblAPHeader.Recordset.MoveFirst()
        Do While Not tblAPHeader.Recordset.EOF
            cboBatchID.Items.Add(tblAPHeader.Recordset.Fields("fpfilename").Value) 'Assign array of record in database into array
            ' Only the first two characters are kept; txtPathname_TextChanged compares them with
            ' "20" and "22".
            asmBatch(nmItem, 1) = Mid(tblAPHeader.Recordset.Fields("fpPayCode").Value, 1, 2)
            asmBatch(nmItem, 2) = tblAPHeader.Recordset.Fields("fpRef").Value
            asmBatch(nmItem, 3) = tblAPHeader.Recordset.Fields("fptmpacno").Value
            asmBatch(nmItem, 4) = tblAPHeader.Recordset.Fields("fpTxTypeDesc").Value
            tblAPHeader.Recordset.MoveNext()
            nmItem = nmItem + 1
        Loop

        tblSystemPara.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "DHBG0000")
        tblSystemPara.Refresh()
        ' Takes defDirectory from the current record of the system parameter table.
        txtPathname.Text = tblSystemPara.Recordset.Fields("defDirectory").Value
        ' The "<DEFAULT>" placeholder, compared in upper case, is replaced by a DATA folder under
        ' the application directory.
        If UCase(txtPathname.Text) = "<DEFAULT>" Then
            txtPathname.Text = My.Application.Info.DirectoryPath & "\DATA"
        End If

        ' With no batch the list stays empty, and OK says so.
        If cboBatchID.Items.Count > 0 Then
            ' Shows the first batch and fills the labels from asmBatch row 1, which matches combo
            ' item 0.
            cboBatchID.Text = VB6.GetItemString(cboBatchID, 0)
            lblRef.Text = asmBatch(1, 2)
            lblACNo.Text = asmBatch(1, 3)
            lblTxType.Text = asmBatch(1, 4)
        End If

        ' The default file name carries today's date as yyyyMMdd after the I2PAY_ prefix.
        txtFileName.Text = $"I2PAY_{Now.ToString("yyyyMMdd")}.TXT"

        If bg_Demo Then
            cmdOK.Enabled = False
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        On Error GoTo PROC_ERR

        If Not Validate_Input_OK() Then
            Exit Sub
        End If
        ' GenI2File finds the header and detail rows through this shared value, so it must hold
        ' the selected batch name before the call.
        sgCurFileName = cboBatchID.Text
        If cboBatchID.Items.Count = 0 Then
            MsgBox("No record found")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Dir with the Directory attribute returns an empty string when the folder does not exist;
        ' an empty path box is rejected as well.
        If Dir(txtPathname.Text, FileAttribute.Directory) = "" Or txtPathname.Text = "" Then
            SetErrField(Me.txtPathname, "The specified directory is not existed. Please re-enter.", "Invalid Directory")
            Exit Sub
        End If

        'Reset the cursor as well as the menu
        Me.Cursor = Cursors.WaitCursor
        fraGenFile.Enabled = False

        'Make a small progress bar and event viewer
        txtpgtool.Text = "In Progress ..."
        ' Lets the "In Progress ..." text repaint before the long write starts.
        Application.DoEvents()

        ' The form closes only when GenI2File returns True; otherwise control falls through to
        ' PROC_RESTORE, which unlocks the frame so the user can retry.
        If GenI2File(Path.Combine(txtPathname.Text, txtFileName.Text), "") Then
            Me.Close()
        End If

PROC_RESTORE:
        'Reset the cursor as well as the menu
        Me.Cursor = Cursors.Default
        fraGenFile.Enabled = True
        Exit Sub

' Any runtime error raised in this handler lands here, restoring the cursor and frame without a
' message.
PROC_ERR:
        Me.Cursor = Cursors.Default
        fraGenFile.Enabled = True
        Exit Sub

    End Sub

    Private Sub txtPathname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPathname.TextChanged

        Dim itemindex As Short

        If cboBatchID.SelectedIndex < 0 Then
            Exit Sub
        End If
        itemindex = cboBatchID.SelectedIndex + 1
        ' Pay codes starting "20" or "22" give the prefix "APP" and all others "APC", placed
        ' before the selected batch name.
        If asmBatch(itemindex, 1) = "20" Or asmBatch(itemindex, 1) = "22" Then
            smFileName = "APP" & cboBatchID.Text
        Else
            smFileName = "APC" & cboBatchID.Text
        End If


    End Sub

    ''' <summary>
    ''' Returns True only when every check passes; each failing branch shows a message and leaves
    ''' the result False.
    ''' </summary>
    Private Function Validate_Input_OK()

        'Description : This function validates the input in the forms.

        Dim DateInput As Date
        Validate_Input_OK = False

        If Trim(clsUtilities.FormatMaskClipText(mskPostDate.Text, "/")) = "" Then
            SetErrField(Me.mskPostDate, "Field must not be blank.", "Field Required")
            Exit Function
        ElseIf Not IsDate(clsUtilities.FormatDateStandard(mskPostDate.Text, clsUtilities.DateFormatType.ddMMyyyy, "/")) Then
            SetErrField(Me.mskPostDate, "Input date is not a valid date.  Please retry.", "Invalid Date")
            Exit Function
        ElseIf Val(Mid(mskPostDate.Text, 4, 2)) > 12 Then
            SetErrField(Me.mskPostDate, "Input date is not a valid date.  Please retry.", "Invalid Date")
            Exit Function
        Else
            ' Rebuilds the text as yyyy/mm/dd so CDate reads day and month in a fixed order.
            DateInput = CDate(Mid(mskPostDate.Text, 7, 4) & "/" & Mid(mskPostDate.Text, 4, 2) & "/" & Mid(mskPostDate.Text, 1, 2))

            ' The day difference from today must be 1 to 30: today gives 0 and is refused,
            ' tomorrow gives 1 and passes, and 31 days ahead is refused.
            If (DateAndTime.DateDiff(Microsoft.VisualBasic.DateInterval.Day, CDate(Now.ToShortDateString()), DateInput) > 30) _
            Or (DateAndTime.DateDiff(Microsoft.VisualBasic.DateInterval.Day, CDate(Now.ToShortDateString()), DateInput) <= 0) Then
                MsgBox("Posting Date should be tomorrow or within 30 days!")
            ElseIf (VB.Weekday(DateInput) = vbSunday) Or (VB.Weekday(DateInput) = vbSaturday) Then
                MsgBox("Value Date cannot be on Sunday or Saturday!")
            Else
                If Trim(txtOrgID.Text) = "" Then
                    SetErrField(Me.txtOrgID, "Field must not be blank.", "Field Required")
                ElseIf Trim(txtFileName.Text) = "" Then
                    SetErrField(Me.txtFileName, "Field must not be blank.", "Field Required")
                Else
                    Validate_Input_OK = True
                End If
            End If
        End If

    End Function

    Public Sub Display()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Returns True after the header and all detail records are written and FPPOSTDATE is saved. It
    ''' returns False when the batch is missing or any step throws, and the Finally block closes
    ''' file number 1 on every path.
    ''' </summary>
    Public Function GenI2File(ByVal sFileName As String, ByVal sHeaderFileName As String) As Boolean
        Logger.GetInstance.WriteLog("Generate I2 file begin", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Try
            ' get out batch id
            Dim curBatchID As Integer = CInt(Val(Mid(sgCurFileName, 2)))

            tblAPHeader.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "DHBG0000")
            ' The batch name goes through fnt_TailorSingleQuote before it is placed inside the
            ' quoted SQL literal.
            tblAPHeader.RecordSource = "select * from APHEADER where FPFILENAME = '" & fnt_TailorSingleQuote(sgCurFileName) & "'"
            clsDBHelper.ADODCRefresh(tblAPHeader)
            If tblAPHeader.Recordset.EOF Then
                MsgBox(sgCurFileName & " not found!")
                Exit Function
            End If

            ' FormatMaskClipText drops the slashes, leaving ddmmyyyy, and the next header line
            ' puts them back at positions 1-2, 3-4 and 5-8.
            Dim tpostDate = clsUtilities.FormatMaskClipText(mskPostDate.Text, "/")
            ' Append mode adds a further header and detail block when a file of the same name
            ' already exists, rather than replacing it.
            FileOpen(1, sFileName, OpenMode.Append)

            ' Header record
            Dim header = "0,"
            header &= Mid(tpostDate, 1, 2) & "/" & Mid(tpostDate, 3, 2) & "/" & Mid(tpostDate, 5, 4) & ","

            header &= clsUtilities.CnvToString(tblAPHeader.Recordset.Fields("FpBankCode").Value, 3) & ","
            header &= clsUtilities.CnvToString(tblAPHeader.Recordset.Fields("FPBRANCHCODE").Value, 3) & ","

            ' Underscores in the account number become spaces before the 31-character field is
            ' built.
            header &= clsUtilities.CnvToString(Replace_String(tblAPHeader.Recordset.Fields("FPACNO").Value, "_", " "), 31) & ","
            ' The batch number in the header is the combo position + 1 padded to five digits, so
            ' the third batch in the list gives "00003".
            header &= clsUtilities.CnvToString(VB6.Format(cboBatchID.SelectedIndex + 1, "00000"), 5) & ","
            header &= clsUtilities.CnvToString(UCase(txtOrgID.Text.Trim), 8) & ","
            header &= clsUtilities.CnvToString(tblAPHeader.Recordset.Fields("FPCOMPNAME").Value, 140)
            PrintLine(1, header)

            ' Detail record
            Dim fpTxTypeDesc As String = tblAPHeader.Recordset.Fields("FpTxTypeDesc").Value

            tblAPDetail.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "DHBG0000")
            tblAPDetail.RecordSource = "select * from APDETAIL where SPFILENAME = '" & fnt_TailorSingleQuote(sgCurFileName) & "' order by SpAutoSeq ASC"
            clsDBHelper.ADODCRefresh(tblAPDetail)

            ' The detail row count sets the progress bar maximum, and the loop raises the value by
            ' one for each row written.
            Dim nmTotalLine As Integer = tblAPDetail.Recordset.RecordCount
            ctlProgressBar.Maximum = nmTotalLine
            ctlProgressBar.Minimum = 0
            ctlProgressBar.Value = 0
            ctlProgressBar.Visible = True

            Dim count = 0
            Do While Not tblAPDetail.Recordset.EOF

                Dim detail = "1,"
                detail &= clsUtilities.CnvToString(tblAPDetail.Recordset.Fields("SPACNAME").Value, 140) & ","
                detail &= clsUtilities.CnvToString(tblAPDetail.Recordset.Fields("SPBANKCODE").Value, 3) & ","
                detail &= clsUtilities.CnvToString(tblAPDetail.Recordset.Fields("SPBRANCHCODE").Value, 3) & ","
                detail &= clsUtilities.CnvToString(Replace_String(tblAPDetail.Recordset.Fields("SPACNO").Value, "_", " "), 31) & ","
                detail &= ","
                ' Numeric amounts are formatted with 9 integer digits and 2 decimals; after
                ' RemoveDP the rightmost 11 characters are kept, so 1234.5 becomes "000001234.50"
                ' before RemoveDP.
                If IsNumeric(tblAPDetail.Recordset.Fields("SPAmtDesc").Value) Then
                    detail &= VB.Right(RemoveDP(VB6.Format(tblAPDetail.Recordset.Fields("SPAmtDesc").Value, "000000000.00")), 11) & ","
                Else
                    ' Non-numeric amount text is sent through Cnv_To_Stringa with the same width
                    ' of 11.
                    detail &= Cnv_To_Stringa(tblAPDetail.Recordset.Fields("SPAmtDesc").Value, 11) & ","
                End If

                ' The transaction type sets the reference width and trailing code: Sundry Credit
                ' uses 12 and "20", Salary Credit 12 and "22", Direct Debit 18 and "08". Any other
                ' description ends the line after the amount's comma.
                If fpTxTypeDesc = "Sundry Credit" Then
                    detail &= clsUtilities.CnvToString(tblAPDetail.Recordset.Fields("SPPAYREF").Value, 12) & ","
                    detail &= "20"
                ElseIf fpTxTypeDesc = "Salary Credit" Then
                    detail &= clsUtilities.CnvToString(tblAPDetail.Recordset.Fields("SPPAYREF").Value, 12) & ","
                    detail &= "22"
                ElseIf fpTxTypeDesc = "Direct Debit" Then
                    detail &= clsUtilities.CnvToString(tblAPDetail.Recordset.Fields("SPPAYREF").Value, 18) & ","
                    detail &= "08"
                End If

                PrintLine(1, detail)

                tblAPDetail.Recordset.MoveNext()
                count += 1

                ctlProgressBar.Value = count
                ' Lets the progress bar repaint after each row.
                Application.DoEvents()
            Loop

            FileClose(1)

            ' update file posing date
            Logger.GetInstance.WriteLog("Update FPPOSTDATE value begin", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
            ' The date is saved without slashes (ddmmyyyy) after the file is closed, so a failure
            ' here leaves a written file while the Catch reports the error and returns False.
            tblAPHeader.Recordset.Fields("FPPOSTDATE").Value = clsUtilities.FormatMaskClipText(mskPostDate.Text, "/")
            tblAPHeader.Recordset.Update()
            clsDBHelper.ADODCRefresh(tblAPHeader)

            Logger.GetInstance.WriteLog("Update FPPOSTDATE value end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

            MsgBox($"File ({sFileName}) is generated successfully", vbInformation, "Generate File")

            Logger.GetInstance.WriteLog("Generate I2 file end", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")

            Return True
        Catch ex As Exception
            ' Shows and logs the exception; the Finally below still closes file number 1.
            GenI2File = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Logger.GetInstance.WriteLog($"Exception message:{ex.Message},StackTrace:{ex.StackTrace}", LogType.Error, "", "", "", EntryStatus.PROCESS, "")
        Finally
            FileClose(1)
        End Try

PROC_EXIT:

    End Function

    ''' <summary>
    ''' Only characters accepted by fnt01_CheckValidChar_AZ_09 reach the box; a rejected key shows a
    ''' message and is swallowed by setting KeyChar to Chr(0) and Handled to True.
    ''' </summary>
    Private Sub txtOrgID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOrgID.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If ModAP1.fnt01_CheckValidChar_AZ_09(KeyAscii) Then
        Else
            MsgBox("The """ & Chr(KeyAscii) & """ character is not acceptable", MsgBoxStyle.Exclamation, "Invalid Organization ID")
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
End Class
