' A dialog for entering, editing, duplicating or deleting one cheque payment record: payee names,
' mailing address, value date, amount, delivery method, reference, contact details, and a grid of
' numbered remark lines. Display is the entry point. It stores the mode, builds the grid and, for
' every mode except add, loads the payment header from MCQ_txnDTPR and its remark rows from
' MCQ_txnDTRD; then it shows the form modally. Save, Next and Delete validate where needed and
' hand every field, plus the grid itself, to frmMaintMCQ.UpdateRec along with the stored mode. The
' remark grid always keeps one data row under its header; an empty sequence cell in row 1 means
' there are no remarks yet.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports AUTOCASH.GobalFn1
Imports AUTOCASH.clsUtilities

Friend Class frmInputTxnMCQ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mode passed to Display; later Save, Next and Delete forward it unchanged to UpdateRec.
    ''' </summary>
    Dim nmAction As Short
    ''' <summary>
    ''' Transaction type as passed to Display.
    ''' </summary>
    Dim smTxType As String
    ''' <summary>
    ''' Unformatted amount text; it is shown while the amount box has focus, and the box shows a
    ''' comma-formatted copy otherwise.
    ''' </summary>
    Dim mskAmountClipText As String


    Private Sub cmdCancelDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelDetails.Click
        ' Abandons a pending New/Confirm entry by greying the remark box and restoring the button
        ' caption to the "New" state that cmdNewDetails_Click tests for.
        DisableInv()
        cmdNewDetails.Enabled = True
        cmdNewDetails.Text = "New"
    End Sub


    Private Sub frmInputTxnMCQ_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the two data controls that Display opened for non-add modes.
        clsDBHelper.CloseAdodc(tblPRDetailMCQ)
        clsDBHelper.CloseAdodc(tblRDDetailMCQ)
    End Sub

    Private Sub frmInputTxnMCQ_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Sizes are given in twips and converted to pixels; at 15 twips per pixel (96 DPI), 9000
        ' twips is 600 pixels high and 10650 twips is 710 pixels wide.
        Me.Height = CInt(VB6.TwipsToPixelsY(9000))
        Me.Width = CInt(VB6.TwipsToPixelsX(10650))
        txtRemDetails.Text = ""
    End Sub


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub


    Public Sub Display(ByVal nAction As Short, ByVal stxtype As String, Optional ByVal sPaySeqNo As String = "")
        Dim atemp As String
        Dim nAtmp As Short
        Dim stmp As String
        Dim sAction As String

        ' The mode is stored before anything else because the Save, Next and Delete handlers read
        ' nmAction after ShowDialog returns control to the user.
        nmAction = nAction
        smTxType = stxtype
        cmdDeleteDetails.Enabled = False
        cmdUpdateDetails.Enabled = False
        txtPickLoc.Text = ""

        ' Rebuilds the grid from scratch as one fixed header row with "Seq No" and "Details"
        ' columns, so that rows from a previous call do not remain.
        MSFlexGrid1.FixedRows = 1
        MSFlexGrid1.FixedCols = 0
        MSFlexGrid1.Cols = 1
        MSFlexGrid1.Rows = 1
        MSFlexGrid1.Row = 0
        MSFlexGrid1.Col = 0
        MSFlexGrid1.Text = "Seq No"
        MSFlexGrid1.Cols = MSFlexGrid1.Cols + 1
        MSFlexGrid1.Col = MSFlexGrid1.Col + 1
        MSFlexGrid1.Text = "Details"
        MSFlexGrid1.set_ColWidth(1, 5760)

        MSFlexGrid1.SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        MSFlexGrid1.AllowUserResizing = MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns

        ' Adds the blank placeholder data row; EnableInv and cmdNewDetails_Click treat an empty
        ' sequence cell in row 1 as an empty list.
        MSFlexGrid1.AddItem("")

        If nAction = ACTION_ADD Then
            txtPayeeName1.Text = ""
            txtPayeeName2.Text = ""
            txtMailAddr1.Text = ""
            txtMailAddr2.Text = ""
            txtMailAddr3.Text = ""
            txtMailAddr4.Text = ""

            ' In add mode every field starts empty, the amount starts at "0.00" and the first
            ' delivery method is selected.
            mskValueDate.Text = Null_ValueDate

            mskAmount.Text = VB6.Format(0, "#,###,###,###,##0.00")
            mskAmountClipText = mskAmount.Text

            txtRef.Text = ""
            txtPickLoc.Text = ""
            txtEmail.Text = ""
            txtFaxNo.Text = ""
            obCountry1.Checked = True
            txtPayeeName1.Focus()
            cboDeliMethod.SelectedIndex = 0

        Else

            ' Edit, duplicate and delete modes load the existing payment identified by the current
            ' batch file name and the pay sequence number; sPaySeqNo must then convert with
            ' CShort.
            tblPRDetailMCQ.ConnectionString = clsDBHelper.GetConnectString("ACMASTER.MDB", "YOUR_DB_KEY")
            tblPRDetailMCQ.RecordSource = "select * from MCQ_txnDTPR where batch_id = '" & fnt_TailorSingleQuote(ModAPmain.sgCurFileName) & "' and pay_seq_no = " & CShort(sPaySeqNo)
            tblPRDetailMCQ.Refresh()

            txtPayeeName1.Text = tblPRDetailMCQ.Recordset.Fields("bene_name1").Value
            txtPayeeName2.Text = tblPRDetailMCQ.Recordset.Fields("bene_name2").Value
            txtMailAddr1.Text = tblPRDetailMCQ.Recordset.Fields("bene_addr1").Value
            txtMailAddr2.Text = tblPRDetailMCQ.Recordset.Fields("bene_addr2").Value
            txtMailAddr3.Text = tblPRDetailMCQ.Recordset.Fields("bene_addr3").Value
            txtMailAddr4.Text = tblPRDetailMCQ.Recordset.Fields("bene_addr4").Value

            ' The stored date is rendered as YYYYMMDD and then cut at characters 1-4, 5-6 and 7-8
            ' with slashes in between, giving YYYY/MM/DD for the masked box.
            stmp = VB6.Format(tblPRDetailMCQ.Recordset.Fields("value_date").Value, "YYYYMMDD")
            mskValueDate.Text = Mid(stmp, 1, 4) & "/" & Mid(stmp, 5, 2) & "/" & Mid(stmp, 7, 2)

            ' A null or non-numeric amount falls back to 0.00. Otherwise the box shows the
            ' formatted value and the clip text keeps the plain decimal, so a stored 1234.5 shows
            ' as "1,234.50" but edits as "1234.5".
            If IsDBNull(tblPRDetailMCQ.Recordset.Fields("txn_amt").Value) = False AndAlso IsNumeric(tblPRDetailMCQ.Recordset.Fields("txn_amt").Value) = True Then
                mskAmount.Text = VB6.Format(CDec(tblPRDetailMCQ.Recordset.Fields("txn_amt").Value), "#,###,###,###,##0.00")
                mskAmountClipText = CStr(CDec(tblPRDetailMCQ.Recordset.Fields("txn_amt").Value))
            Else
                mskAmount.Text = VB6.Format(0, "#,###,###,###,##0.00")
                mskAmountClipText = mskAmount.Text
            End If

            txtRef.Text = tblPRDetailMCQ.Recordset.Fields("cust_ref").Value
            txtEmail.Text = tblPRDetailMCQ.Recordset.Fields("email").Value
            txtFaxNo.Text = tblPRDetailMCQ.Recordset.Fields("fax_no").Value

            If IsDBNull(tblPRDetailMCQ.Recordset.Fields("pick_up_loc").Value) = True Then
                txtPickLoc.Text = ""
            Else
                txtPickLoc.Text = tblPRDetailMCQ.Recordset.Fields("pick_up_loc").Value
            End If

            ' Only the flag "L" selects the first country option; any other value selects the
            ' second.
            atemp = tblPRDetailMCQ.Recordset.Fields("bene_addr_flag").Value

            If atemp = "L" Then
                obCountry1.Checked = True
                obCountry2.Checked = False
            Else
                obCountry1.Checked = False
                obCountry2.Checked = True
            End If

            ' The five disbursement codes map to the combo's five positions in order. An unknown
            ' code leaves the selection as it was, and the txtPickLoc check below still disables
            ' pick-up entry.
            stmp = tblPRDetailMCQ.Recordset.Fields("disb_mth").Value
            ' Changing SelectedIndex raises cboDeliMethod_SelectedIndexChanged. For any position
            ' other than 0, that handler clears the pick-up location loaded a few lines above, so
            ' a saved location survives only for HLD.
            If stmp = "HLD" Then
                cboDeliMethod.SelectedIndex = 0
            ElseIf stmp = "MAP" Then
                cboDeliMethod.SelectedIndex = 1
            ElseIf stmp = "MAR" Then
                cboDeliMethod.SelectedIndex = 2
            ElseIf stmp = "MPE" Then
                cboDeliMethod.SelectedIndex = 3
            ElseIf stmp = "MPR" Then
                cboDeliMethod.SelectedIndex = 4
            End If

            If stmp <> "HLD" Then
                txtPickLoc.Enabled = False
            End If

            tblRDDetailMCQ.ConnectionString = clsDBHelper.GetConnectString("ACMASTER.MDB", "YOUR_DB_KEY")
            tblRDDetailMCQ.RecordSource = "select * from MCQ_txnDTRD where batch_id = '" & fnt_TailorSingleQuote(ModAPmain.sgCurFileName) & "' and pay_seq_no = " & CShort(sPaySeqNo) & " order by rec_seq_no"
            tblRDDetailMCQ.Refresh()

            ' Each remark becomes one grid row of the form "seq<TAB> details". The space before
            ' the details matches the leading space that the click handler strips off with
            ' Mid(..., 2).
            Do While tblRDDetailMCQ.Recordset.EOF = False
                sAction = tblRDDetailMCQ.Recordset.Fields("rec_seq_no").Value & Chr(9) & " " & tblRDDetailMCQ.Recordset.Fields("details").Value

                MSFlexGrid1.AddItem(sAction)

                tblRDDetailMCQ.Recordset.MoveNext()
                If tblRDDetailMCQ.Recordset.EOF = True Then Exit Do
            Loop

            ' Once real remarks are loaded, the blank placeholder row added earlier sits at row 1
            ' and is removed so numbering starts at the first loaded remark.
            If tblRDDetailMCQ.Recordset.RecordCount <> 0 Then
                MSFlexGrid1.RemoveItem(1)
            End If
        End If

        ' Next, which saves and keeps the form open for another entry, is offered only when adding
        ' or duplicating.
        cmdNext.Visible = (nAction = ACTION_ADD Or nAction = ACTION_DUPLICATE)

        ' The Boolean comparison is stored in a Short, so True becomes -1 and False 0. Not -1 is 0
        ' (False) and Not 0 is -1 (True), so the assignments below still toggle correctly, leaving
        ' every input disabled in delete mode.
        nAtmp = nAction = ACTION_DELETE
        cmdDelete.Visible = nAtmp
        cmdSave.Visible = Not nAtmp
        txtPayeeName1.Enabled = Not nAtmp
        txtPayeeName2.Enabled = Not nAtmp
        txtMailAddr1.Enabled = Not nAtmp
        txtMailAddr2.Enabled = Not nAtmp
        txtMailAddr3.Enabled = Not nAtmp
        txtMailAddr4.Enabled = Not nAtmp
        mskValueDate.Enabled = Not nAtmp
        mskAmount.Enabled = Not nAtmp
        cboDeliMethod.Enabled = Not nAtmp
        txtRef.Enabled = Not nAtmp
        obCountry1.Enabled = Not nAtmp
        obCountry2.Enabled = Not nAtmp
        MSFlexGrid1.Enabled = Not nAtmp
        cmdNewDetails.Enabled = Not nAtmp
        cboDeliMethod.Enabled = Not nAtmp
        txtEmail.Enabled = Not nAtmp
        txtFaxNo.Enabled = Not nAtmp

        If nAction = ACTION_DELETE Then
            txtPickLoc.Enabled = False
        End If

        DisableInv()

        ' Enter triggers Next in add and duplicate modes and Save in all others.
        If nAction = ACTION_ADD Or nAction = ACTION_DUPLICATE Then
            VB6.SetDefault(cmdNext, True)
        ElseIf nAction = ACTION_DELETE Then
            VB6.SetDefault(cmdSave, True)
        Else
            VB6.SetDefault(cmdSave, True)
        End If

        Select Case nAction
            Case ACTION_ADD
                sAction = "ADD"
            Case ACTION_DELETE
                sAction = "DELETE"
            Case ACTION_DUPLICATE
                sAction = "DUPLICATE"
            Case ACTION_EDIT
                sAction = "EDIT"
            Case Else
                sAction = ""
        End Select

        Me.Text = "Transaction" & " - " & sAction
        ' Shown modally, so Display does not return until the form is closed by Save, Delete or
        ' Cancel.
        Me.ShowDialog()
    End Sub


    ''' <summary>
    ''' Clears the remark editor and its sequence label.
    ''' </summary>
    Private Sub EmptyField()
        lblSeqNo.Text = ""
        txtRemDetails.Text = ""
    End Sub

    Private Sub cmdNewDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNewDetails.Click
        On Error GoTo L1
        Dim stmp As String
        Dim sErrMsg As String

        'Add new remark details

        If cmdNewDetails.Text = "New" Then
            ' The button works as a two-step toggle. The first click opens the remark box for
            ' typing and changes the caption to "Confirm", and the second click appends the text
            ' to the grid.
            EmptyField()
            cmdUpdateDetails.Enabled = False
            cmdDeleteDetails.Enabled = False
            cmdNewDetails.Text = "Confirm"
            txtRemDetails.Enabled = True
            txtRemDetails.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
            cmdNewDetails.Enabled = True
            txtRemDetails.Focus()
            Exit Sub
        Else
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim stemp As String
            ' The leading space keeps new rows in the same form as rows loaded in Display.
            stemp = " " & txtRemDetails.Text

            MSFlexGrid1.Col = 0
            MSFlexGrid1.Row = 1

            ' An empty sequence cell in row 1 means only the placeholder exists, so it is filled
            ' in place as remark 1 instead of adding a row.
            If MSFlexGrid1.Text = "" Then
                MSFlexGrid1.Text = "1"
                MSFlexGrid1.Col = 1
                MSFlexGrid1.Text = stemp
            Else
                ' With a header row plus n data rows, Rows equals n + 1, which is both the new
                ' row's index and its sequence number; for example, three remarks give Rows 4, so
                ' the new row is numbered "4".
                stmp = CStr(MSFlexGrid1.Rows) & Chr(9) & stemp
                MSFlexGrid1.AddItem(stmp)
            End If

            EmptyField()
            cmdDeleteDetails.Enabled = True
            cmdUpdateDetails.Enabled = True
            cmdNewDetails.Text = "New"

            DisableInv()
        End If

' Error exits also come here through L1, so the wait cursor set above is always restored.
L0:
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub

L1:
        If Err.Number <> 0 Then
            sErrMsg = "frmColDetail: New:" & _
                    Err.Source & ":" & _
                    Str(Err.Number) & ":" & _
                    Err.Description
        End If

        GoTo L0

    End Sub


    Private Sub cmdDeleteDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteDetails.Click
        Dim k As Short

        cmdDeleteDetails.Enabled = False
        cmdUpdateDetails.Enabled = False
        cmdNewDetails.Enabled = True

        'Delete Remark Details from Grid
        If MSFlexGrid1.Rows = 2 Then
            MSFlexGrid1.Row = 1
            MSFlexGrid1.Col = 0
            MSFlexGrid1.Text = ""
            MSFlexGrid1.Col = 1
            MSFlexGrid1.Text = ""
        Else
            ' Removes the row selected by the last grid click and then renumbers from the bottom.
            ' For example, deleting row 2 of four leaves Rows 4, so rows 3, 2 and 1 receive 3, 2
            ' and 1. The loop leaves the current row at 1.
            MSFlexGrid1.RemoveItem(MSFlexGrid1.Row)
            For k = MSFlexGrid1.Rows To 1 Step -1
                If k <> 1 Then
                    MSFlexGrid1.Row = k - 1
                    MSFlexGrid1.Col = 0
                    MSFlexGrid1.Text = CStr(k - 1)
                End If
            Next
        End If

    End Sub


    Private Sub cmdUpdateDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdateDetails.Click
        ' Writes into the row that MSFlexGrid1_ClickEvent made current, with the same leading
        ' space as new rows.
        MSFlexGrid1.Col = 1
        MSFlexGrid1.Text = " " & txtRemDetails.Text
        cmdDeleteDetails.Enabled = False
        cmdUpdateDetails.Enabled = False
        cmdNewDetails.Enabled = True

    End Sub


    ''' <summary>
    ''' Unlocks the remark editor with Update and Delete when the grid holds at least one real
    ''' remark; otherwise only New is enabled. It moves the grid's current cell to row 1, column 0
    ''' as a side effect.
    ''' </summary>
    Public Function EnableInv() As Object
        MSFlexGrid1.Row = 1
        MSFlexGrid1.Col = 0
        If MSFlexGrid1.Text <> "" Then
            txtRemDetails.Enabled = True
            txtRemDetails.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
            cmdDeleteDetails.Enabled = True
            cmdUpdateDetails.Enabled = True
        Else
            cmdNewDetails.Enabled = True
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Locks the remark editor by disabling it and switching its back colour away from white, and
    ''' disables Update and Delete; New is left as it is.
    ''' </summary>
    Public Function DisableInv() As Object
        txtRemDetails.Enabled = False
        txtRemDetails.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        cmdDeleteDetails.Enabled = False
        cmdUpdateDetails.Enabled = False
        Return Nothing
    End Function


    Private Sub MSFlexGrid1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSFlexGrid1.ClickEvent
        ' New stays disabled while an existing remark is selected; Update, Delete or Cancel
        ' re-enable it.
        cmdNewDetails.Enabled = False

        ' The clicked row is saved in the label before EnableInv moves the current cell to row 1,
        ' and it is restored just after, so Update and Delete act on the clicked row.
        lblSeqNo.Text = CStr(MSFlexGrid1.Row)
        EnableInv()

        MSFlexGrid1.Row = CInt(lblSeqNo.Text)
        MSFlexGrid1.Col = 1
        If MSFlexGrid1.Text <> "" Then
            ' Drops the leading space stored in front of every detail cell.
            txtRemDetails.Text = Mid(MSFlexGrid1.Text, 2)
        Else
            txtRemDetails.Text = ""
        End If
    End Sub


    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        ' Validation runs first; on any failure a message has already been shown and nothing is
        ' saved.
        If Validate_Input_OK() = False Then
            Exit Sub
        End If

        Dim strCountry As String

        ' The first country option is sent as "L" and the second as "O", matching the flag read in
        ' Display.
        If obCountry1.Checked = True Then
            strCountry = "L"
        Else
            strCountry = "O"
        End If

        ' The delivery method is passed as the combo position in text form, not as its code. The
        ' amount goes through FormatMaskClipText with "," and the date is passed as typed.
        Call frmMaintMCQ.UpdateRec(nmAction, txtPayeeName1.Text, txtPayeeName2.Text, _
                                   txtMailAddr1.Text, txtMailAddr2.Text, txtMailAddr3.Text, txtMailAddr4.Text, _
                                   FormatMaskClipText(Trim(mskAmount.Text), ","), _
                                   mskValueDate.Text, CStr(cboDeliMethod.SelectedIndex), txtRef.Text, MSFlexGrid1, strCountry, txtEmail.Text, txtFaxNo.Text, txtPickLoc.Text)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, showing one message, so the user sees one
    ''' problem at a time.
    ''' </summary>
    Private Function Validate_Input_OK() As Boolean

        Validate_Input_OK = False

        If Trim(txtPayeeName1.Text) = "" Then
            MsgBox("Payee Name cannot be blank!", MsgBoxStyle.OkOnly)
            Exit Function
        End If

        If Trim(txtMailAddr1.Text) = "" Then
            MsgBox("Mailing Address cannot be blank!", MsgBoxStyle.OkOnly)
            Exit Function
        End If

        If Trim(mskAmount.Text) = "" Then
            MsgBox("Cheque Amount cannot be blank!", MsgBoxStyle.OkOnly)
            Exit Function
        End If

        ' Accepted amounts are greater than zero and below 10,000,000,000,000; for example, 0.00
        ' is rejected and 1,234.50 passes if the clipped text reads back as 1234.5.
        If Val(FormatMaskClipText(Trim(mskAmount.Text), ",")) <= 0 Or Val(FormatMaskClipText(Trim(mskAmount.Text), ",")) >= 10000000000000.0# Then
            MsgBox("Cheque Amount is out of range!", MsgBoxStyle.OkOnly)
            Exit Function
        End If


        If Trim(FormatMaskClipText(mskValueDate.Text, "/")) = "" Then
            MsgBox("Value Date cannot be blank!", MsgBoxStyle.OkOnly)
            Exit Function
        End If

        If Not IsDate(Trim(FormatDateStandard(mskValueDate.Text, DateFormatType.yyyyMMdd, "/"))) Then
            MsgBox("Invalid Date!", MsgBoxStyle.OkOnly)
            Exit Function
        End If

        ' With slashes removed, the date must be exactly eight characters, matching YYYYMMDD.
        If Len(Trim(FormatMaskClipText(mskValueDate.Text, "/"))) <> 8 Then
            MsgBox("Invalid Date format!", MsgBoxStyle.OkOnly)
            Exit Function
        End If

        ' The value date must fall 1 to 30 days after today. Tomorrow gives a difference of 1 and
        ' passes; today gives 0 and fails; 31 days ahead fails.
        If DateDiff(DateInterval.Day, CDate(Now.ToShortDateString), CDate(mskValueDate.Text)) > 30 _
        Or DateDiff(DateInterval.Day, CDate(Now.ToShortDateString), CDate(mskValueDate.Text)) <= 0 Then
            MsgBox("Value Date should be within 30 days and should not be today!", MsgBoxStyle.OkOnly)
            Exit Function
        End If

        If Weekday(CDate(mskValueDate.Text), FirstDayOfWeek.Sunday) = vbSunday Then
            MsgBox("Value Date cannot be on Sunday!", MsgBoxStyle.OkOnly)
            Exit Function
        End If

        If Not IsNumeric(mskAmount.Text) Then
            MsgBox("Invalid Amount!", MsgBoxStyle.OkOnly)
            Exit Function
        End If

        If Not IsDate(FormatDateStandard(mskValueDate.Text, DateFormatType.yyyyMMdd, "/")) Then
            MsgBox("Invalid Date format!", MsgBoxStyle.OkOnly)
            Exit Function
        End If

        Return True

    End Function

    Private Sub cboDeliMethod_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboDeliMethod.SelectedIndexChanged
        ' Only the first delivery method, which Display maps to HLD, allows a pick-up location;
        ' any other choice clears and locks it.
        If cboDeliMethod.SelectedIndex = 0 Then
            txtPickLoc.Enabled = True
            txtPickLoc.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
        Else
            txtPickLoc.Enabled = False
            txtPickLoc.Text = ""
            txtPickLoc.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        End If
    End Sub

    Private Sub mskValueDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mskValueDate.Enter
        ' Puts the caret at the start so typing fills the date mask from its first position.
        mskValueDate.SelectionStart = 0
    End Sub


    ''' <summary>
    ''' Saves like Save but keeps the dialog open so the next payment can be keyed in straight away.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        Dim strCountry As String

        If Validate_Input_OK() = False Then
            Exit Sub
        End If

        If obCountry1.Checked = True Then
            strCountry = "L"
        Else
            strCountry = "O"
        End If

        Call frmMaintMCQ.UpdateRec(nmAction, txtPayeeName1.Text, txtPayeeName2.Text, _
                                   txtMailAddr1.Text, txtMailAddr2.Text, txtMailAddr3.Text, txtMailAddr4.Text, _
                                   FormatMaskClipText(Trim(mskAmount.Text), ","), _
                                   mskValueDate.Text, CStr(cboDeliMethod.SelectedIndex), txtRef.Text, MSFlexGrid1, strCountry, txtEmail.Text, txtFaxNo.Text, txtPickLoc.Text)

        txtRemDetails.Text = ""

        ' Only add mode clears the form for the next record; duplicate mode keeps the current
        ' values as the starting point for the next copy.
        If nmAction = ACTION_ADD Then
            txtPayeeName1.Text = ""
            txtPayeeName2.Text = ""
            txtMailAddr1.Text = ""
            txtMailAddr2.Text = ""
            txtMailAddr3.Text = ""
            txtMailAddr4.Text = ""
            mskValueDate.Text = Null_ValueDate
            mskAmount.Text = VB6.Format(0, "#,###,###,###,##0.00")
            mskAmountClipText = mskAmount.Text
            cboDeliMethod.SelectedIndex = 0
            obCountry1.Checked = True
            txtRef.Text = ""
            txtPickLoc.Text = ""
            txtEmail.Text = ""
            txtFaxNo.Text = ""
            Call clearGrid()
        End If

        ' Called after every successful UpdateRec from Next, so each record saved from this form
        ' gets its own pay sequence number.
        frmMaintMCQ.increasePaySeqNo()
        txtPayeeName1.Focus()

    End Sub


    ''' <summary>
    ''' No input validation is run, since all fields are read-only in delete mode; only a Yes/No
    ''' confirmation is required, with No as the default.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim strCountry As String
        Dim nresponse As MsgBoxResult

        nresponse = MsgBox("Are you sure about the deletion ?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Confirm Delete")
        If nresponse = MsgBoxResult.No Then
            Exit Sub
        End If

        If obCountry1.Checked = True Then
            strCountry = "L"
        Else
            strCountry = "O"
        End If

        Call frmMaintMCQ.UpdateRec(nmAction, txtPayeeName1.Text, txtPayeeName2.Text, _
                                   txtMailAddr1.Text, txtMailAddr2.Text, txtMailAddr3.Text, txtMailAddr4.Text, _
                                   FormatMaskClipText(Trim(mskAmount.Text), ","), _
                                   FormatMaskClipText(mskValueDate.Text, "/"), CStr(cboDeliMethod.SelectedIndex), txtRef.Text, MSFlexGrid1, strCountry, txtEmail.Text, txtFaxNo.Text, txtPickLoc.Text)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Puts the grid back to the same state Display builds: header row, one blank placeholder row
    ''' and a locked remark editor.
    ''' </summary>
    Private Sub clearGrid()
        MSFlexGrid1.Cols = 1
        MSFlexGrid1.Rows = 1
        MSFlexGrid1.Row = 0
        MSFlexGrid1.Col = 0
        MSFlexGrid1.Text = "Seq No"
        MSFlexGrid1.Cols = MSFlexGrid1.Cols + 1
        MSFlexGrid1.Col = MSFlexGrid1.Col + 1
        MSFlexGrid1.Text = "Details"
        MSFlexGrid1.set_ColWidth(1, 5760)

        MSFlexGrid1.SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        MSFlexGrid1.AllowUserResizing = MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns

        MSFlexGrid1.AddItem("")
        Call DisableInv()
    End Sub

    Private Sub mskAmount_Leave(sender As System.Object, e As System.EventArgs) Handles mskAmount.Leave
        ' Captures what the user typed as the plain amount and then shows it with thousands
        ' separators; for example, 1234.5 becomes "1,234.50". A blank entry is left blank.
        mskAmountClipText = mskAmount.Text
        If Trim(mskAmountClipText) <> "" Then
            mskAmount.Text = VB6.Format(mskAmountClipText, "#,###,###,###,##0.00")
        End If
    End Sub

    Private Sub mskAmount_Enter(sender As Object, e As System.EventArgs) Handles mskAmount.Enter
        ' Restores the plain amount captured on the last leave, so editing starts from unformatted
        ' digits.
        mskAmount.Text = mskAmountClipText
    End Sub

End Class
