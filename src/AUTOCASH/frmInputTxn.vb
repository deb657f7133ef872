' Runs a modal dialog for adding, duplicating, editing or deleting one transaction line made of an
' account name, account number, amount and reference. Display is the entry point: it records the
' action and transaction type, fills or clears the fields, sets up the buttons and title, then
' blocks in ShowDialog until the form closes. Next and Save first run Validate_Input_OK, which
' also builds smACNo, then pass the values to frmMaintenance.UpdateRec. mskAmountClipText holds
' the unformatted amount, so the field shows raw text while it has focus and formatted text after
' focus leaves.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmInputTxn
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set only by Display and compared against the ACTION_ constants to choose fields, buttons and
	''' whether Next clears the form; it is also forwarded to UpdateRec.
	''' </summary>
	Dim nmAction As Short 'Action code
	''' <summary>
	''' Only the value "08" changes behaviour, because it makes the reference field compulsory
	''' during validation.
	''' </summary>
	Dim smTxType As String 'This variable remembers which activity we are working
	
	''' <summary>
	''' Written only by a successful pass through Validate_Input_OK as bank, branch and account code
	''' joined with hyphens.
	''' </summary>
	Dim smACNo As String 'This variable stores the cleaned format of mskAcNo
    ''' <summary>
    ''' Raw amount text that is restored when the amount field gets focus; Display, Next and the
    ''' Leave handler keep it in step.
    ''' </summary>
    Dim mskAmountClipText As String
    '------------------------
    ' Windows Event Handling
    '  cmdCancel_Click
    '  cmdDelete_Click
    '  cmdNext_Click
    '  cmdSave_Click
    '  txtACName_TextChanged
    '  txtACName_KeyPress
    '  txtRef_TextChanged
    '  txtRef_KeyPress
    '  mskAmount_TextChanged
    '  mskAmount_Enter
    '  mskAmount_Leave
    '  mskACNO_KeyPress
    '  mskACNO_MaskInputRejected
    '------------------------
    ' Form Manipulation
    '  Display
    '------------------------
    ' Data Validation
    '  Validate_Input_OK
    '------------------------

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim iAnswer As Short

        ' DefaultButton2 makes No the default, so pressing Enter on the prompt cancels the
        ' deletion. On Yes, the values go to UpdateRec without running Validate_Input_OK.
        iAnswer = MsgBox("Are you sure about the deletion ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Confirm Delete")

        If iAnswer = MsgBoxResult.No Then
            Return
        End If

        'Delete the record
        frmMaintenance.UpdateRec(nmAction, txtACName.Text, smACNo, clsUtilities.FormatMaskClipText(Trim(mskAmount.Text), ","), txtRef.Text)

        Me.Close()
    End Sub

    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click

        'To validate the input data
        If Not (Validate_Input_OK()) Then
            Return
        End If

        'To save what the user has keyed
        frmMaintenance.UpdateRec(nmAction, txtACName.Text, smACNo, clsUtilities.FormatMaskClipText(Trim(mskAmount.Text), ","), txtRef.Text)

        'The next activity is To add a transaction
        If nmAction = ACTION_ADD Then
            ' The reset matches Display's add branch, so the dialog stays open for another entry;
            ' in the other modes the saved values stay on screen.
            txtACName.Text = ""
            mskACNO.Text = ""
            mskAmount.Text = VB6.Format(0, "#,###,###,###,##0.00")
            ' The clip text must match the formatted zero, or the next Enter would restore the
            ' previous record's amount.
            mskAmountClipText = mskAmount.Text
            txtRef.Text = ""
        End If

        'To save the last record and free the form for the next input
        txtACName.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        'To validate the input data
        If Not (Validate_Input_OK()) Then
            Return
        End If

        'To save what the user has keyed
        frmMaintenance.UpdateRec(nmAction, txtACName.Text, smACNo, clsUtilities.FormatMaskClipText(Trim(mskAmount.Text), ","), txtRef.Text)

        'To exit this form after you save your data
        Me.Close()
    End Sub

    Private Sub frmInputTxn_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' The optional values are read only when nAction is not ACTION_ADD. The call returns only
    ''' after the dialog closes, because ShowDialog is the last step.
    ''' </summary>
    Public Sub Display(ByVal nAction As Short, ByVal stxtype As String, Optional ByVal sACName As String = "", Optional ByVal sACNo As String = "", Optional ByVal sAmount As String = "", Optional ByVal sRef As String = "")

        Dim nTemp As Short
        Dim sFormat As String, sTitleAction As String

        'Save the action code for later validation use
        nmAction = nAction

        'Save the tx type for later reference
        smTxType = stxtype

        'To initialize field values
        If nAction = ACTION_ADD Then
            'New transaction
            txtACName.Text = ""
            mskACNO.Text = ""
            mskAmount.Text = VB6.Format(0, "#,###,###,###,##0.00")
            mskAmountClipText = mskAmount.Text
            txtRef.Text = ""
        Else
            'Edit / Delete a transaction
            txtACName.Text = sACName
            ' Pads the trimmed number with the tail of Null_ACNO so the combined length is meant
            ' to reach 39; for a 10-character number, the last 29 characters of Null_ACNO are
            ' appended.
            sFormat = Trim(sACNo) & VB.Right(Null_ACNO, 39 - Len(Trim(sACNo)))
            mskACNO.Text = sFormat

            'Amount  ==> 0.00
            '        ==> delete
            '        ==> Masked Amount
            If sAmount = "DELETE" Then
                ' "DELETE" is kept literally as both text and clip text, which lets the amount
                ' checks in Validate_Input_OK skip it.
                mskAmount.Text = sAmount
                mskAmountClipText = sAmount
            ElseIf IsNumeric(sAmount) Then
                ' The handler is detached so the 12-character length check is not run on formatted
                ' text. For example, 12345678.9 becomes "12,345,678.90", which is thirteen
                ' characters.
                RemoveHandler mskAmount.TextChanged, AddressOf mskAmount_TextChanged
                mskAmount.Text = VB6.Format(CDec(sAmount), "#,###,###,###,##0.00")
                AddHandler mskAmount.TextChanged, AddressOf mskAmount_TextChanged
                ' The clip text receives the unformatted Decimal as a string, e.g. "1234.5", for
                ' editing on Enter.
                mskAmountClipText = CDec(sAmount)
            Else
                mskAmount.Text = VB6.Format(0, "#,###,###,###,##0.00")
                mskAmountClipText = mskAmount.Text
            End If

            txtRef.Text = sRef
        End If

        'To adjust button displayed
        cmdNext.Visible = (nAction = ACTION_ADD Or nAction = ACTION_DUPLICATE)
        ' True stored in a Short becomes -1 and False becomes 0. Not on a Short is bitwise (Not -1
        ' = 0, Not 0 = -1), so each Enabled and Visible flag below converts back to the correct
        ' Boolean.
        nTemp = (nAction = ACTION_DELETE)
        cmdDelete.Visible = nTemp
        cmdSave.Visible = Not nTemp
        txtACName.Enabled = Not nTemp
        mskACNO.Enabled = Not nTemp
        mskAmount.Enabled = Not nTemp
        txtRef.Enabled = Not nTemp

        'To set the default button
        If nAction = ACTION_ADD Or nAction = ACTION_DUPLICATE Then
            ' In add and duplicate modes, Enter triggers Next for rapid entry; in every other mode
            ' it triggers Save.
            VB6.SetDefault(cmdNext, True)
        ElseIf nAction = ACTION_DELETE Then
            VB6.SetDefault(cmdSave, True)
        Else
            VB6.SetDefault(cmdSave, True)
        End If

        'Set the title
        Select Case nAction
            Case ACTION_ADD
                sTitleAction = "ADD"
            Case ACTION_DELETE
                sTitleAction = "DELETE"
            Case ACTION_DUPLICATE
                sTitleAction = "DUPLICATE"
            Case ACTION_EDIT
                sTitleAction = "EDIT"
            Case Else
                sTitleAction = ""
        End Select
        ' An action outside the four known codes leaves the title as "Transaction - " with nothing
        ' after it.
        Me.Text = "Transaction - " & sTitleAction

        'Show the form
        Me.ShowDialog()

    End Sub
    ''' <summary>
    ''' Checks run in the order name, account number, amount, reference. The first failure calls
    ''' SetErrField and exits with False; only a full pass returns True, and that pass has already
    ''' set smACNo.
    ''' </summary>
    Private Function Validate_Input_OK()
        'Context
        '   This function validates the input data
        Dim sBankCode As String, sBranchCode As String, sACCode As String, sChkDigit As String
        Dim nTemp As Short

        'Initialize the return value
        Validate_Input_OK = False

        'A.  A/C Name ==> blank
        If Trim(txtACName.Text) = "" Then
            ModAPmain.SetErrField(txtACName, "Field must not be blank.", "Field Required")
            Exit Function
        End If

        ' The bank code is characters 1–3 and the branch code is characters 5–7 of the masked
        ' text. The account code is everything from the seventh character of the
        ' FormatMaskClipText result, while sChkDigit is the masked text from position 9 onward.
        sBankCode = Mid(mskACNO.Text, 1, 3)
        sBranchCode = Mid(mskACNO.Text, 5, 3)
        sACCode = Mid(clsUtilities.FormatMaskClipText(mskACNO.Text, "-"), 7)
        sChkDigit = Mid(mskACNO.Text, 9)

        'B.  A/C No  ==> Blank
        '            ==> Invalid data
        If Trim(clsUtilities.FormatMaskClipText(mskACNO.Text, "-")) = "" Then
            ModAPmain.SetErrField(mskACNO, "Field must not be blank.", "Field Required")
            Exit Function
        End If

        'Bank Code ==> El. 0 Invalid
        If InStr(1, sBankCode, " ") <> 0 Or Val(sBankCode) = 0 Then
            ModAPmain.SetErrField(mskACNO, "Bank code is invalid.", "Invalid Account Number")
            Exit Function
        End If

        'A/C Code ==> Invalid Data
        If Not (GobalVar.ugSystem.bZENRELIXFunc) Then
            'Common AP
            If Len(sACCode) > 31 Then
                ' The 31-character upper limit applies only when bZENRELIXFunc is off; the
                ' 6-character minimum below applies in both cases.
                ModAPmain.SetErrField(mskACNO, "The length of A/C must be shorter than or equal to 31 characters.", "Invalid Account Number")
                Exit Function
            End If
        End If
        If Len(sACCode) < 6 Then
            ModAPmain.SetErrField(mskACNO, "Invalid account number", "Invalid Account Number")
            Exit Function
        End If

        'check check digit error
        nTemp = InStr(1, sChkDigit, " ")
        If nTemp Then
            If nTemp <= Len(sACCode) Then
                'The input account is not the full account
                ModAPmain.SetErrField(mskACNO, "Invalid account number", "Invalid Account Number")
                Exit Function
            End If
        End If

        'Make up the A/C No. which can be written into database
        smACNo = sBankCode & "-" & sBranchCode & "-" & sACCode

        'C.  Amount  ==> Blank
        '            ==> Non-numeric Data
        '            ==> El 0
        '            ==> >=100,000,000
        If Trim(mskAmount.Text) = "" Then
            ModAPmain.SetErrField(mskAmount, "Field must not be blank.", "Field Required")
            Exit Function
        End If

        ' Unlike Display and the Leave handler, this comparison upper-cases the text, so "delete"
        ' typed in any case also bypasses the amount checks.
        If Not (IsNumeric(Trim(mskAmount.Text))) And (UCase(Trim(mskAmount.Text)) <> "DELETE") Then
            ModAPmain.SetErrField(mskAmount, "Input data is not numeric.  Please retry.", "Non-Numeric Input")
            Exit Function
        End If

        ' Val reads the text after FormatMaskClipText with ","; a value of 0, e.g. "0.00", fails
        ' here.
        If Val(clsUtilities.FormatMaskClipText(Trim(mskAmount.Text), ",")) = 0 And (UCase(Trim(mskAmount.Text)) <> "DELETE") Then
            ModAPmain.SetErrField(mskAmount, "Field must not be zero.", "Field Required")
            Exit Function
        End If


        If Val(clsUtilities.FormatMaskClipText(Trim(mskAmount.Text), ",")) > 99999999.99 And (UCase(Trim(mskAmount.Text)) <> "DELETE") Then
            ModAPmain.SetErrField(mskAmount, "The maximum amount is 99,999,999.99", "Exceed Amount Limit")
            Exit Function
        End If

        ' A negative amount such as -5 passes the zero and maximum checks and is caught here.
        If Val(clsUtilities.FormatMaskClipText(Trim(mskAmount.Text), ",")) < 0.01 And (UCase(Trim(mskAmount.Text)) <> "DELETE") Then
            ModAPmain.SetErrField(mskAmount, "The input amount should be equal to or greater than 0.01", "Minimum Amount Limit")
            Exit Function
        End If

        'D.  Debtor's Reference  ==> Blank (To DC only)
        If Trim(txtRef.Text) = "" And smTxType = "08" Then
            ' The reference is compulsory only for transaction type "08".
            ModAPmain.SetErrField(txtRef, "Please input the ""Debtor's Reference""", "Field Required")
            Exit Function
        End If

        'Otherwise
        Validate_Input_OK = True
    End Function
    Private Sub mskAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mskAmount.TextChanged
        ' Limits the amount field to 12 characters while the user types.
        sbr01_CheckLen(mskAmount, 12)
    End Sub
    Private Sub mskAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mskAmount.Enter
        ' Restores the raw, unformatted amount and selects all of it, so typing replaces the whole
        ' value.
        mskAmount.Text = mskAmountClipText
        mskAmount.SelectionStart = 0
        mskAmount.SelectionLength = Len(mskAmount.Text)

    End Sub
    Private Sub txtACName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtACName.TextChanged
        ' The name field allows 140 characters.
        sbr01_CheckLen(txtACName, 140)
    End Sub
    Private Sub txtACName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtACName.KeyPress
        ' The key is upper-cased before fnt01_CheckValidChar tests it, and an accepted key is
        ' written back in upper case, so the field always fills in capitals. A rejected key shows
        ' a message and becomes Chr(0) with Handled set.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = Asc(UCase(Chr(KeyAscii)))
        If fnt01_CheckValidChar(KeyAscii) Then
        Else
            MsgBox("The """ & Chr(KeyAscii) & """ character is not acceptable", MsgBoxStyle.Exclamation, "Invalid Character")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRef_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRef.TextChanged
        ' The reference field allows 18 characters.
        sbr01_CheckLen(txtRef, 18)
    End Sub
    Private Sub txtRef_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRef.KeyPress
        ' Uses the same upper-case-and-validate filter as the name field.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = Asc(UCase(Chr(KeyAscii)))
        If fnt01_CheckValidChar(KeyAscii) Then
        Else
            MsgBox("The """ & Chr(KeyAscii) & """ character is not acceptable", MsgBoxStyle.Exclamation, "Invalid Character")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub mskAmount_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskAmount.Leave
        ' Saves the raw text before formatting it, so the next Enter can restore it. "DELETE" and
        ' blank text are left unformatted, and the length check is detached so it does not act on
        ' the longer formatted string.
        mskAmountClipText = mskAmount.Text
        'If the input is not delete or empty, then format
        If Not (mskAmountClipText = "DELETE" OrElse Trim(mskAmountClipText) = String.Empty) Then
            RemoveHandler mskAmount.TextChanged, AddressOf mskAmount_TextChanged
            mskAmount.Text = VB6.Format(mskAmountClipText, "#,###,###,###,##0.00")
            AddHandler mskAmount.TextChanged, AddressOf mskAmount_TextChanged
        End If
    End Sub
    Private Sub mskACNO_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskACNO.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = Asc(UCase(Chr(KeyAscii)))
        ' Accepts only the digits 0–9 (ASCII 48–57), Ctrl+V (22) and Ctrl+C (3). Every other key,
        ' including other control characters, is suppressed.
        If (KeyAscii < 48 Or KeyAscii > 57) And (KeyAscii <> 22) And (KeyAscii <> 3) Then
            KeyAscii = 0
            e.KeyChar = Chr(KeyAscii)
            e.Handled = True
        End If
    End Sub
    Private Sub mskACNO_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskACNO.MaskInputRejected

    End Sub
End Class
