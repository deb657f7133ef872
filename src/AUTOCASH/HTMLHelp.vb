''' <summary>
''' Shows the program's help file (Help > Contents) through the framework's Help; on mono the
''' viewer named by MONO_HELP_VIEWER opens it.
''' </summary>
Public Class HTMLHelp
    Public CHMFile As String
    Public HHWindow As String

    ''' <summary>The path of help file n, in the program's folder.</summary>
    Public Function HHSetHelpFile(ByVal nFile As Short) As String
        Return System.IO.Path.Combine(My.Application.Info.DirectoryPath, "AUTOCASH" & IIf(nFile > 1, CStr(nFile), "") & ".htm")
    End Function

    Public Sub HHDisplayContents(ByVal hWnd As Integer)
        Help.ShowHelp(Control.FromHandle(New IntPtr(hWnd)), CHMFile)
    End Sub
End Class
