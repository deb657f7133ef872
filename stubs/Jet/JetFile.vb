' Stand-in for the Jet database engine (Microsoft.Jet.OLEDB.4.0 / DAO) that ADODB, DAO and the ADO
' data control below use: the acmaster database is a SQLite file opened through Mono.Data.Sqlite.
' It finds the file a Jet connection string or DAO path names, and turns the Jet SQL the program
' sends into SQLite's dialect.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace JetStandIn

    ''' <summary>One column of a result: its name, the ADO type and the .NET type its values take.</summary>
    Public Class ColumnInfo
        Public Name As String
        Public AdoType As ADODB.DataTypeEnum
        Public ClrType As Type
    End Class

    Public Module JetFile

        ''' <summary>The file a connection string ("Data Source=...") or a plain path names.</summary>
        Public Function ResolvePath(ByVal pathOrConnect As String) As String
            Dim path As String = pathOrConnect
            Dim m As Match = Regex.Match(If(pathOrConnect, ""), "Data Source\s*=\s*([^;]+)", RegexOptions.IgnoreCase)
            If m.Success Then path = m.Groups(1).Value.Trim()
            If String.IsNullOrEmpty(path) Then Throw New IOException("No database file is named.")
            path = path.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
            If File.Exists(path) Then Return path
            Dim folder As String = System.IO.Path.GetDirectoryName(path)
            If Directory.Exists(folder) Then
                For Each candidate As String In Directory.GetFiles(folder)
                    If String.Equals(System.IO.Path.GetFileName(candidate), System.IO.Path.GetFileName(path), StringComparison.OrdinalIgnoreCase) Then Return candidate
                Next
            End If
            Throw New FileNotFoundException("Could not find file '" & pathOrConnect & "'.")
        End Function

        Public Function Open(ByVal pathOrConnect As String) As SqliteConnection
            Dim connection As New SqliteConnection("Data Source=" & ResolvePath(pathOrConnect) & ";Version=3;")
            connection.Open()
            Return connection
        End Function

        ''' <summary>
        ''' Jet SQL to SQLite: "+" next to a text literal joins text. String literals are left alone.
        ''' </summary>
        Public Function TranslateSql(ByVal sql As String) As String
            ' Only a + beside a text literal is rewritten here, and other Jet syntax such as
            ' #date# literals or & joins goes to SQLite unchanged, where Jet itself would accept
            ' it.
            Dim parts As List(Of String) = SplitLiterals(sql)
            For i As Integer = 0 To parts.Count - 1
                If Not parts(i).StartsWith("'") Then
                    Dim code As String = parts(i)
                    If i > 0 AndAlso parts(i - 1).StartsWith("'") Then code = Regex.Replace(code, "^(\s*)\+", "$1||")
                    If i < parts.Count - 1 AndAlso parts(i + 1).StartsWith("'") Then code = Regex.Replace(code, "\+(\s*)$", "||$1")
                    parts(i) = code
                End If
            Next
            Return String.Concat(parts)
        End Function

        Private Function SplitLiterals(ByVal sql As String) As List(Of String)
            Dim parts As New List(Of String)
            Dim current As New StringBuilder()
            Dim inLiteral As Boolean = False
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                If Not inLiteral AndAlso c = "'"c Then
                    parts.Add(current.ToString()) : current.Clear()
                    inLiteral = True
                    current.Append(c)
                ElseIf inLiteral AndAlso c = "'"c Then
                    current.Append(c)
                    If i + 1 < sql.Length AndAlso sql(i + 1) = "'"c Then
                        current.Append("'"c) : i += 1
                    Else
                        parts.Add(current.ToString()) : current.Clear()
                        inLiteral = False
                    End If
                Else
                    current.Append(c)
                End If
                i += 1
            End While
            parts.Add(current.ToString())
            parts.RemoveAll(Function(p) p.Length = 0)
            Return parts
        End Function

        Public Function Execute(ByVal connection As SqliteConnection, ByVal sql As String, Optional ByVal values As Object() = Nothing) As Integer
            Using command As New SqliteCommand(TranslateSql(sql), connection)
                AddValues(command, values)
                Return command.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' A table name or a SELECT becomes the SQL to run; for a SELECT over one table the rowid is
        ''' read as well so that changes can be written back.
        ''' </summary>
        Public Function Query(ByVal connection As SqliteConnection, ByVal source As String, ByRef table As String,
                              ByRef columns As List(Of ColumnInfo), ByRef rows As List(Of Object()), ByRef rowIds As List(Of Long),
                              Optional ByVal values As Object() = Nothing) As Boolean
            Dim sql As String = source.Trim()
            If Not Regex.IsMatch(sql, "^\s*select\b", RegexOptions.IgnoreCase) Then sql = "SELECT * FROM [" & sql & "]"
            sql = TranslateSql(sql)
            table = Nothing
            Dim singleTable As Match = Regex.Match(sql, "^\s*select\s+(?!distinct\b)(.*?)\s+from\s+\[?(\w+)\]?(\s+(where|order)\b.*)?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If singleTable.Success AndAlso Not Regex.IsMatch(sql, "\b(union|join|group\s+by)\b|\bfrom\s+\w+\s*,", RegexOptions.IgnoreCase) _
                AndAlso Not Regex.IsMatch(singleTable.Groups(1).Value, "\b(count|sum|max|min|avg)\s*\(", RegexOptions.IgnoreCase) Then
                table = singleTable.Groups(2).Value
                sql = Regex.Replace(sql, "^\s*select\s+", "SELECT rowid AS [__rowid], ", RegexOptions.IgnoreCase)
            End If
            Using command As New SqliteCommand(sql, connection)
                AddValues(command, values)
                Using reader As SqliteDataReader = command.ExecuteReader()
                    Dim first As Integer = If(table Is Nothing, 0, 1)
                    columns = New List(Of ColumnInfo)
                    For i As Integer = first To reader.FieldCount - 1
                        columns.Add(DescribeColumn(reader.GetName(i), reader.GetDataTypeName(i)))
                    Next
                    rows = New List(Of Object())
                    rowIds = New List(Of Long)
                    While reader.Read()
                        Dim row(columns.Count - 1) As Object
                        Dim rowId As Long = If(table Is Nothing, 0, Convert.ToInt64(reader.GetValue(0)))
                        For i As Integer = 0 To columns.Count - 1
                            row(i) = ReadValue(reader, i + first, columns(i), connection, table, rowId)
                        Next
                        rows.Add(row)
                        If table IsNot Nothing Then rowIds.Add(rowId)
                    End While
                End Using
            End Using
            Return table IsNot Nothing
        End Function

        ''' <summary>The values of the ? markers, in order.</summary>
        Private Sub AddValues(ByVal command As SqliteCommand, ByVal values As Object())
            If values Is Nothing Then Return
            For Each value As Object In values
                ' True is written as 1 here, where Jet stores a Yes/No True as -1.
                If TypeOf value Is Boolean Then value = If(CBool(value), 1, 0)
                command.Parameters.Add(New SqliteParameter() With {.Value = If(value, DBNull.Value)})
            Next
        End Sub

        Private Function DescribeColumn(ByVal name As String, ByVal declared As String) As ColumnInfo
            Dim column As New ColumnInfo With {.Name = name}
            Select Case Regex.Replace(If(declared, "").ToUpperInvariant(), "\(.*", "").Trim()
                Case "COUNTER", "AUTOINCREMENT", "INTEGER", "LONG", "INT"
                    column.AdoType = ADODB.DataTypeEnum.adInteger : column.ClrType = GetType(Integer)
                Case "SMALLINT", "SHORT"
                    column.AdoType = ADODB.DataTypeEnum.adSmallInt : column.ClrType = GetType(Short)
                Case "CURRENCY", "MONEY", "DECIMAL"
                    column.AdoType = ADODB.DataTypeEnum.adCurrency : column.ClrType = GetType(Decimal)
                Case "DOUBLE", "FLOAT", "REAL"
                    column.AdoType = ADODB.DataTypeEnum.adDouble : column.ClrType = GetType(Double)
                Case "DATETIME", "DATE", "TIME"
                    column.AdoType = ADODB.DataTypeEnum.adDate : column.ClrType = GetType(Date)
                Case "YESNO", "BIT", "BOOLEAN", "LOGICAL"
                    column.AdoType = ADODB.DataTypeEnum.adBoolean : column.ClrType = GetType(Boolean)
                Case "TEXT", "MEMO", "VARCHAR", "CHAR", "NVARCHAR"
                    column.AdoType = ADODB.DataTypeEnum.adVarWChar : column.ClrType = GetType(String)
                Case Else
                    column.ClrType = Nothing
            End Select
            Return column
        End Function

        Private Function ReadValue(ByVal reader As SqliteDataReader, ByVal index As Integer, ByVal column As ColumnInfo,
                                   ByVal connection As SqliteConnection, ByVal table As String, ByVal rowId As Long) As Object
            If reader.IsDBNull(index) Then Return DBNull.Value
            Dim value As Object
            Try
                value = reader.GetValue(index)
            Catch ex As Exception
                ' Text the provider cannot read as the column's type (a date that literal SQL wrote
                ' as text) is read again as text.
                If table Is Nothing Then Return DBNull.Value
                Using command As New SqliteCommand("SELECT CAST([" & column.Name & "] AS TEXT) FROM [" & table & "] WHERE rowid = @rowid", connection)
                    command.Parameters.Add(New SqliteParameter("@rowid", rowId))
                    value = command.ExecuteScalar()
                End Using
            End Try
            If column.ClrType Is Nothing Then
                ' An expression: its type follows its first value (counts are Jet's Long).
                If TypeOf value Is Long Then
                    column.AdoType = ADODB.DataTypeEnum.adInteger : column.ClrType = GetType(Integer)
                ElseIf TypeOf value Is Double Then
                    column.AdoType = ADODB.DataTypeEnum.adDouble : column.ClrType = GetType(Double)
                Else
                    column.AdoType = ADODB.DataTypeEnum.adVarWChar : column.ClrType = GetType(String)
                End If
            End If
            Return ToColumnType(value, column)
        End Function

        ''' <summary>A value as the column stores it, Jet-style: "" is Null in a date or number column.</summary>
        Public Function ToColumnType(ByVal value As Object, ByVal column As ColumnInfo) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
            If column.ClrType Is Nothing OrElse column.ClrType Is GetType(String) Then Return CStr(value)
            If TypeOf value Is String AndAlso CStr(value).Trim() = "" Then Return DBNull.Value
            If column.ClrType Is GetType(Integer) Then
                If TypeOf value Is Long AndAlso (CLng(value) > Integer.MaxValue OrElse CLng(value) < Integer.MinValue) Then Return value
                Return CInt(value)
            End If
            If column.ClrType Is GetType(Short) Then Return CShort(value)
            If column.ClrType Is GetType(Decimal) Then Return CDec(value)
            If column.ClrType Is GetType(Double) Then Return CDbl(value)
            If column.ClrType Is GetType(Boolean) Then Return CBool(value)
            If column.ClrType Is GetType(Date) Then Return CDate(value)
            Return value
        End Function

        ''' <summary>Writes the changed columns of a row: an INSERT (returns the new rowid) or an UPDATE.</summary>
        Public Function WriteRow(ByVal connection As SqliteConnection, ByVal table As String, ByVal columns As List(Of ColumnInfo),
                                 ByVal values As Object(), ByVal changed As Boolean(), ByVal rowId As Long?) As Long
            Dim names As New List(Of String)
            Using command As New SqliteCommand()
                command.Connection = connection
                For i As Integer = 0 To columns.Count - 1
                    If changed(i) Then
                        names.Add("[" & columns(i).Name & "]")
                        Dim value As Object = values(i)
                        If TypeOf value Is Boolean Then value = If(CBool(value), 1, 0)
                        command.Parameters.Add(New SqliteParameter("@p" & names.Count, value))
                    End If
                Next
                If rowId.HasValue Then
                    If names.Count = 0 Then Return rowId.Value
                    Dim sets As New List(Of String)
                    For i As Integer = 0 To names.Count - 1
                        sets.Add(names(i) & " = @p" & (i + 1))
                    Next
                    command.CommandText = "UPDATE [" & table & "] SET " & String.Join(", ", sets) & " WHERE rowid = @rowid"
                    command.Parameters.Add(New SqliteParameter("@rowid", rowId.Value))
                    command.ExecuteNonQuery()
                    Return rowId.Value
                End If
                If names.Count = 0 Then
                    command.CommandText = "INSERT INTO [" & table & "] DEFAULT VALUES"
                Else
                    Dim marks As New List(Of String)
                    For i As Integer = 1 To names.Count
                        marks.Add("@p" & i)
                    Next
                    command.CommandText = "INSERT INTO [" & table & "] (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", marks) & ")"
                End If
                command.ExecuteNonQuery()
                command.CommandText = "SELECT last_insert_rowid()"
                command.Parameters.Clear()
                Return Convert.ToInt64(command.ExecuteScalar())
            End Using
        End Function

        ''' <summary>The stored row again (auto numbers and defaults filled in).</summary>
        Public Function ReadRow(ByVal connection As SqliteConnection, ByVal table As String, ByVal columns As List(Of ColumnInfo), ByVal rowId As Long) As Object()
            Dim values(columns.Count - 1) As Object
            Using command As New SqliteCommand("SELECT * FROM [" & table & "] WHERE rowid = @rowid", connection)
                command.Parameters.Add(New SqliteParameter("@rowid", rowId))
                Using reader As SqliteDataReader = command.ExecuteReader()
                    reader.Read()
                    For i As Integer = 0 To columns.Count - 1
                        Dim ordinal As Integer = reader.GetOrdinal(columns(i).Name)
                        values(i) = If(ordinal < 0, DBNull.Value, ReadValue(reader, ordinal, columns(i), connection, table, rowId))
                    Next
                End Using
            End Using
            Return values
        End Function

        Public Sub DeleteRow(ByVal connection As SqliteConnection, ByVal table As String, ByVal rowId As Long)
            Using command As New SqliteCommand("DELETE FROM [" & table & "] WHERE rowid = @rowid", connection)
                command.Parameters.Add(New SqliteParameter("@rowid", rowId))
                command.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' A Find or FindFirst criterion, "col = 'x'" or "col like 'ab*'", tested on one row (Jet
        ''' compares text without regard to case).
        ''' </summary>
        Public Function Matches(ByVal criteria As String, ByVal columns As List(Of ColumnInfo), ByVal values As Object()) As Boolean
            ' Only one column tested against one quoted text by =, <> or like is understood, and a
            ' number, AND or OR throws here, where DAO's FindFirst takes any Jet WHERE clause.
            Dim m As Match = Regex.Match(criteria, "^\s*\[?(\w+)\]?\s*(=|<>|like)\s*'((?:[^']|'')*)'\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ArgumentException("Criteria not understood: " & criteria)
            Dim index As Integer = columns.FindIndex(Function(c) String.Equals(c.Name, m.Groups(1).Value, StringComparison.OrdinalIgnoreCase))
            If index < 0 Then Throw New ArgumentException("Item not found in this collection: " & m.Groups(1).Value)
            If IsDBNull(values(index)) Then Return False
            Dim actual As String = CStr(values(index)).ToUpperInvariant()
            Dim wanted As String = m.Groups(3).Value.Replace("''", "'").ToUpperInvariant()
            Select Case m.Groups(2).Value.ToLowerInvariant()
                Case "="
                    Return actual = wanted
                Case "<>"
                    Return actual <> wanted
                Case Else
                    Return actual Like wanted
            End Select
        End Function

    End Module
End Namespace
