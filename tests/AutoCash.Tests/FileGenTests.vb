Imports AUTOCASH

''' <summary>The bank files: .PY2 and .CGU (frmGenFile), File > Encrypt File and the I2 file.</summary>
Public Class FileGenTests
    Inherits ScreenTest

    ''' <summary>
    ''' The value date is written as dd/MM/yyyy, the form mskPostDate expects. The screen accepts
    ''' only dates from tomorrow to 30 days ahead.
    ''' </summary>
    Private Function PostDate() As String
        Return ChequeTests.ValueDate().ToString("dd/MM/yyyy")
    End Function

    ''' <summary>
    ''' Each row becomes one "name|account|amount text|reference" string, with names and accounts
    ''' trimmed, in SpAutoSeq order, so two batches compare directly with Assert.Equal.
    ''' </summary>
    Private Function Entries(ByVal batchID As String) As String()
        Return TestDb.Rows("SELECT trim(SpACName), trim(SptmpACNo), SpAmtDesc, SpPayRef FROM APDETAIL WHERE SpFileName = ? ORDER BY SpAutoSeq", batchID) _
            .Select(Function(r) String.Join("|", r)).ToArray()
    End Function

    <Fact>
    Public Sub Py2_GeneratedThenImportedIntoAnotherBatchGivesTheSameEntries()
        TestDb.AddPaymentBatch("B0001", "20", {"PAYEE ONE", "016-001-1111111", "1234.50", "REF ONE"}, {"PAYEE TWO", "052-002-22222222", "DELETE", "REF TWO"})
        Dim gen As New frmGenFile()
        gen.Display(TASK_GEN_PAY)
        Assert.Equal("APPB0001.PY2", gen.txtFileName.Text)
        gen.mskPostDate.Text = PostDate()
        gen.txtPathname.Text = TempDir
        gen.cmdOK.PerformClick()
        Assert.Contains(Driver.Messages, Function(m) m.Contains("is generated successfully"))
        Assert.Equal(PostDate().Replace("/", ""), TestDb.Scalar("SELECT fpPostDate FROM APHEADER WHERE fpFileName = 'B0001'"))

        ' A salary batch: the type differs, and declining leaves no decrypted copy behind.
        TestDb.AddPaymentBatch("B0002", "22")
        ' Queued answers are consumed in order by the message boxes. The first import meets the
        ' type mismatch and is answered No, leaving no entries and no aptemp.tmp. The second
        ' import is answered Yes and copies the entries.
        Driver.Answers.Enqueue("No")
        Driver.Answers.Enqueue("Yes")
        OpenBatch("B0002").ImportPAYfile(Path.Combine(TempDir, "APPB0001.PY2"))
        Assert.Empty(Entries("B0002"))
        Assert.False(File.Exists(Path.Combine(TestDb.Folder, "aptemp.tmp")))
        OpenBatch("B0002").ImportPAYfile(Path.Combine(TempDir, "APPB0001.PY2"))
        Assert.Equal(Entries("B0001"), Entries("B0002"))
    End Sub

    <Fact>
    Public Sub Py2_LayoutHasTheReadersPositionsAndTenDigitAmounts()
        TestDb.AddPaymentBatch("B0001", "08", {"PAYEE ONE", "016-001-1111111", "1234.50", "REF ONE"})
        Dim plain = Path.Combine(TempDir, "plain.txt")
        Assert.True(New frmGenFile().GenPY2File("B0001", "05012027", Path.Combine(TempDir, "APCB0001.PY2")))
        Assert.Equal(0S, New AUTO3DES.clsDes().decrypt(Path.Combine(TempDir, "APCB0001.PY2"), plain, "YOUR_DES_KEY"))
        Dim lines = File.ReadAllLines(plain)
        Assert.Equal("016", lines(0).Substring(1, 3))
        Assert.Equal("08 ", lines(0).Substring(38, 3))
        Assert.Equal("05012027", lines(0).Substring(53, 8))
        Assert.Equal("APCB0001", lines(0).Substring(62, 8))
        Assert.Equal("ACME LTD", lines(0).Substring(105))
        Assert.Equal("PAYEE ONE", lines(1).Substring(13, 140).Trim())
        Assert.Equal("0000123450", lines(1).Substring(190, 10))
        Assert.Equal("REF ONE", lines(1).Substring(210))
    End Sub

    <Fact>
    Public Sub Cgu_GeneratedThenImportedGivesTheSameEntries()
        TestDb.AddPaymentBatch("D0001", "08", {"DEBTOR ONE", "016-001-1111111", "99.99", "DREF1"}, {"DEBTOR TWO", "016-003-3333333", "12345.60", "DREF2"})
        Dim gen As New frmGenFile()
        gen.Display(TASK_GEN_CGU)
        Assert.Equal("APCD0001.CGU", gen.txtFileName.Text)
        gen.mskPostDate.Text = PostDate()
        gen.txtPathname.Text = TempDir
        gen.cmdOK.PerformClick()
        TestDb.AddPaymentBatch("D0002", "08")
        Dim batch = OpenBatch("D0002")
        batch.ImportCGUDDfile(Path.Combine(TempDir, "APCD0001.CGU"))
        Assert.Equal({"DEBTOR ONE|016-001-1111111|000000099.99|DREF1", "DEBTOR TWO|016-003-3333333|000012345.60|DREF2"}, Entries("D0002"))
        Assert.Equal(2, batch.dgvAmount.Rows.Count)
        Assert.Equal("12445.59", TestDb.Scalar("SELECT sum(spAmount) FROM APDETAIL WHERE SpFileName = 'D0002'"))
    End Sub

    <Fact>
    Public Sub GenerateFile_RefusesADateOutsideTheWindowAMissingFolderAndABlankName()
        TestDb.AddPaymentBatch("B0001", "20", {"PAYEE", "016-001-1111111", "1.00", "R"})
        Dim gen As New frmGenFile()
        gen.Display(TASK_GEN_PAY)
        gen.txtPathname.Text = TempDir
        gen.mskPostDate.Text = Today.AddDays(40).ToString("dd/MM/yyyy")
        gen.cmdOK.PerformClick()
        gen.mskPostDate.Text = PostDate()
        gen.txtPathname.Text = Path.Combine(TempDir, "missing")
        gen.cmdOK.PerformClick()
        gen.txtPathname.Text = TempDir
        gen.txtFileName.Text = " "
        gen.cmdOK.PerformClick()
        Assert.Equal(3, Driver.Messages.Count)
        Assert.Contains("Posting Date should be tomorrow or within 30 days!", Driver.Messages(0))
        Assert.Contains(MC_INVALID_DIR, Driver.Messages(1))
        Assert.Contains(MC_REQUIRED_FIELD, Driver.Messages(2))
        Assert.Empty(Directory.GetFiles(TempDir))
    End Sub

    <Fact>
    Public Sub EncryptFile_TurnsAnOldDhbFileIntoAPy2ThatImports()
        TestDb.AddPaymentBatch("B0001", "22")
        Dim dhb = Path.Combine(TempDir, "OLD.DHB")
        File.WriteAllLines(dhb, {"P016001" & "123456789".PadRight(31) & "22 " & "BATCH B0001 " & "01012027" & " " & "APPB0001" & "00001" & "00000000500" & "0000000" & "000000000000" & "ACME LTD",
                                 "D" & "SAL1".PadRight(12) & "STAFF ONE".PadRight(140) & "016001" & "7654321".PadRight(31) & "0000000500" & "0101" & Space(6) & "SAL1"})
        Dim enc As New frmEncrypt()
        enc.Show()
        enc.txtSourceFile.Text = dhb
        enc.txtDestFile.Text = Path.Combine(TempDir, "NEW.PY2")
        enc.cmdOK.PerformClick()
        Assert.Contains(Driver.Messages, Function(m) m.Contains("is encrypted successfully"))
        OpenBatch("B0001").ImportPAYfile(Path.Combine(TempDir, "NEW.PY2"))
        Assert.Equal({"STAFF ONE|016-001-7654321|5.00|SAL1"}, Entries("B0001"))

        ' A source file that does not exist is reported with the "source file not found." message.
        Dim enc2 As New frmEncrypt()
        enc2.Show()
        enc2.txtSourceFile.Text = Path.Combine(TempDir, "NONE.DHB")
        enc2.txtDestFile.Text = Path.Combine(TempDir, "X.PY2")
        enc2.cmdOK.PerformClick()
        Assert.Contains(Driver.Messages, Function(m) m.Contains("source file not found."))
    End Sub

    <Fact>
    Public Sub I2File_HasTheHeaderAndOneLinePerEntry()
        ' With no batch the screen opens and OK says so.
        Dim none As New frmGenI2File()
        ' With no batch in the database, OK gives exactly one message and writes nothing.
        none.Display()
        none.mskPostDate.Text = PostDate()
        none.txtOrgID.Text = "ORG1"
        none.cmdOK.PerformClick()
        Assert.Contains("No record found", Driver.Messages.Single())
        none.Close()
        Driver.Messages.Clear()
        TestDb.AddPaymentBatch("B0001", "20", {"PAYEE ONE", "016-001-1111111", "1234.50", "REF1"}, {"PAYEE TWO", "016-001-2222222", "DELETE", "REF2"})
        Dim i2 As New frmGenI2File()
        i2.Display()
        i2.mskPostDate.Text = PostDate()
        i2.txtPathname.Text = TempDir
        i2.txtOrgID.Text = "ORG1"
        ' A file that cannot be written is reported.
        Directory.CreateDirectory(Path.Combine(TempDir, "I2.DIR"))
        i2.txtFileName.Text = "I2.DIR"
        i2.cmdOK.PerformClick()
        Assert.Single(Driver.Messages)
        i2.txtFileName.Text = "I2.TXT"
        i2.cmdOK.PerformClick()
        Dim lines = File.ReadAllLines(Path.Combine(TempDir, "I2.TXT"))
        ' The I2 file holds one header line starting with 0 and one line starting with 1 per
        ' entry. The amount 1234.50 becomes eleven digits, "00000123450", followed by the
        ' reference and the batch type 20. DELETE stays as text.
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("0," & PostDate() & ",016,001,123456789,00001,ORG1,ACME LTD", lines(0))
        Assert.Equal("1,PAYEE ONE,016,001,1111111,,00000123450,REF1,20", lines(1))
        Assert.StartsWith("1,PAYEE TWO,016,001,2222222,,DELETE", lines(2))
    End Sub
End Class
