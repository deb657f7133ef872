' Stand-in for the Visual Basic 6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6):
' the Support module's Format with VB6's format rules, twips and pixels, and the few form helpers
' the program calls; LabelArray, the designer's holder of a label control array.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ''' <summary>
        ''' VB6's Format: dates with d/m/y/h/n/s codes in either case ("mm" is the month, but minutes
        ''' after an hour code), numbers with 0 # , . codes, text with @ (and ! for left-to-right fill).
        ''' </summary>
        Public Function Format(ByVal expression As Object, Optional ByVal style As String = "") As String
            If expression Is Nothing OrElse IsDBNull(expression) Then Return ""
            If String.IsNullOrEmpty(style) Then Return CStr(expression)
            If style.Contains("@") Then Return FormatText(CStr(expression), style)
            ' Only styles made purely of 0 # , . count as numeric here; a style with %, a currency
            ' sign or a literal goes on to the date branch, and a plain number then comes back
            ' unformatted, whereas VB6's Format applies it (0.5 with "0%" gives "50%" there).
            If Regex.IsMatch(style, "^[0#,.]+$") Then
                If Not IsNumeric(expression) Then Return CStr(expression)
                ' The invariant culture makes the separators . and , whatever the system locale,
                ' whereas VB6 uses the locale's own separators.
                Return CDec(expression).ToString(style, CultureInfo.InvariantCulture)
            End If
            Dim value As Date
            If TypeOf expression Is Date Then
                value = CDate(expression)
            ElseIf TypeOf expression Is TimeSpan Then
                value = Date.MinValue.Add(CType(expression, TimeSpan))
            ElseIf TypeOf expression Is String AndAlso IsDate(expression) Then
                value = CDate(expression)
            Else
                Return CStr(expression)
            End If
            Return value.ToString(DateStyle(style), CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A VB6 date format as a .NET one; every other character is kept as it is.</summary>
        Private Function DateStyle(ByVal style As String) As String
            Dim result As New StringBuilder()
            Dim lastCode As Char = " "c
            Dim i As Integer = 0
            While i < style.Length
                Dim c As Char = Char.ToLowerInvariant(style(i))
                Dim run As Integer = 1
                While i + run < style.Length AndAlso Char.ToLowerInvariant(style(i + run)) = c
                    run += 1
                End While
                Select Case c
                    Case "d"c, "y"c
                        result.Append(c, run)
                    Case "h"c
                        ' h always becomes the 24-hour H, whereas VB6 shows a 12-hour clock when
                        ' the style also has AM/PM, which this mapping does not recognise.
                        result.Append("H"c, Math.Min(run, 2))
                    Case "n"c, "s"c
                        result.Append(If(c = "n"c, "m"c, "s"c), Math.Min(run, 2))
                    Case "m"c
                        result.Append(If(lastCode = "h"c AndAlso run <= 2, "m"c, "M"c), run)
                    Case Else
                        For k As Integer = 1 To run
                            result.Append("\"c).Append(style(i))
                        Next
                End Select
                If "dyhnsm".IndexOf(c) >= 0 Then lastCode = c
                i += run
            End While
            Return result.ToString()
        End Function

        Private Function FormatText(ByVal text As String, ByVal style As String) As String
            Dim slots As Integer = style.Count(Function(ch) ch = "@"c)
            If text.Length >= slots Then Return text
            If style.StartsWith("!") Then Return text.PadRight(slots)
            Return text.PadLeft(slots)
        End Function

        Private _dpi As SizeF = SizeF.Empty

        Private Function Dpi() As SizeF
            If _dpi.IsEmpty Then
                Try
                    Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                        _dpi = New SizeF(g.DpiX, g.DpiY)
                    End Using
                Catch ex As Exception
                    _dpi = New SizeF(96, 96)
                End Try
            End If
            Return _dpi
        End Function

        Public Function TwipsToPixelsX(ByVal x As Double) As Double
            Return x * Dpi().Width / 1440
        End Function

        Public Function TwipsToPixelsY(ByVal y As Double) As Double
            Return y * Dpi().Height / 1440
        End Function

        Public Function PixelsToTwipsX(ByVal x As Double) As Double
            Return x * 1440 / Dpi().Width
        End Function

        Public Function PixelsToTwipsY(ByVal y As Double) As Double
            Return y * 1440 / Dpi().Height
        End Function

        ''' <summary>Makes the button its form's default (accept) button.</summary>
        Public Sub SetDefault(ByVal button As Button, ByVal value As Boolean)
            Dim form As Form = button.FindForm()
            If form Is Nothing Then Return
            If value Then
                form.AcceptButton = button
            ElseIf form.AcceptButton Is button Then
                form.AcceptButton = Nothing
            End If
        End Sub

        Public Function GetActiveControl() As Control
            Dim form As Form = Form.ActiveForm
            If form Is Nothing Then Return Nothing
            If form.ActiveMdiChild IsNot Nothing Then form = form.ActiveMdiChild
            Return form.ActiveControl
        End Function

        Public Function GetItemString(ByVal list As ListControl, ByVal index As Integer) As String
            Dim combo As ComboBox = TryCast(list, ComboBox)
            If combo IsNot Nothing Then Return combo.GetItemText(combo.Items(index))
            Dim listBox As ListBox = CType(list, ListBox)
            Return listBox.GetItemText(listBox.Items(index))
        End Function

        Public Function FontChangeName(ByVal font As Font, ByVal name As String) As Font
            Return New Font(name, font.Size, font.Style, font.Unit)
        End Function
    End Module

    ''' <summary>The designer's holder of a label control array; it holds no labels of its own here.</summary>
    Public Class LabelArray
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
