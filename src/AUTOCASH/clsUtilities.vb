''' <summary>
''' Holds stateless helpers that turn values into strings: a trimmed, length-capped database value,
''' text with a mask character removed, and a split date reordered into year-month-day form.
''' </summary>
Public Class clsUtilities

    ''' <summary>
    ''' Null or DBNull gives an empty string. Otherwise the text is trimmed and then cut to
    ''' maxLength characters, for example "  ABCDEF " with 4 gives "ABCD", and 0 gives "".
    ''' </summary>
    Public Shared Function CnvToString(ByVal obj As Object, ByVal maxLength As Integer) As String
        Dim retVal As String = String.Empty

        If obj IsNot Nothing AndAlso obj IsNot DBNull.Value Then
            retVal = obj.ToString().Trim()

            If Not String.IsNullOrEmpty(retVal) Then
                If retVal.Length > maxLength Then
                    retVal = Mid(retVal, 1, maxLength)
                End If
            End If
        End If

        Return retVal
    End Function


    ''' <summary>
    ''' Remove the format char in the original value
    ''' </summary>
    ''' <param name="oriValue">original value</param>
    ''' <param name="formatChar"> format char</param>
    ''' <returns> </returns>
    ''' <remarks></remarks>
    Public Shared Function FormatMaskClipText(ByVal oriValue As String, ByVal formatChar As String) As String
        Dim retValue As String = String.Empty
        ' An empty or null value returns empty without checking formatChar. An empty formatChar
        ' throws only when there is text to strip, for example "12-34-56" with "-" gives "123456".
        If Not String.IsNullOrEmpty(oriValue) Then
            If Not String.IsNullOrEmpty(formatChar) Then
                retValue = oriValue.Replace(formatChar, "")
            Else
                Throw New Exception("Format Char can't be empty")
            End If
        End If
        Return retValue
    End Function

    Public Enum DateFormatType
        ddMMyyyy
        MMddyyyy
        yyyyMMdd
    End Enum

    Public Shared Function FormatDateStandard(d As String, format As DateFormatType, separator As String) As String
        Dim ret As String = String.Empty
        ' Output is always the three parts joined by "-" in year, month, day order, for example
        ' "a/b/c" with ddMMyyyy and "/" gives "c-b-a". Parts are not validated or padded.
        If Not String.IsNullOrEmpty(d) AndAlso Not String.IsNullOrEmpty(separator) Then
            Dim dateParts As String() = d.Split(separator)
            ' Any split that does not give exactly three parts returns an empty string. So does a
            ' format value outside the three enum members.
            If dateParts IsNot Nothing AndAlso dateParts.Length = 3 Then
                Select Case format
                    Case DateFormatType.ddMMyyyy
                        ret = dateParts(2) & "-" & dateParts(1) & "-" & dateParts(0)
                    Case DateFormatType.MMddyyyy
                        ret = dateParts(2) & "-" & dateParts(0) & "-" & dateParts(1)
                    Case DateFormatType.yyyyMMdd
                        ret = dateParts(0) & "-" & dateParts(1) & "-" & dateParts(2)
                End Select
            End If
        End If

        Return ret
    End Function

End Class
