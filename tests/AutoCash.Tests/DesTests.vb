''' <summary>AUTO3DES.clsDes, as the program calls it for the .PY2 and .MCQ files.</summary>
Public Class DesTests
    ''' <summary>
    ''' Each test instance gets its own temp folder, because xUnit constructs the class once per
    ''' test.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "autocash-des-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(_dir)
    End Sub

    <Fact>
    Public Sub EncryptThenDecrypt_GivesTheFileBackByteForByte()
        Dim plain = Path.Combine(_dir, "pay.dhb")
        Dim data = Enumerable.Range(0, 1000).Select(Function(i) CByte(i Mod 251)).ToArray()
        File.WriteAllBytes(plain, data)
        Dim des As New AUTO3DES.clsDes
        Assert.Equal(0S, des.encrypt(plain, Path.Combine(_dir, "pay.py2"), "YOUR_DES_KEY"))
        Assert.NotEqual(data, File.ReadAllBytes(Path.Combine(_dir, "pay.py2")))
        Assert.Equal(0S, des.decrypt(Path.Combine(_dir, "pay.py2"), Path.Combine(_dir, "back.dhb"), "YOUR_DES_KEY"))
        Assert.Equal(data, File.ReadAllBytes(Path.Combine(_dir, "back.dhb")))
    End Sub

    <Fact>
    Public Sub ErrorCodes_MissingSourcePlainTextAndMissingFolder()
        Dim des As New AUTO3DES.clsDes
        Dim plain = Path.Combine(_dir, "plain.txt")
        File.WriteAllText(plain, "H016001 this is not an encrypted file at all" & vbCrLf)
        Assert.Equal(101S, des.decrypt(Path.Combine(_dir, "none.py2"), Path.Combine(_dir, "out.txt"), "YOUR_DES_KEY"))
        Assert.Equal(102S, des.decrypt(plain, Path.Combine(_dir, "out.txt"), "YOUR_DES_KEY"))
        Assert.Equal(201S, des.encrypt(plain, Path.Combine(_dir, "nofolder", "out.py2"), "YOUR_DES_KEY"))
    End Sub

    <Fact>
    Public Sub Encrypt_GoesOnWhileItsLogFileIsHeldByAnotherWriter()
        Dim plain = Path.Combine(_dir, "held.txt")
        File.WriteAllText(plain, "some payment lines")
        ' The log file's name as AUTO3DES builds it.
        Using held As New FileStream("C:\cymerex\ATUO3DES\\" & Today.ToString("yyyyMMdd") & ".log", FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
            Dim run = Threading.Tasks.Task.Run(Function() New AUTO3DES.clsDes().encrypt(plain, Path.Combine(_dir, "held.py2"), "YOUR_DES_KEY"))
            Assert.True(run.Wait(10000), "the log kept retrying")
            Assert.Equal(0S, run.Result)
        End Using
    End Sub
End Class
