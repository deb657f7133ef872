' Stand-in for Scripting.FileSystemObject (the Windows Script runtime), for
' CreateObject("Scripting.FileSystemObject"): GetFile(...).Delete() and DeleteFile. As on Windows,
' a file name matches in any letter case.
Imports System.IO

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function GetFile(ByVal filePath As String) As File
            Return New File(Find(filePath))
        End Function

        Public Sub DeleteFile(ByVal fileSpec As String, Optional ByVal force As Boolean = False)
            Dim found As String = Find(fileSpec)
            If force Then IO.File.SetAttributes(found, FileAttributes.Normal)
            IO.File.Delete(found)
        End Sub

        Private Shared Function Find(ByVal filePath As String) As String
            If IO.File.Exists(filePath) Then Return filePath
            Dim folder As String = Path.GetDirectoryName(Path.GetFullPath(filePath))
            For Each candidate As String In Directory.GetFiles(folder)
                If String.Equals(Path.GetFileName(candidate), Path.GetFileName(filePath), StringComparison.OrdinalIgnoreCase) Then Return candidate
            Next
            Throw New FileNotFoundException("File not found", filePath)
        End Function
    End Class

    Public Class File
        Private ReadOnly _path As String

        Friend Sub New(ByVal filePath As String)
            _path = filePath
        End Sub

        ''' <summary>
        ''' force is ignored here, while in the Windows Script runtime true also deletes a read-only
        ''' file and false refuses to.
        ''' </summary>
        Public Sub Delete(Optional ByVal force As Boolean = False)
            IO.File.Delete(_path)
        End Sub
    End Class

End Namespace
