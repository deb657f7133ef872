Imports AUTOCASH

''' <summary>The program's shared helpers: text and SQL helpers, formats, the log.</summary>
Public Class CoreTests
    ''' <summary>
    ''' FormatMaskClipText removes the format character wherever it occurs, so "12/34/5678" with "/"
    ''' becomes "12345678". An empty source with an empty format character gives "" without error. A
    ''' non-empty source such as "1,000" with an empty format character raises a plain Exception.
    ''' </summary>
    <Fact>
    Public Sub FormatMaskClipText_RemovesEveryFormatCharAndRefusesAnEmptyOne()
        Assert.Equal("12345678", clsUtilities.FormatMaskClipText("12/34/5678", "/"))
        Assert.Equal("", clsUtilities.FormatMaskClipText("", ""))
        Assert.Throws(Of Exception)(Function() clsUtilities.FormatMaskClipText("1,000", ""))
    End Sub

    ''' <summary>
    ''' FormatDateStandard splits the text on the separator and rebuilds it as yyyy-MM-dd in the
    ''' order the DateFormatType names. For example, "31/12/2026" read as ddMMyyyy gives 2026, 12,
    ''' 31. Text with only two parts, such as "2026/12", returns "" rather than throwing.
    ''' </summary>
    <Fact>
    Public Sub FormatDateStandard_OrdersThePartsAndNeedsThree()
        Assert.Equal("2026-12-31", clsUtilities.FormatDateStandard("31/12/2026", clsUtilities.DateFormatType.ddMMyyyy, "/"))
        Assert.Equal("2026-12-31", clsUtilities.FormatDateStandard("12/31/2026", clsUtilities.DateFormatType.MMddyyyy, "/"))
        Assert.Equal("2026-12-31", clsUtilities.FormatDateStandard("2026/12/31", clsUtilities.DateFormatType.yyyyMMdd, "/"))
        Assert.Equal("", clsUtilities.FormatDateStandard("2026/12", clsUtilities.DateFormatType.yyyyMMdd, "/"))
    End Sub

    ''' <summary>
    ''' fnt_TailorSingleQuote doubles the apostrophes for SQL text literals. fnt_sqlstr also trims
    ''' the value and wraps it in quotes, so " O'NEIL " becomes 'O''NEIL'. Nothing or "" becomes the
    ''' bare word NULL. fnt_SQLNum passes number text through unquoted and also maps "" to NULL.
    ''' </summary>
    <Fact>
    Public Sub SqlHelpers_DoubleQuotesAndTurnEmptyIntoNull()
        Assert.Equal("O''NEIL''S", GobalFn1.fnt_TailorSingleQuote("O'NEIL'S"))
        Assert.Equal("NULL", GobalFn1.fnt_sqlstr(Nothing))
        Assert.Equal("NULL", GobalFn1.fnt_sqlstr(""))
        Assert.Equal("'O''NEIL'", GobalFn1.fnt_sqlstr(" O'NEIL "))
        Assert.Equal("NULL", GobalFn1.fnt_SQLNum(""))
        Assert.Equal("12.50", GobalFn1.fnt_SQLNum("12.50"))
    End Sub

    ''' <summary>
    ''' Cnv_To_Stringa turns a number, or numeric text, into a zero-filled field with two implied
    ''' decimals: 1234.5 becomes 123450, padded to ten as "0000123450". Non-numeric text such as
    ''' "DELETE" is left as text and space-padded on the right. Cnv_To_String left-justifies and
    ''' cuts from the right. Cnv_To_Stringx right-justifies and keeps the rightmost characters, so
    ''' "ABCDEF" at width 3 gives "DEF".
    ''' </summary>
    <Fact>
    Public Sub Cnv_To_Stringa_GivesAmountsImpliedDecimalsAndPadsText()
        Assert.Equal("0000123450", ModAPmain.Cnv_To_Stringa(1234.5, 10))
        Assert.Equal("0000123450", ModAPmain.Cnv_To_Stringa("1234.50", 10))
        Assert.Equal("DELETE    ", ModAPmain.Cnv_To_Stringa("DELETE", 10))
        Assert.Equal("AB   ", ModAPmain.Cnv_To_String("AB", 5))
        Assert.Equal("ABC", ModAPmain.Cnv_To_String("ABCDEF", 3))
        Assert.Equal("   AB", ModAPmain.Cnv_To_Stringx("AB", 5))
        Assert.Equal("DEF", ModAPmain.Cnv_To_Stringx("ABCDEF", 3))
    End Sub

    ''' <summary>
    ''' Inserted text is not searched again: "A_B_" with "_" replaced by "__" ends as "A__B__"
    ''' instead of growing without end. An empty search text returns the input unchanged.
    ''' </summary>
    <Fact>
    Public Sub Replace_String_EndsWhenTheNewTextHoldsTheOldOrTheOldIsEmpty()
        Assert.Equal("123 456 7", ModAPmain.Replace_String("123_456_7", "_", " "))
        Assert.Equal("A__B__", ModAPmain.Replace_String("A_B_", "_", "__"))
        Assert.Equal("AB", ModAPmain.Replace_String("AB", "", "X"))
    End Sub

    ''' <summary>
    ''' The main MDI form is shown on a freshly prepared, registered database, and DoEvents lets
    ''' pending window messages run before the panels are read. Panel 0 must equal today's date as
    ''' dd/MM/yyyy. Panel 1 must have the HH:mm:ss shape, and only its first five characters are
    ''' compared with Now, so passing seconds do not matter.
    ''' </summary>
    <Fact>
    Public Sub StatusBar_ShowsDayMonthYearAndMinutes()
        TestDb.Fresh(registered:=True)
        Using driver As New UiDriver()
            Forms.MDIfrmAPMain.Show()
            Application.DoEvents()
            Assert.Matches("^\d\d/\d\d/\d{4}$", Forms.MDIfrmAPMain.ctlStatusBar.Items(0).Text)
            Assert.Equal(Today.ToString("dd/MM/yyyy"), Forms.MDIfrmAPMain.ctlStatusBar.Items(0).Text)
            Assert.Matches("^\d\d:\d\d:\d\d$", Forms.MDIfrmAPMain.ctlStatusBar.Items(1).Text)
            Assert.Equal(Now.ToString("HH:mm"), Forms.MDIfrmAPMain.ctlStatusBar.Items(1).Text.Substring(0, 5))
        End Using
    End Sub

    ''' <summary>
    ''' Logger is used through its shared GetInstance object. The newest .log file under the test
    ''' database folder, by last write time, is taken as the one just written. The line prefix is
    ''' checked as [eight-digit date time][type][numeric thread id].
    ''' </summary>
    <Fact>
    Public Sub Logger_WritesTheEntryWithTheThreadID()
        Dim logger = AUTOCASH.Logger.GetInstance()
        logger.WriteLog("core test entry", LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        Dim logFile = Directory.GetFiles(Folder(), "*.log", SearchOption.AllDirectories).OrderByDescending(Function(f) File.GetLastWriteTime(f)).First()
        Dim line = File.ReadAllLines(logFile).Last(Function(l) l.Contains("core test entry"))
        Assert.Matches("^\[\d{8} [\d:]+\]\[Trace\]\[\d+\]", line)
        ' The Hashtable overload returns True and writes a key whose value is Nothing as the
        ' bracketed key alone.
        Assert.True(logger.WriteLog(New Collections.Hashtable From {{"KEY WITHOUT VALUE", Nothing}, {"KEY ", "AND VALUE"}}))
        ' A plain object is written as XML, so the boxed Integer appears as <int>20261215</int> at
        ' the end of its line.
        Assert.True(logger.WriteLog(CObj(20261215)))
        Dim lines = File.ReadAllLines(logFile)
        Assert.Contains("[KEY WITHOUT VALUE]", lines.Last(Function(l) l.Contains("KEY WITHOUT VALUE")))
        Assert.EndsWith("<int>20261215</int>]", lines.Last(Function(l) l.Contains("<int>20261215</int>")))
    End Sub

    ''' <summary>
    ''' Both files for today are set to 10240001 bytes so the logger treats them as full, skips
    ''' ".log" and "_1.log", and writes "_2.log". The "log_" folder name puts an underscore in the
    ''' path to check that the suffix is taken from the file name.
    ''' </summary>
    <Fact>
    Public Sub Logger_RollsOverInsideAFolderWithAnUnderscoreAndGivesUpOnAFileItCannotOpen()
        Dim logger = AUTOCASH.Logger.GetInstance()
        Dim savedPath = logger.LogPath
        Dim dir = Path.Combine(Path.GetTempPath(), "log_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            For Each name In {".log", "_1.log"}
                Using full = File.Create(Path.Combine(dir, Today.ToString("yyyyMMdd") & name))
                    full.SetLength(10240001)
                End Using
            Next
            logger.LogPath = dir
            Assert.True(logger.WriteLog("rolled over entry"))
            Assert.Contains("rolled over entry", File.ReadAllText(Path.Combine(dir, Today.ToString("yyyyMMdd") & "_2.log")))

            ' A directory with the name of today's log file makes that file impossible to open.
            ' WriteLog runs on a task with a ten-second wait, so a retry loop fails the test
            ' instead of hanging it, and the call must return False.
            logger.LogPath = Path.Combine(dir, "blocked")
            Directory.CreateDirectory(Path.Combine(dir, "blocked", Today.ToString("yyyyMMdd") & ".log"))
            Dim write = Threading.Tasks.Task.Run(Function() logger.WriteLog("entry that cannot be written"))
            Assert.True(write.Wait(10000), "the logger kept retrying")
            Assert.False(write.Result)
        Finally
            ' LogPath is restored because the logger object is shared by every test in the run.
            logger.LogPath = savedPath
        End Try
    End Sub

    ''' <summary>
    ''' Log files are searched for under the test database folder.
    ''' </summary>
    Private Function Folder() As String
        Return TestDb.Folder
    End Function
End Class
