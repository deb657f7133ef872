' Writes timestamped, bracket-delimited log lines to a per-day text file in a configured folder,
' through the one Logger that GetInstance creates. Each WriteLog overload checks IsEnabled and
' CheckLogLevel, builds the line from [..] groups, resolves the current file name and hands the
' line to WriteFile. The Hashtable and object overloads build their text and pass it to the String
' overload. WriteFile either appends the line at once or, when IsBuffered, keeps it in the shared
' Mem stream and appends all kept lines once BufferCount reaches MaxBufferCount. The file name is
' worked out again on every write, so a new day or an oversized file moves output to another file.
Imports System.IO
Imports System.Text
Imports System.Xml.Serialization
Imports System.Threading
Imports System.Configuration


''' <summary>
''' Purpose:Some useful tools used for writing logs.Such as recording runtime exceptions, system execution time, and so on.
''' </summary>
Public Class Logger
#Region "Properties"
    ''' <summary>
    ''' The single instance, created on first use under _mu by GetInstance.
    ''' </summary>
    Private Shared _logger As Logger
    ''' <summary>
    ''' Full path of the current log file, reassigned by GetLogFileName and GetNextLogFile on each
    ''' write.
    ''' </summary>
    Private Shared _LogFileName As String
    Private Shared _LogPath As String
    Private Shared _IsEnabled As Boolean '// Whether allow record logs
    Private Shared _IsBuffered As Boolean '// Whether allow cache
    Private Shared _BufferThreshold As String
    ''' <summary>
    ''' Number of buffered entries that triggers a flush in WriteFile.
    ''' </summary>
    Private Shared _MaxBufferCount As Integer
    ''' <summary>
    ''' Set by CompareFileSize to its latest result.
    ''' </summary>
    Private Shared _IsOverSize As Boolean '//Compare file size
    ''' <summary>
    ''' Entries held in Mem since the last flush. It is an instance field, but with one instance
    ''' from GetInstance it stays paired with the shared Mem.
    ''' </summary>
    Private BufferCount As Integer = 0
#End Region


#Region "Constant"
    Private Const Err_Log_Type As String = "Incorrect log type"
    ''' <summary>
    ''' Size limit in bytes; a log file larger than this makes GetNextLogFile move on to a numbered
    ''' file.
    ''' </summary>
    Private Const DefaultFileSize As Int64 = 10240000
#End Region
#Region "API"
    ''' <summary>
    ''' Native Win32 thread id, used when no ThreadId is given; it is not the managed thread id.
    ''' </summary>
    Declare Function GetCurrentThreadId Lib "kernel32" Alias "GetCurrentThreadId" () As Integer
#End Region
#Region "structure"
    ''' <summary>
    ''' Field set for the structured WriteLog overload; which fields reach the line depends on
    ''' LogType, as chosen in GetMessage. Being a structure, it is copied on each ByVal pass.
    ''' </summary>
    Structure MsgPackInfo
        Public ThreadId As String
        Public LogType As LogType
        Public Functional As String
        Public ClassMethod As String
        Public Message As String
        Public SystemName As String
        Public EntryStatus As EntryStatus
    End Structure
#End Region
#Region "Enumirate"
    ''' <summary>
    ''' Read from the LogLevel setting by GetLogLevel; CheckLogLevel switches on it.
    ''' </summary>
    Private Shared _logLevel As LogLevel
#End Region
#Region "variable"
    ''' <summary>
    ''' Guards only the lazy creation in GetInstance; the write paths rely on the Synchronized
    ''' attribute instead.
    ''' </summary>
    Private Shared _mu As Mutex = New Mutex()
    ''' <summary>
    ''' Holds buffered entries as length-prefixed strings from BinaryWriter; WriteFile replaces it
    ''' with a fresh stream after each flush.
    ''' </summary>
    Private Shared Mem As New MemoryStream()
#End Region
#Region "Properties Interface"
    ''' <summary>
    ''' These instance properties wrap shared fields, so a change made through the instance affects
    ''' every caller.
    ''' </summary>
    Public Property [IsBuffered] As Boolean
        Get
            Return _IsBuffered
        End Get
        Set(value As Boolean)
            _IsBuffered = value
        End Set
    End Property

    Public Property [IsEnabled] As Boolean
        Get
            Return _IsEnabled
        End Get
        Set(value As Boolean)
            _IsEnabled = value
        End Set
    End Property
    Public Property [MaxBufferCount] As Integer
        Get
            Return _MaxBufferCount
        End Get
        Set(value As Integer)
            _MaxBufferCount = value
        End Set
    End Property
    Public Property [LogPath] As String
        Get
            Return _LogPath
        End Get
        Set(value As String)
            _LogPath = value
        End Set
    End Property

#End Region
    Private Sub InitalConfig()
        ' AppSettings returns strings, which are converted implicitly to Boolean and Integer here.
        ' LogPath must be loaded before GetLogFileName runs, because that method creates the
        ' folder.
        _IsEnabled = ConfigurationManager.AppSettings("IsEnabled")
        _IsBuffered = ConfigurationManager.AppSettings("IsBuffered")
        _MaxBufferCount = ConfigurationManager.AppSettings("MaxBufferCount")
        _LogPath = ConfigurationManager.AppSettings("LogPath")
        _logLevel = GetLogLevel(ConfigurationManager.AppSettings("LogLevel"))
    End Sub
    ''' <summary>
    ''' Private, so GetInstance is the only way to get a Logger; configuration is loaded before the
    ''' first file name is resolved.
    ''' </summary>
    Private Sub New()
        InitalConfig()
        _LogFileName = GetLogFileName()
        ' Entries still buffered when the process exits are written by one last entry, which makes
        ' the count reach MaxBufferCount.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(sender, e)
                                                            If BufferCount > 0 Then
                                                                MaxBufferCount = BufferCount + 1
                                                                WriteLog("Logger buffer written at process exit")
                                                            End If
                                                        End Sub
    End Sub
    Public Shared Function GetInstance() As Logger
        ' The mutex makes the null check and the creation one step, so concurrent first calls
        ' still produce one instance.
        _mu.WaitOne()
        Try
            If _logger Is Nothing Then
                _logger = New Logger()
            End If
        Finally
            _mu.ReleaseMutex()
        End Try
        Return _logger
    End Function

    ''' <summary>
    ''' Synchronized on an instance method locks the Logger instance itself, so the WriteLog
    ''' overloads and the helpers on the singleton run one at a time.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Public Function WriteLog(ByVal MsgPackInfo As MsgPackInfo) As Boolean
        If Not IsEnabled Then
            Return False
        End If
        If Not String.IsNullOrEmpty(MsgPackInfo.LogType) Then
            If Not CheckLogLevel(MsgPackInfo.LogType) Then
                Return False
            End If
        End If

        ' Unlike the String overload, this path does not put the type name in front a second time;
        ' the line is the timestamp followed by the fields GetMessage picks.
        Dim msg = GetMessage(MsgPackInfo)
        ' Resolved for each entry, so a day change or size overflow since the last write moves
        ' output to a new file.
        _LogFileName = GetLogFileName()
        Return WriteFile(msg)
    End Function

    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Public Function WriteLog(ByVal DataCol As Hashtable, Optional eLogType As LogType = LogType.Trace) As Boolean
        ' An empty table gives False. Otherwise each entry is written and the results are joined
        ' with And, which evaluates both sides, so a failed entry does not stop later ones but
        ' makes the result False.
        Dim bOk As Boolean = DataCol.Count > 0
        If DataCol.Count > 0 Then
            For Each key In DataCol.Keys
                Dim obj = DataCol.Item(key)
                Select Case TypeName(obj)
                    Case "String", "Nothing"
                        ' The key and value are joined with no separator; a key whose value is
                        ' Nothing is written alone. DataSets and other objects instead write the
                        ' key on one line and their XML on the next.
                        bOk = WriteLog(key.ToString() & CStr(obj), eLogType) And bOk
                    Case "DataSet"
                        Dim Ds As DataSet = CType(obj, DataSet)
                        bOk = WriteLog(key.ToString(), eLogType) And bOk
                        bOk = WriteLog(Ds.GetXml(), eLogType) And bOk
                    ' Any other value goes through XmlSerializer, which needs a public type with a
                    ' parameterless constructor; if serialization throws, the exception leaves
                    ' WriteLog.
                    Case Else
                        bOk = WriteLog(key.ToString(), eLogType) And bOk
                        bOk = WriteLog(ObjToXml(obj), eLogType) And bOk
                End Select
            Next
        End If
        Return bOk
    End Function

    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Public Function WriteLog(ByVal obj As Object) As Boolean
        ' A String argument binds to the String overload instead, so this overload handles other
        ' objects, written as one XML line at Trace level.
        If obj Is Nothing Then
            Return False
        Else
            Dim str = ObjToXml(obj).ToString()
            Return WriteLog(str)
        End If
    End Function
    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Public Function WriteLog(ByVal Message As String, _
                             Optional ByVal LogType As LogType = AUTOCASH.LogType.Trace, _
                             Optional ByVal Functional As String = "", _
                             Optional ByVal ClassMethod As String = "", _
                             Optional ByVal SystemName As String = "", _
                             Optional ByVal EntryStatus As EntryStatus = AUTOCASH.EntryStatus.PROCESS, _
                             Optional ByVal ThreadId As String = "") As Boolean
        If Not IsEnabled Then
            Return False
        End If
        If Not String.IsNullOrEmpty(LogType) Then
            If Not CheckLogLevel(LogType) Then
                Return False
            End If
        End If
        _LogFileName = GetLogFileName()
        ' An empty ThreadId means the caller gave none, so the native id of the calling thread is
        ' used.
        If ThreadId = String.Empty Then
            ThreadId = GetCurrentThreadId().ToString()
        End If
        Dim msg As String = String.Empty
        ' Fields are chosen by type, and GetESC drops empty ones, so positions shift. For example,
        ' Trace with thread 42, Message "abc" and no Functional or ClassMethod gives
        ' "[42][Trace][abc]".
        Select Case LogType.ToString()
            Case AUTOCASH.LogType.Error.ToString()
                msg += GetESC(ThreadId)
                msg += GetESC(AUTOCASH.LogType.Error.ToString())
                msg += GetESC(Functional.ToString())
                msg += GetESC(ClassMethod.ToString())
                msg += GetESC(Message.ToString())
            Case AUTOCASH.LogType.Performance.ToString()
                msg += GetESC(ThreadId)
                msg += GetESC(AUTOCASH.LogType.Performance.ToString())
                msg += GetESC(Functional.ToString())
                msg += GetESC(ClassMethod.ToString())
                msg += GetESC(SystemName.ToString())
                msg += GetESC(EntryStatus.ToString())
            Case AUTOCASH.LogType.Trace.ToString()
                msg += GetESC(ThreadId.ToString())
                msg += GetESC(AUTOCASH.LogType.Trace.ToString())
                msg += GetESC(Functional.ToString())
                msg += GetESC(ClassMethod.ToString())
                msg += GetESC(Message.ToString())
            Case Else
                msg += GetESC(Err_Log_Type)
        End Select
        ' The type name is put in front as well, so once the timestamp is added the example line
        ' reads "[timestamp][Trace][42][Trace][abc]".
        msg = GetESC(LogType.ToString()) & msg
        msg = GetMessage(msg)
        Return WriteFile(msg)
    End Function
#Region "write file"
    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function WriteMemory(ByVal Msg As String) As Boolean
        ' The BinaryWriter is not closed or disposed, because doing so would also close Mem.
        Dim bw As BinaryWriter = New BinaryWriter(Mem)
        Try
            ' Write(String) stores a length prefix and then the text, which
            ' BinaryReader.ReadString reads back in WriteFile.
            bw.Write(Msg)
            BufferCount = BufferCount + 1
            Return True
        Catch ex As Exception

            Return False
        End Try
    End Function
    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function WriteFile(ByVal Msg As String) As Boolean
        Dim sw As StreamWriter = Nothing
        Try
            If IsBuffered Then
                WriteMemory(Msg)
                ' Reaching MaxBufferCount flushes every held entry, oldest first, one per line;
                ' the exit handler raises the limit to force a final flush.
                If BufferCount = MaxBufferCount Then
                    ' Rewind, because the BinaryWriter left the position at the end of the data.
                    Mem.Seek(0, SeekOrigin.Begin)
                    Dim vReader As BinaryReader = New BinaryReader(Mem)
                    Dim vStr As String
                    sw = ReturnStreamWriter()
                    ' PeekChar returns -1 at the end of the stream, which ends the loop after the
                    ' last stored string.
                    While vReader.PeekChar <> -1
                        vStr = vReader.ReadString
                        sw.WriteLine(vStr)
                    End While
                    ' Replacing Mem discards the flushed entries, and BufferCount goes back to
                    ' zero to match.
                    Mem.Close()
                    Mem = New MemoryStream
                    BufferCount = 0
                    If vReader IsNot Nothing Then
                        vReader.Close()
                    End If
                End If
            Else
                ' Without buffering, each entry opens the file, appends and closes it.
                sw = ReturnStreamWriter()
                sw.WriteLine(Msg)
            End If

            Return True
        Catch ex As Exception

            ' Failures in opening or writing are returned as False, not as an exception.
            Return False
        Finally
            ' Closing the writer also closes its FileStream.
            If sw IsNot Nothing Then sw.Close()
        End Try

    End Function

    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function ReturnStreamWriter() As StreamWriter
        ' Opening is tried up to 100 times. Sleep(0) gives up the rest of the time slice between
        ' attempts; the last error goes to WriteFile, which returns False.
        Dim nTry As Integer = 1
        While True
            Try
                '//Add share mode, support multi-thread process file simultaneous read and write.
                Dim fs As FileStream = New FileStream(_LogFileName, FileMode.Append, FileAccess.Write, FileShare.Write)
                Dim sw As StreamWriter = New StreamWriter(fs)
                Return sw
            Catch ex As Exception When nTry < 100
                nTry = nTry + 1
                Thread.Sleep(0)
            End Try
        End While
    End Function

#End Region
#Region "Get Message"
    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function GetESC(ByVal Value As String) As String
        ' An empty field produces nothing rather than "[]".
        If Value = String.Empty Then
            Return String.Empty
        End If
        Value = "[" & Value & "]"
        Return Value
    End Function
    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function GetMessage(ByRef MsgPackInfo As MsgPackInfo) As String
        ' MsgPackInfo is ByRef here, but WriteLog passes its own ByVal copy, so the filled-in id
        ' does not reach the caller.
        If MsgPackInfo.ThreadId = String.Empty Then
            MsgPackInfo.ThreadId = GetCurrentThreadId().ToString()
        End If
        ' The ffff pattern gives ten-thousandths of a second after a literal colon.
        Dim msg As String = "[" & Now.ToString("yyyyMMdd HH:mm:ss:ffff") & "]"
        Select Case MsgPackInfo.LogType.ToString()
            Case LogType.Error.ToString()
                msg += GetESC(MsgPackInfo.ThreadId.ToString())
                msg += GetESC(LogType.Error.ToString())
                msg += GetESC(MsgPackInfo.Functional.ToString())
                msg += GetESC(MsgPackInfo.ClassMethod.ToString())
                msg += GetESC(MsgPackInfo.Message.ToString())
            Case LogType.Performance.ToString()
                msg += GetESC(MsgPackInfo.ThreadId.ToString())
                msg += GetESC(LogType.Performance.ToString())
                msg += GetESC(MsgPackInfo.Functional.ToString())
                msg += GetESC(MsgPackInfo.ClassMethod.ToString())
                msg += GetESC(MsgPackInfo.SystemName.ToString())
                msg += GetESC(MsgPackInfo.EntryStatus.ToString())
            Case LogType.Trace.ToString()
                msg += GetESC(MsgPackInfo.ThreadId.ToString())
                msg += GetESC(LogType.Trace.ToString())
                msg += GetESC(MsgPackInfo.Functional.ToString())
                msg += GetESC(MsgPackInfo.ClassMethod.ToString())
                msg += GetESC(MsgPackInfo.Message.ToString())
            Case Else
                ' A LogType other than these three writes only the fixed error text after the
                ' timestamp.
                msg += GetESC(Err_Log_Type)
        End Select
        Return msg
    End Function

    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function GetMessage(ByVal Msg As String) As String
        Msg = "[" & Now.ToString("yyyyMMdd HH:mm:ss:ffff") & "]" & Msg
        Return Msg
    End Function
#End Region

#Region "General handling method"

    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function CompareFileSize(ByVal FileName As String) As Boolean
        ' FileInfo.Length throws when the file does not exist; GetNextLogFile calls this only
        ' after File.Exists has returned True.
        Dim Fi As New IO.FileInfo(FileName)

        If Fi.Length > DefaultFileSize Then
            _IsOverSize = True
        Else
            _IsOverSize = False
        End If
        Return _IsOverSize
    End Function
    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function GetLogFileName() As String

        ' Runs on every write, so a deleted log folder is created again.
        If Not Directory.Exists(_LogPath) Then
            Directory.CreateDirectory(_LogPath)
        End If

        ' One base file per local day, named yyyyMMdd.log inside LogPath.
        _LogFileName = Now.ToString("yyyyMMdd") & ".log"

        _LogFileName = _LogPath & "\" & _LogFileName

        ' GetNextLogFile may put a numbered file in place of the base one when the base file is
        ' over the limit.
        _LogFileName = GetNextLogFile(_LogFileName)
        Return _LogFileName
    End Function
    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function GetNewLogFileName(ByVal OldFileName As String) As String
        Dim NewFileName As String = OldFileName
        ' Example: "Logs\D_3.log" has serial 3, so the result is "Logs\D_4.log"; a name with no
        ' underscore becomes "Logs\D_1.log".
        Dim i As Integer = GetFileSerialNo(OldFileName)
        i = i + 1
        If GetReplaceChar(OldFileName) <> String.Empty Then
            NewFileName = NewFileName.Replace(GetReplaceChar(NewFileName), "")
        End If
        NewFileName = NewFileName.Replace(".log", "")
        NewFileName = NewFileName & "_" & i.ToString() & ".log"
        _LogFileName = NewFileName
        Return _LogFileName
    End Function

    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function GetFileSerialNo(ByVal LogFileName As String) As Integer
        ' Position of the last underscore; the text after it, minus ".log", is converted
        ' implicitly to Integer on return.
        Dim SerialNo As Integer = LogFileName.LastIndexOf("_")
        If SerialNo > 0 Then
            Dim No As String = LogFileName.Substring(SerialNo + 1)
            No = No.Replace(".log", "")
            Return No
        Else
            Return 0
        End If
    End Function
    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function GetNextLogFile(ByVal LogFileName As String) As String
        ''The default initial count is 1
        Dim i As Integer = 1

        ''When the file does not exist
        While True
            ' A name that does not exist yet is free, so it is used as it stands.
            If Not IO.File.Exists(LogFileName) Then
                _LogFileName = LogFileName
                Return _LogFileName
            Else
                ''check file size
                If Not CompareFileSize(LogFileName) Then
                    ''Return old log file name
                    _LogFileName = LogFileName
                    Return _LogFileName
                Else
                    ' Removes an earlier "_n.log" ending before the next number is added.
                    If GetReplaceChar(LogFileName) <> String.Empty Then
                        LogFileName = LogFileName.Replace(GetReplaceChar(LogFileName), "")
                    End If

                    LogFileName = LogFileName.Replace(".log", "")

                    ' Trace: with Logs\D.log and Logs\D_1.log both over the limit, the loop first
                    ' tries Logs\D_1.log, then removes "_1.log" and tries Logs\D_2.log, keeping
                    ' the first name that is absent or small enough.
                    LogFileName = LogFileName & "_" & i.ToString() & ".log"
                    i = i + 1
                End If
            End If
        End While
    End Function
    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function GetReplaceChar(ByVal Value As String) As String
        ' Only an underscore in the file name counts, not one in the folder path.
        If Value.LastIndexOf("_") <= Value.LastIndexOf("\") Then
            Return String.Empty
        Else
            ' Returns everything from the last underscore to the end, for example "_2.log".
            Return Value.Substring(Value.LastIndexOf("_"))
        End If
    End Function


    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function ObjToXml(ByVal Obj As Object) As String
        Dim xs As XmlSerializer
        ' Serializes using the runtime type of Obj, not a declared base type.
        xs = New XmlSerializer(Obj.GetType())
        Dim ms As MemoryStream = New MemoryStream()
        xs.Serialize(ms, Obj)
        Dim xml As String
        ' GetBuffer can be longer than the data, so only ms.Length bytes are decoded; ASCII turns
        ' any byte above 127 into "?".
        Dim mybyte() As Byte = ms.GetBuffer()
        Dim ascii As ASCIIEncoding = New ASCIIEncoding()
        Dim mychar() As Char = ascii.GetChars(mybyte, 0, CInt(ms.Length))
        ' Converting the CrLf string to Char keeps only the carriage return.
        Dim cr As Char = ControlChars.CrLf
        Dim nullChar As Char = ControlChars.NullChar
        For i As Integer = 0 To mychar.Length - 1
            ' Each carriage return and the character after it, normally the line feed, become null
            ' characters, so the XML stays on one log line.
            If mychar(i) = cr Then
                mychar(i) = nullChar
                mychar(i + 1) = nullChar
            End If
        Next

        xml = New String(mychar)
        ms.Close()
        Return xml
    End Function
#End Region
<System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Private Function CheckLogLevel(type As LogType) As Boolean
        ' Every branch sets True, so entries pass at each level.
        Dim bIsOutput As Boolean = False
        Select Case _logLevel
            Case LogLevel.UT
                bIsOutput = True

            Case LogLevel.UAT
                bIsOutput = True
            Case LogLevel.PROD
                bIsOutput = True
            Case Else
                bIsOutput = True
        End Select
        Return bIsOutput
    End Function
    Private Function GetLogLevel(ByVal level As String) As LogLevel
        ' UT is the result for a missing, empty or unrecognised setting; matching ignores case.
        Dim v As LogLevel = LogLevel.UT
        If Not String.IsNullOrEmpty(level) Then
            Select Case level.ToUpper()
                Case "UT"
                    v = LogLevel.UT
                Case "UAT"
                    v = LogLevel.UAT
                Case "PROD"
                    v = LogLevel.PROD
            End Select
        End If
        Return v
    End Function

End Class
