Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

''' <summary>
''' Lets the user edit one stored set of default settings: file name, account number, account name,
''' reference, pay code, output directory and, for cheque issuance, two customer names. Load opens
''' the tblSystemPara data control, copies the stored values into the controls and trims the
''' pay-code list according to the ugSystem flags. OK checks the inputs in a fixed order, writes
''' them back to the current record and closes the form. Closing the form by any route closes the
''' data control. KeyPress handlers uppercase typed characters and drop the ones they reject.
''' </summary>
Friend Class frmDefaultSettings
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Only the cheque-issuance pay code shows the two customer-name boxes, and only that choice
    ''' saves them. This handler also runs when Load sets SelectedIndex, so visibility follows the
    ''' stored pay code.
    ''' </summary>
    Private Sub cboDefPayCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDefPayCode.SelectedIndexChanged

        If cboDefPayCode.Text = "Manager Cheque Issuance" Then
            txtOCName1.Visible = True
            txtOCName2.Visible = True
            LblOCName.Visible = True

        Else
            txtOCName1.Visible = False
            txtOCName2.Visible = False
            LblOCName.Visible = False

        End If

    End Sub

	''' <summary>
	''' Nothing is written back; FormClosed still closes the data control.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
	    Me.Close()
	End Sub
	
	''' <summary>
	''' The checks run in order, and the first one that fails marks its field through SetErrField
	''' and leaves without saving anything.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim sBank As String
        Dim sBranch As String
        Dim sAccount As String
        Dim sAcType As String
        Dim iCharPos As Short

        If Trim(txtDefFileName.Text) = "" Then
            SetErrField(txtDefFileName, "Field must not be blank.", "Field Required")
            Return
        End If

        ' Bank is characters 1 to 3 and branch is characters 5 to 7 of the raw masked text.
        ' Character 4 is skipped.
        sBank = Mid(mskDefACNO.Text, 1, 3)
        sBranch = Mid(mskDefACNO.Text, 5, 3)
        sAcType = clsUtilities.FormatMaskClipText(mskDefACNO.Text, "-")
        ' sAccount is everything from the seventh character of the text returned by
        ' FormatMaskClipText. sAcType is reused here as scratch space and is overwritten before it
        ' is saved.
        sAccount = Mid(sAcType, 7)
        ' This raw tail from character 9 on is used only by the space check below.
        sAcType = Mid(mskDefACNO.Text, 9)

        If Trim(clsUtilities.FormatMaskClipText(mskDefACNO.Text, "-")) = "" Then
            SetErrField(mskDefACNO, "Field must not be blank.", "Field Required")
            Return
        End If

        ' Both comparisons must be true to reject, so only 016 and 052 get through.
        If sBank <> "016" And sBank <> "052" Then
            SetErrField(mskDefACNO, "Bank code is invalid. (Must be 016 or 052 only)", "Invalid Account Number")
            Return
        End If

        iCharPos = InStr(1, sAcType, " ", 0)
        ' The account is rejected when the first space in the raw tail falls within the account's
        ' length. For example, with a tail of "1234 5678" and an account of 8 characters, the
        ' space is at 5, and 5 is at most 8, so it is rejected.
        If iCharPos <> 0 And iCharPos <= Len(sAccount) Then
            SetErrField(mskDefACNO, "Invalid account number", "Invalid Account Number")
            Return
        End If

        ' The 31-character upper limit is skipped when bCGUFunc is set. The 8-character minimum
        ' below always applies.
        If Not ugSystem.bCGUFunc Then
            If Len(sAccount) > 31 Then
                SetErrField(mskDefACNO, "The length of A/C must be shorter than or equal to 31 characters.", "Invalid Account Number")
                Exit Sub
            End If
        End If

        If Len(sAccount) < 8 Then
            SetErrField(mskDefACNO, "The length of A/C must be longer than or equal to 8 characters.", "Invalid Account Number")
            Exit Sub
        End If

        If Trim(txtDefACName.Text) = "" Then
            SetErrField(txtDefACName, "Field must not be blank.", "Field Required")
            Return
        End If

        ' A reference is required only for Direct Debit. Other pay codes may save it blank.
        If Trim(txtDefRef.Text) = "" And cboDefPayCode.Text = "Direct Debit" Then
            SetErrField(txtDefRef, "Field must not be blank.", "Field Required")
            Return
        End If

        ' The stored pay code is a two-digit prefix, a dash and the combo text, for example
        ' "22-Salary Credit". Any unlisted choice gets "81". Load maps the prefix back to a list
        ' position, so these prefixes and the list order must stay in step.
        If cboDefPayCode.Text = "Direct Debit" Then
            sAcType = "08" & "-" & cboDefPayCode.Text
        ElseIf cboDefPayCode.Text = "Sundry Credit" Then
            sAcType = "20" & "-" & cboDefPayCode.Text
        ElseIf cboDefPayCode.Text = "Salary Credit" Then
            sAcType = "22" & "-" & cboDefPayCode.Text
        Else
            sAcType = "81" & "-" & cboDefPayCode.Text
        End If

        tblSystemPara.Recordset.Fields("defFileName").Value = txtDefFileName.Text
        ' The account is rebuilt as bank-branch-account.
        tblSystemPara.Recordset.Fields("defACNO").Value = sBank & "-" & sBranch & "-" & sAccount
        tblSystemPara.Recordset.Fields("defacName").Value = txtDefACName.Text
        tblSystemPara.Recordset.Fields("defpaycode").Value = sAcType
        tblSystemPara.Recordset.Fields("defref").Value = txtDefRef.Text
        tblSystemPara.Recordset.Fields("defDirectory").Value = txtPathname.Text
        ' For other pay codes the customer-name fields keep whatever the record already held.
        If cboDefPayCode.Text = "Manager Cheque Issuance" Then
            tblSystemPara.Recordset.Fields("defCustName1").Value = txtOCName1.Text
            tblSystemPara.Recordset.Fields("defCustName2").Value = txtOCName2.Text
        End If
        ' The record is written and the data control refreshed before closing, so reopening shows
        ' the saved values.
        tblSystemPara.Recordset.Update()
        clsDBHelper.ADODCRefresh(tblSystemPara)
        Me.Close()

    End Sub
	
    ''' <summary>
    ''' Runs after both OK and Cancel, because both end with Me.Close.
    ''' </summary>
    Private Sub frmDefaultSettings_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        clsDBHelper.CloseAdodc(tblSystemPara)
    End Sub

    Private Sub frmDefaultSettings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sPayCode As String
        Dim sAcNo As String
        Dim sDefault As String

        tblSystemPara.ConnectionString = clsDBHelper.GetConnectString("acmaster.mdb", "<DB_PASSWORD>")
        tblSystemPara.Refresh()
        txtDefFileName.Text = tblSystemPara.Recordset.Fields("defFileName").Value

        sAcNo = tblSystemPara.Recordset.Fields("defACNO").Value
        ' The trimmed stored number is extended with the last (39 minus its length) characters of
        ' Null_ACNO. For example, a 15-character value takes 24 characters from the end of
        ' Null_ACNO.
        sDefault = Trim(sAcNo) & VB.Right(Null_ACNO, 39 - Len(Trim(sAcNo)))
        mskDefACNO.Text = sDefault

        txtDefACName.Text = tblSystemPara.Recordset.Fields("defACName").Value
        txtDefRef.Text = tblSystemPara.Recordset.Fields("defRef").Value
        ' Only the first two characters are read. Any prefix other than 08, 20 or 22 selects
        ' position 3.
        sPayCode = Mid(tblSystemPara.Recordset.Fields("DefPayCode").Value, 1, 2)

        If sPayCode = "08" Then
            cboDefPayCode.SelectedIndex = 0
        ElseIf sPayCode = "20" Then
            cboDefPayCode.SelectedIndex = 1
        ElseIf sPayCode = "22" Then
            cboDefPayCode.SelectedIndex = 2
        Else
            cboDefPayCode.SelectedIndex = 3
        End If

        txtOCName1.Text = tblSystemPara.Recordset.Fields("defCustName1").Value
        txtOCName2.Text = tblSystemPara.Recordset.Fields("defCustName2").Value

        txtPathname.Text = tblSystemPara.Recordset.Fields("defDirectory").Value
        ' The "<DEFAULT>" marker is matched in any case and shown as the DATA folder under the
        ' application directory. OK saves that resolved path.
        If UCase(txtPathname.Text) = "<DEFAULT>" Then
            txtPathname.Text = My.Application.Info.DirectoryPath & "\DATA"
        End If

        ' Items are removed after the selection is set, so the selected entry can be removed or
        ' its position can move.
        If ugSystem.bMCQFunc = False Then
            cboDefPayCode.Items.RemoveAt(3)
        ElseIf ugSystem.bPayFunc = False And ugSystem.bCGUFunc = False Then
            cboDefPayCode.Items.RemoveAt(2)
            cboDefPayCode.Items.RemoveAt(1)
            cboDefPayCode.Items.RemoveAt(0)
        End If
        ' Falls back to the first remaining item when no item is left selected.
        If cboDefPayCode.SelectedIndex < 0 Then cboDefPayCode.SelectedIndex = 0

    End Sub
	
    Private Sub txtDefACName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDefACName.TextChanged

        ' Runs on every edit, including text set in code during Load.
        Call sbr01_CheckLen(txtDefACName, 140)

    End Sub
	
	Private Sub txtDefACName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDefACName.KeyPress 

		' The character is uppercased and written back to KeyChar, so accepted letters appear in
		' capitals. A rejected key shows a message and is swallowed through Handled.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = Asc(UCase(Chr(KeyAscii)))
        If fnt01_CheckValidChar(KeyAscii) = False Then
            MsgBox("The """ & Chr(KeyAscii) & """ character is not acceptable", vbExclamation, "Invalid Character")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            'UPGRADE_NOTE: eventArgs.Handled 動作はプロパティ スタックに保存されません。 このプロパティにより、イベントが後処理のためにコントロールのデフォルト ハンドラに送信されるかどうかを示します。 ハンドラ値で終了する前に動作を保存するローカル変数を宣言します。
            eventArgs.Handled = True
        End If

	End Sub
	
	Private Sub txtDefFileName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDefFileName.KeyPress 

		' This uses the same pattern as the account-name handler, but with the stricter
		' fnt01_CheckValidChar_AZ_09 check.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = Asc(UCase(Chr(KeyAscii)))
        If fnt01_CheckValidChar_AZ_09(KeyAscii) = False Then
            MsgBox("The """ & Chr(KeyAscii) & """ character is not acceptable", vbExclamation, "Invalid Character")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            'UPGRADE_NOTE: eventArgs.Handled 動作はプロパティ スタックに保存されません。 このプロパティにより、イベントが後処理のためにコントロールのデフォルト ハンドラに送信されるかどうかを示します。 ハンドラ値で終了する前に動作を保存するローカル変数を宣言します。
            eventArgs.Handled = True
        End If

	End Sub
	
	Private Sub txtDefRef_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDefRef.KeyPress 

		' Validated with fnt01_CheckValidChar, like the account name.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = Asc(UCase(Chr(KeyAscii)))
        If fnt01_CheckValidChar(KeyAscii) = False Then
            MsgBox("The """ & Chr(KeyAscii) & """ character is not acceptable", vbExclamation, "Invalid Character")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            'UPGRADE_NOTE: eventArgs.Handled 動作はプロパティ スタックに保存されません。 このプロパティにより、イベントが後処理のためにコントロールのデフォルト ハンドラに送信されるかどうかを示します。 ハンドラ値で終了する前に動作を保存するローカル変数を宣言します。
            eventArgs.Handled = True
        End If

	End Sub
	
	Private Sub mskDefACNO_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskDefACNO.KeyPress

		Dim KeyAscii As Short = Asc(e.KeyChar)
		KeyAscii = Asc(UCase(Chr(KeyAscii)))
		' Digits and control codes 22 and 3 pass unchanged. Any other key is dropped without a
		' message.
		Select Case KeyAscii
			Case 48 To 57
			Case 22
			Case 3
			Case Else
				KeyAscii = 0
                e.KeyChar = Chr(KeyAscii)
                e.Handled = True
		End Select
    End Sub
End Class
