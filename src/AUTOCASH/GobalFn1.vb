Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Module GobalFn1
    '######################################################################
    'Function Name  : fnt_BypassLostFocus
    'Description    : Bypass the LostFocus of the active control
    'Parameters     : None
    'Return value   : None
    '######################################################################
    Public Function fnt_BypassLostFocus() As Short
        ' Any failure while reading the active control falls through to the handler, which returns
        ' the 0 already set below.
        On Error GoTo Err_Handler
        Dim ctlActive As System.Windows.Forms.Control
        ' Default result 0 means "do not bypass". It also covers the case of no active control,
        ' because TypeOf Nothing Is Button is False.
        fnt_BypassLostFocus = 0
        ctlActive = VB6.GetActiveControl()
        If TypeOf ctlActive Is System.Windows.Forms.Button Then
            ' Returns -1 only for a button whose caption is exactly "Cancel" or "Exit", so that
            ' LostFocus checks can be skipped. The match is case-sensitive, so a caption such as
            ' "&Cancel" does not match.
            If ctlActive.Text = "Cancel" Or ctlActive.Text = "Exit" Then fnt_BypassLostFocus = -1
        End If
        Exit Function
Err_Handler:
        Exit Function
    End Function
    '######################################################################
    'Function Name  : fnt_CDbl
    'Description    : Filter "" to "0" in return value
    'Parameters     : String
    'Return value   : Double
    '######################################################################
    Public Function fnt_CDbl(ByVal s_No As String) As Double
        ' Trim of Nothing gives "", so Nothing, "" and all-blank text all give 0. Any other text
        ' must be numeric, or the implicit conversion below throws.
        If Trim(s_No) = "" Then
            fnt_CDbl = 0.0#
        Else
            fnt_CDbl = s_No
        End If
    End Function
    '######################################################################
    'Function Name  : fnt_CSng
    'Description    : FIlter "" to "0" in return value
    'Parameters     : String
    'Return Value   : Single
    '######################################################################
    Public Function fnt_CSng(ByVal s_No As String) As Single
        ' Same rule as fnt_CDbl: Nothing or blank gives 0, and non-numeric text throws.
        If Trim(s_No) = "" Then
            fnt_CSng = 0.0!
        Else
            fnt_CSng = s_No
        End If
    End Function
    '######################################################################
    'Function Name  : fnt_NumEmpty
    'Description    : Return "" if the value of given variable is empty
    'Parameters     : Variant
    'Return Value   : Double
    '######################################################################
    Public Function fnt_NumEmpty(ByVal v_Str As Object) As Object
        ' Nothing & "" is "", so Nothing and "" both give "". Blank text such as "  " is not
        ' trimmed first, so it reaches CDbl and throws.
        If v_Str & "" = "" Then
            fnt_NumEmpty = ""
        Else
            fnt_NumEmpty = CDbl(v_Str)
        End If
    End Function
    '######################################################################
    'Function Name  : fnt_NumZero
    'Description    : Filter "" to "0" in return value
    'Parameters     : Variant
    'Return Value   : Double
    '######################################################################
    Public Function fnt_NumZero(ByVal v_Number As Object) As Double
        ' Nothing is tested first because ToString on Nothing would throw.
        If IsNothing(v_Number) Then
            fnt_NumZero = 0.0#
        ElseIf v_Number.ToString.Trim = "" Then
            fnt_NumZero = 0.0#
        Else
            fnt_NumZero = v_Number
        End If
    End Function
    '######################################################################
    'Function Name  : fnt_StrEmpty
    'Description    : Return "" if the value of given variable is empty
    'Parameters     : Variant
    'Return Value   : Variant
    '######################################################################
    Public Function fnt_StrEmpty(ByVal v_Str As Object) As Object
        ' Blank text is not caught here, but the Trim below still turns it into "".
        If v_Str & "" = "" Then
            fnt_StrEmpty = ""
        Else
            fnt_StrEmpty = Trim(v_Str)
        End If
    End Function

    '######################################################################
    'Function Name  : fnt_StrNull
    'Description    : Return vbNULLString if the value of given variable is empty
    'Parameters     : Variant
    'Return Value   : Variant
    '######################################################################
    Public Function fnt_StrNull(ByVal v_Str As Object) As Object
        ' Trimming before the test makes Nothing, "" and all-blank text return vbNullString
        ' (Nothing) rather than "".
        If Trim(v_Str & "") = "" Then
            fnt_StrNull = vbNullString
        Else
            fnt_StrNull = Trim(v_Str)
        End If
    End Function
    '######################################################################
    'Function Name  : fnt_TailorSingleQuote
    'Description    : Tailor the string that is not well constitute with single quote before processing SQL statement
    'Parameters     : String
    'Return Value   : String
    '######################################################################
    Public Function fnt_TailorSingleQuote(ByVal s_Target As String) As String
        Dim l_Position As Short
        Dim s_Temp As String = ""
        ' Each single quote is doubled so the text can sit inside a quoted SQL literal, for
        ' example O'Neil becomes O''Neil.
        l_Position = VB.InStr(s_Target, "'")
        If l_Position = 0 Then
            fnt_TailorSingleQuote = s_Target
        Else
            Do Until l_Position = 0
                ' Left keeps the found quote and one more is appended. The rest is then searched
                ' after that quote, so each quote is doubled exactly once.
                s_Temp = s_Temp & VB.Left(s_Target, l_Position) & "'"
                s_Target = VB.Mid(s_Target, l_Position + 1)
                l_Position = VB.InStr(s_Target, "'")
            Loop
            fnt_TailorSingleQuote = s_Temp & s_Target
        End If
    End Function
    '######################################################################
    'Function Name  : fnt_SQLNum
    'Description    : Filter "" to "NULL" before processing SQL statement
    'Parameters     : Variant
    'Return Value   : String
    '######################################################################
    Public Function fnt_SQLNum(ByVal v_Str As Object) As String
        ' Nothing or "" becomes the literal NULL. Blank or non-numeric text reaches CDec and
        ' throws.
        If v_Str & "" = "" Then
            fnt_SQLNum = "NULL"
        Else
            fnt_SQLNum = CDec(v_Str)
        End If
    End Function
    '######################################################################
    'Function Name  : fnt_sqlstr
    'Description    : Filter quotes and format the expression before processing SQL statement
    'Parameters     : Variant
    'Return Value   : String
    '######################################################################
    Public Function fnt_sqlstr(ByVal v_Str As Object) As String
        ' Nothing or "" becomes NULL. Blank text gives '' because it is trimmed to empty before
        ' quoting.
        If v_Str & "" = "" Then
            fnt_sqlstr = "NULL"
        Else
            fnt_sqlstr = "'" & fnt_TailorSingleQuote(Trim(v_Str)) & "'"
        End If
    End Function
    '######################################################################
    'Function Name  : fnt_SQLStrEmpty
    'Description    : Filter "" to "''" before processing SQL statement
    'Parameters     : Variant
    'Return Value   : String
    '######################################################################
    Public Function fnt_SQLStrEmpty(ByVal v_Str As Object) As String
        ' Same as fnt_sqlstr except that Nothing or "" gives '' instead of NULL.
        If v_Str & "" = "" Then
            fnt_SQLStrEmpty = "''"
        Else
            fnt_SQLStrEmpty = "'" & fnt_TailorSingleQuote(Trim(v_Str)) & "'"
        End If
    End Function
    '######################################################################
    'Function Name  : fnt_XCompare
    'Description    : Comparing 2 given variables with handling null value
    'Parameters     : 2 Variant
    'Return Value   : Short (0= not equal ; -1 = equal)
    '######################################################################
    Public Function fnt_XCompare(ByVal v_X As Object, ByVal v_Y As Object) As Short
        Dim I_XisNull As Short
        Dim I_YisNull As Short

        ' The Boolean is stored as a Short: True is -1 and False is 0, so And/Not below act as
        ' logical operators.
        I_XisNull = IsNothing(v_X)
        I_YisNull = IsNothing(v_Y)

        'Both variables contain nothing
        If I_XisNull And I_YisNull Then
            fnt_XCompare = -1
            Exit Function
        End If

        'One of the variables contains nothing, but not both.
        If (I_XisNull And Not I_YisNull) Or (Not I_XisNull And I_YisNull) Then
            fnt_XCompare = 0
            Exit Function
        End If

        'Both variables contain something.
        fnt_XCompare = v_X = v_Y
    End Function
    '######################################################################
    'Subrouinte Name  : sbr_CenterForm
    'Description    : Put a given form in the center of the screen
    'Parameters     : 2 Form and 1 Boolean
    '######################################################################
    Public Sub sbr_CenterForm(ByRef f As System.Windows.Forms.Form, Optional ByRef b_MDIChild As Boolean = False, Optional ByRef MDIf As System.Windows.Forms.Form = Nothing)
        Dim l_SysHeight As Integer
        Dim l_SysWidth As Integer
        Dim l_airSpace As Integer
        Dim l_Height As Integer
        If b_MDIChild Then
            ' MDIf must be supplied when b_MDIChild is True. All sizes here are worked in twips.
            l_SysHeight = VB6.PixelsToTwipsY(MDIf.Height)
            l_SysWidth = VB6.PixelsToTwipsX(MDIf.Width)
        Else
            l_SysHeight = VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height)
            l_SysWidth = VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width)
        End If
        ' A fixed 1450 twips is reserved from the height. Example: a 1080 px screen at 15 twips/px
        ' is 16200, leaving 14750. A 600 px form (9000) gets (14750-9000)\2 = 2875 twips, about
        ' 192 px from the top.
        l_Height = l_SysHeight - 250 - 400 - 400 - 400
        l_airSpace = (l_Height - VB6.PixelsToTwipsY(f.Height)) \ 2
        ' A form taller than the remaining space is pinned to the top, and its horizontal centre
        ' is shifted by 400 twips.
        If l_airSpace < 0 Then
            f.Top = 0
            f.Left = VB6.TwipsToPixelsX((l_SysWidth - VB6.PixelsToTwipsX(f.Width) - 400) \ 2)
        Else
            f.Top = VB6.TwipsToPixelsY(l_airSpace)
            f.Left = VB6.TwipsToPixelsX((l_SysWidth - VB6.PixelsToTwipsX(f.Width)) \ 2)
        End If
    End Sub
    '######################################################################
    'Subrouinte Name  : sbr_ErrMsg
    'Description    : Show an error message
    'Parameters     : 1 Long and 1 String
    'Return Value   : None
    '######################################################################
    Public Sub sbr_ErrMsg(ByVal l_Errno As Integer, ByVal s_Errmsg As String)
        Dim s_Temp As String
        ' Str puts a leading space before non-negative numbers, so error 5 gives "Error # 5 :
        ' ...".
        s_Temp = "Error #" & Str(l_Errno) & " : " & s_Errmsg
        MsgBox(s_Temp, MsgBoxStyle.Exclamation, "System Error")
    End Sub
    '######################################################################
    'Function Name  : fnt_DesResultMessage
    'Description    : The message for an AUTO3DES.clsDes return code, as ImportPAYfile shows it
    'Parameters     : Return code (not RC_OK)
    'Return Value   : String
    '######################################################################
    Public Function fnt_DesResultMessage(ByVal n_Code As Short) As String
        Select Case n_Code
            Case AUTO3DES.clsDes.RC_SOURCE_NOT_FOUND
                fnt_DesResultMessage = "source file not found."
            Case AUTO3DES.clsDes.RC_SOURCE_INVALID
                fnt_DesResultMessage = "source file invalid."
            Case AUTO3DES.clsDes.RC_DEST_PATH_NOT_FOUND
                fnt_DesResultMessage = "destination file path not found."
            Case Else
                fnt_DesResultMessage = "system error."
        End Select
    End Function
End Module
