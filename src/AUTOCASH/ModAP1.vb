Option Explicit On
Module ModAP1
    '######################################################################
    'Function Name  : fnt01_CheckValidChar
    'Description    : Whether a character may stand in an account name, batch name or reference
    'Parameters     : KeyAscii (already upper-cased by the callers)
    'Return value   : True if acceptable
    '######################################################################
    Public Function fnt01_CheckValidChar(ByVal KeyAscii As Short) As Boolean
        ' Editing keys (Backspace and the other control codes) always pass. The double quote
        ' would break the quoted interface file, and nothing beyond plain text is taken.
        If KeyAscii < 32 Then Return True
        If KeyAscii >= Asc("A") And KeyAscii <= Asc("Z") Then Return True
        If KeyAscii >= Asc("0") And KeyAscii <= Asc("9") Then Return True
        Return InStr(" &'()+,-./:?", Chr(KeyAscii)) > 0
    End Function

    '######################################################################
    'Function Name  : fnt01_CheckValidChar_AZ_09
    'Description    : A-Z and 0-9 only (batch IDs, organisation IDs)
    'Parameters     : KeyAscii
    'Return value   : True if acceptable
    '######################################################################
    Public Function fnt01_CheckValidChar_AZ_09(ByVal KeyAscii As Short) As Boolean
        If KeyAscii < 32 Then Return True
        If KeyAscii >= Asc("A") And KeyAscii <= Asc("Z") Then Return True
        Return KeyAscii >= Asc("0") And KeyAscii <= Asc("9")
    End Function

    '######################################################################
    'Function Name  : fnt01_Hash
    'Description    : One-way hash of a password, tied to its user ID
    'Parameters     : sUserID (upper-cased by the callers), sPassword
    'Return value   : 64 hexadecimal characters (SHA-256)
    '######################################################################
    Public Function fnt01_Hash(ByVal sUserID As String, ByVal sPassword As String) As String
        Using sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
            Dim bHash() As Byte = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(sUserID & ":" & sPassword))
            Return BitConverter.ToString(bHash).Replace("-", "")
        End Using
    End Function
End Module
