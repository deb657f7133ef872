' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, a device: it
' prints nothing and records what would go on paper in printer.txt in the program's folder; each
' Print is a line, NewPage a form feed line, EndDoc a line that ends the job.
Imports System.IO

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    Public Module PrinterObjectConstants
        Public Const vbPRORPortrait As Short = 1
        Public Const vbPRORLandscape As Short = 2
    End Module

    Public Class Printer
        Public Const EndOfJob As String = "--- END OF JOB ---"
        Private ReadOnly _lines As New List(Of String)

        Public Property Orientation As Short = vbPRORPortrait
        Public Property Font As Font = New Font("Courier New", 10)
        Public Property CurrentX As Single
        Public Property CurrentY As Single
        Public Property ScaleLeft As Single

        Public Property FontSize As Single
            Get
                Return Font.Size
            End Get
            Set(ByVal value As Single)
                Font = New Font(Font.FontFamily, value, Font.Style)
            End Set
        End Property

        ''' <summary>The file the stand-in writes to, in the program's folder.</summary>
        Public Shared ReadOnly Property OutputFile As String
            Get
                Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "printer.txt")
            End Get
        End Property

        Public Sub Print(ByVal ParamArray args As Object())
            _lines.Add(String.Concat(args))
        End Sub

        Public Sub NewPage()
            _lines.Add(ControlChars.FormFeed)
        End Sub

        Public Sub EndDoc()
            _lines.Add(EndOfJob)
            File.AppendAllLines(OutputFile, _lines)
            _lines.Clear()
        End Sub
    End Class

End Namespace
