Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Module ModAPmain
    Private Declare Function OSWinHelp Lib "user32" Alias "WinHelpA" (ByVal hwnd As Integer, ByVal HelpFile As String, ByVal wCommand As Short, ByRef dwData As Integer) As Short

    Public Const FileName_Len As Short = 6
    Public Const Null_ACNO As String = "___-___-_______________________________"
    Public Const Null_ValueDate As String = "____/__/__"
    Public Const Zero_ACNO As String = "000-000-000000000"

    Public Const Line_pre_page As Short = 65

    Public Line_cnt As Short
    Public Page_cnt As Short
    Public Err_Msg As String
    Public sgCurUserID As String
    Public sgCurUserName As String
    Public sgCurUserGrading As String
    Public sgCurFileName As String
    Public sgCurFunction As String
    Public sgCurHelpFile As String
    Public sgCurTxType As String
    Public sgCurPaySeqNo As String

    Public NextFrm As Form ' To allow BatchDetail Screen to display OUTG/CRRG Txn properly ...
    Public Sql_String As String

    Public gPrintFile As Boolean
    Public gBatchFile As String

    Sub Main()
        bg_Demo = False

        If ugSystem.bRegistered = True Then
            Dim frmLogin As frmLogin
            frmLogin = New frmLogin
            frmLogin.ShowDialog()

        Else
            Dim frmRegistration As frmRegistration
            frmRegistration = New frmRegistration
            frmRegistration.ShowDialog()
        End If

    End Sub
    Function Check_User_ID(ByRef Data1 As Object, ByVal Userid As String, ByVal Password As String) As Boolean
        ' *******************************************************************
        ' Date Rev :     11 Aug 1995
        ' Function :     check existance of user id & password
        ' Input    :     userid and password
        ' Return   :     True if pass valudation.
        ' *******************************************************************
        Dim ID_Check_related_Str, UserName, Grading As Object
        Dim txtSearchUserID As Object

        Check_User_ID = False

        Err_Msg = ""

        ID_Check_related_Str = "userid = '" & Replace(Userid, "'", "''") & "'"
        Data1.RecordSource = "select * from userprofile where " & ID_Check_related_Str
        Data1.Refresh()

        ' S00-->
        If Data1.Recordset.EOF = True Then  'Not found
            Err_Msg = "Userid Not Found!"

        ElseIf Data1.Recordset("password") <> Password Then
            'S99-->
            Err_Msg = "Invalid Passwrod!"

        ElseIf (Mid(CStr(Data1.Recordset("status")), 1, 1) = "1") Then
            Err_Msg = "User Already Login!"

        Else    'Pass
            txtSearchUserID = Userid
            UserName = Data1.Recordset("username")
            Grading = Data1.Recordset("grading")
            'S99<--
            Check_User_ID = True
        End If
        'S00<--
    End Function
    Sub SetErrField(ByRef field As Object, ByVal errMsg As String, ByVal errTitle As String)

        MsgBox(errMsg, MsgBoxStyle.Exclamation, errTitle)
        If field.Enabled = True Then
            field.SelectionStart = 0
            field.SelectionLength = Len(field.Text)
            field.Focus()
        End If
    End Sub
    Sub SelText(ByRef field As Object)
        field.SelectionStart = 0
        field.SelectionLength = Len(field.Text)
    End Sub

    Function Cnv_To_String(ByVal iStr As String, ByVal Ilen As Short) As String
        'Convert string to length ilen or fix string by add space
        If Len(iStr) >= Ilen Then
            Cnv_To_String = Mid(iStr, 1, Ilen)
        Else
            Cnv_To_String = iStr & Space(Ilen - Len(iStr))
        End If
    End Function

    Function Cnv_To_Stringx(ByVal iStr As String, ByVal Ilen As Short) As String
        'Convert string to length ilen or fix string by add leading space
        If Len(iStr) >= Ilen Then
            Cnv_To_Stringx = Mid(iStr, Len(iStr) - Ilen + 1)
        Else
            Cnv_To_Stringx = Mid("                         ", 1, Ilen - Len(iStr)) + iStr
        End If
    End Function

    Function Cnv_To_Stringa(ByVal iVal As Object, ByVal Ilen As Short) As String
        If IsNumeric(iVal) Then
            Dim Str1, i As Object
            Str1 = Trim(VB6.Format(iVal, "0000000000000.00"))
            i = Len(Str1)
            Str1 = Mid(Str1, 1, i - 3) & Mid(Str1, i - 1, 2)
            If Len(Str1) >= Ilen Then
                Cnv_To_Stringa = Mid(Str1, Len(Str1) - Ilen + 1)
            Else
                Cnv_To_Stringa = Mid("0000000000000000000000000", 1, Ilen - Len(Str1)) & Str1
            End If
        Else
            Cnv_To_Stringa = VB6.Format(iVal, "!@@@@@@@@@@")
        End If
    End Function

    Sub ShowHelp(ByRef objFrom As System.Windows.Forms.Form, Optional ByVal Help_File_Name As String = "")


        If Help_File_Name = "" Then ' This prevents the use of the INI file and uses the default Help file
        End If

        Const WinHelp_Index As Short = 11 ' Display index of help file

        Dim HelpFile As String

        Dim result As Short
        Dim lngResult As Integer
        Dim ObjRTF As New System.Windows.Forms.RichTextBox() ' Workaround to get a viable Handle to Pass when calling the Help function

        On Error Resume Next


        Const WinHelpContent As Short = 3
        result = OSWinHelp(objFrom.Handle.ToInt32, Help_File_Name, WinHelp_Index, 0)

        If Err().Number Then
            MsgBox(Err().Description)
        End If
    End Sub
    Function Encrypt_Str(ByVal Istring As String, ByVal Key As Short) As String
        ' To encrypt Istring by key number, return string opr[1]
        ' ex. key = 35    'ab--->5354
        Dim Key1 As Short
        Dim sKey, i, j As Object
        Dim t1, t2 As Object
        Dim Str1 As String
        Dim oprt As String
        t1 = Int(Key / 10) 'devide key by 10, get the first character
        t2 = Key Mod 10 ' get the second character
        oprt = ""
        j = 0
        For i = 1 To Len(Istring)   ' get each character
            Key1 = Char_To_Integer(Mid(Istring, i, 1))
            j = j + 1
            Key1 = Key1 + t2
            If j = t1 Then
                j = 0
                t2 = t2 * -1   ' second character * -1 is mean add or minus
            End If
            sKey = VB6.Format(Key1, "00")
            Str1 = Str1 & sKey
        Next i
        oprt = Str1

        Return oprt
    End Function
    Function Char_To_Integer(ByVal InChr As String) As Short
        ' convert character to integer
        Dim i As Object
        Char_To_Integer = 0
        For i = 0 To 255
            If Chr(i) = InChr Then Char_To_Integer = CShort(i)
        Next i
    End Function
    Function Replace_String(ByVal InString As String, ByVal f_char As String, ByVal t_char As String) As String
        ' ********************************************************
        ' Date/Rev:     8 Aug 1995
        ' Function:     Replace one character to another character in the string
        ' Arg:          f_char -from char  t_char -to char
        ' Ex.message$ = Replace_String(message$,".txt",".bak")
        ' ********************************************************

        Dim i As Object
        Dim Outs As String
        Outs = InString
        ' The search goes on after the text just put in, so t_char may hold f_char.
        i = 1 - Len(t_char)
        Do
            If f_char = "" Then Exit Do
            i = InStr(i + Len(t_char), Outs, f_char)
            If i = 0 Then Exit Do
            Outs = Mid(Outs, 1, i - 1) & t_char & Mid(Outs, i + Len(f_char))
        Loop
        Replace_String = Outs
    End Function

    Sub sbr01_CheckLen(ByRef txtBox As Object, ByVal Ilen As Integer)
        ' ********************************************************
        ' Date Rev:     14 Aug 1995
        ' Function:     Check the length of textbox
        ' input:        TextBox name, MAX length
        ' ********************************************************
        If Len(txtBox.Text) > Ilen Then  ' check the length of  textbox
            Beep() ' Beep when the length of textbox > MAX len
            txtBox.Text = (Mid(txtBox.Text, 1, Ilen)) ' change it to match len
            txtBox.SelectionStart = Ilen ' put cursor after string
        End If
    End Sub
    Public Function EnableDisable(ByVal txtIDLevel As String)
        ' The toolbar items count from 0 where the VB6 buttons counted from 1.
        With MDIfrmAPMain
            If txtIDLevel = "S" Then
                .mnuNew.Enabled = False
                .mnuDelete.Enabled = False
                .ctlToolbar.Items.Item(2).Enabled = False
                .ctlToolbar.Items.Item(3).ToolTipText = "View Existing Batch"
                .ctlToolbar.Items.Item(4).Enabled = False
                .mnuUserProfile.Enabled = False
            End If
            If txtIDLevel = "O" Then
                .ctlToolbar.Items.Item(9).Enabled = False
                .mnuDefaultSetting.Enabled = False
                .mnuUserProfile.Enabled = False
            End If
        End With
    End Function
    Function fntInitMDIForm(ByVal sUserName As String, ByVal sLevel As String)
        With MDIfrmAPMain
            .Text = "ALNOVIA AutoCash System - (" & sUserName & ")"
            If sLevel = "S" Then
                .mnuNew.Enabled = False
                .mnuDelete.Enabled = False
                .mnuDuplicate.Enabled = False
                .ctlToolbar.Items.Item(1).Enabled = False
                .ctlToolbar.Items.Item(3).Enabled = False
                .ctlToolbar.Items.Item(4).Enabled = False
                .mnuUserProfile.Enabled = False
            End If
            If sLevel = "O" Then
                .mnuSystem.Visible = False
            End If
        End With
    End Function

    Public Function RemoveDP(ByVal InChr As String) As String
        'Recompile Aug 22,07: V1.613
        'Remove "." ,i.e. retain the "0", for display in Text Boxes on Screen format
        RemoveDP = Mid(InChr, 1, InStr(InChr, ".") - 1) & Mid(InChr, InStr(InChr, ".") + 1, 2)
    End Function

    Public Function packAcct(ByVal InChr As String) As String
        'Recompile Aug 30,07; V1.613
        'Append a "0" when the account number is not 10 characters long
        If (10 - Len(InChr)) = 0 Then
            packAcct = InChr
        Else
            packAcct = InChr & "0"
        End If
    End Function
    Public Function txnCode_to_Desc(ByVal InChr As String) As String
        ' Convert transaction code to corresponding transaction name
        ' Recompile Aug 22, 07
        If InChr = "81" Then
            txnCode_to_Desc = "Manager Cheque Issuance"
        ElseIf InChr = "08" Then
            txnCode_to_Desc = "Direct Debit"
        ElseIf InChr = "20" Then
            txnCode_to_Desc = "Sundry Credit"
        Else
            txnCode_to_Desc = "Salary Credit"
        End If
    End Function

End Module
