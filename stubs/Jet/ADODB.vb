' Stand-in for ADODB (Microsoft ActiveX Data Objects): Connection, Recordset, Field(s) and the enums
' the program names, over the Jet stand-in (a SQLite file through Mono.Data.Sqlite).
Imports Mono.Data.Sqlite
Imports JetStandIn

Namespace ADODB

    Public Enum CommandTypeEnum
        adCmdUnspecified = -1
        adCmdText = 1
        adCmdTable = 2
        adCmdStoredProc = 4
        adCmdUnknown = 8
    End Enum

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Enum CursorLocationEnum
        adUseNone = 1
        adUseServer = 2
        adUseClient = 3
        adUseClientBatch = 3
    End Enum

    Public Enum ConnectModeEnum
        adModeUnknown = 0
        adModeRead = 1
        adModeWrite = 2
        adModeReadWrite = 3
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum SearchDirectionEnum
        adSearchBackward = -1
        adSearchForward = 1
    End Enum

    Public Enum AffectEnum
        adAffectCurrent = 1
        adAffectGroup = 2
        adAffectAll = 3
    End Enum

    Public Enum SchemaEnum
        adSchemaProviderSpecific = -1
    End Enum

    Public Enum DataTypeEnum
        adEmpty = 0
        adSmallInt = 2
        adInteger = 3
        adSingle = 4
        adDouble = 5
        adCurrency = 6
        adDate = 7
        adBoolean = 11
        adDecimal = 14
        adTinyInt = 16
        adUnsignedTinyInt = 17
        adUnsignedSmallInt = 18
        adUnsignedInt = 19
        adBigInt = 20
        adUnsignedBigInt = 21
        adChar = 129
        adWChar = 130
        adNumeric = 131
        adDBDate = 133
        adDBTimeStamp = 135
        adVarChar = 200
        adVarWChar = 202
    End Enum

    ''' <summary>A column of the current record. CStr and the like read its Value, as with ADO's default member.</summary>
    Public Class Field
        Implements IConvertible
        Private ReadOnly _cursor As Cursor
        Private ReadOnly _index As Integer

        Friend Sub New(ByVal cursor As Cursor, ByVal index As Integer)
            _cursor = cursor
            _index = index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _cursor.Columns(_index).Name
            End Get
        End Property

        Public ReadOnly Property Type As DataTypeEnum
            Get
                Return _cursor.Columns(_index).AdoType
            End Get
        End Property

        Public Property Value As Object
            Get
                Return _cursor.CurrentRow()(_index)
            End Get
            Set(ByVal newValue As Object)
                _cursor.SetValue(_index, newValue)
            End Set
        End Property

        Public Shared Operator =(ByVal field As Field, ByVal other As Object) As Object
            Return Microsoft.VisualBasic.CompilerServices.Operators.CompareObjectEqual(field.Value, other, False)
        End Operator

        Public Shared Operator <>(ByVal field As Field, ByVal other As Object) As Object
            Return Microsoft.VisualBasic.CompilerServices.Operators.CompareObjectNotEqual(field.Value, other, False)
        End Operator

        Public Overrides Function ToString() As String
            Return CStr(Value)
        End Function

        Private Function Convertible() As IConvertible
            Return CType(Value, IConvertible)
        End Function

        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Convertible().GetTypeCode()
        End Function
        Public Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Convertible().ToBoolean(p)
        End Function
        Public Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Convertible().ToChar(p)
        End Function
        Public Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Convertible().ToSByte(p)
        End Function
        Public Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Convertible().ToByte(p)
        End Function
        Public Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Convertible().ToInt16(p)
        End Function
        Public Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Convertible().ToUInt16(p)
        End Function
        Public Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Convertible().ToInt32(p)
        End Function
        Public Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Convertible().ToUInt32(p)
        End Function
        Public Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Convertible().ToInt64(p)
        End Function
        Public Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Convertible().ToUInt64(p)
        End Function
        Public Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Convertible().ToSingle(p)
        End Function
        Public Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Convertible().ToDouble(p)
        End Function
        Public Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Convertible().ToDecimal(p)
        End Function
        Public Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Convertible().ToDateTime(p)
        End Function
        Public Overloads Function ToString(p As IFormatProvider) As String Implements IConvertible.ToString
            Return Convertible().ToString(p)
        End Function
        Public Function ToType(conversionType As Type, p As IFormatProvider) As Object Implements IConvertible.ToType
            Return Convertible().ToType(conversionType, p)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly _cursor As Cursor

        Friend Sub New(ByVal cursor As Cursor)
            _cursor = cursor
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _cursor.Columns.Count
            End Get
        End Property

        ''' <summary>A field by ordinal or by name, in any letter case.</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As Field
            Get
                Dim ordinal As Integer
                If TypeOf index Is String Then
                    ordinal = _cursor.Columns.FindIndex(Function(c) String.Equals(c.Name, CStr(index), StringComparison.OrdinalIgnoreCase))
                Else
                    ordinal = CInt(index)
                End If
                If ordinal < 0 OrElse ordinal >= _cursor.Columns.Count Then
                    Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(index))
                End If
                Return New Field(_cursor, ordinal)
            End Get
        End Property
    End Class

    Public Class Connection
        Private Shared _openCount As Integer
        Public Property ConnectionString As String
        Public Property State As ObjectStateEnum = ObjectStateEnum.adStateClosed
        Friend SqliteConnection As SqliteConnection

        Public Sub Open(Optional ByVal connectionString As String = "", Optional ByVal userID As String = "", Optional ByVal password As String = "", Optional ByVal options As Integer = -1)
            If Not String.IsNullOrEmpty(connectionString) Then Me.ConnectionString = connectionString
            ' The user ID, password and options are ignored; only the connection string is passed
            ' on.
            SqliteConnection = JetFile.Open(Me.ConnectionString)
            State = ObjectStateEnum.adStateOpen
            Threading.Interlocked.Increment(_openCount)
        End Sub

        Public Sub Close()
            ' Closing a connection that is not open does nothing here, whereas ADO raises
            ' "Operation is not allowed when the object is closed".
            If State = ObjectStateEnum.adStateOpen Then
                SqliteConnection.Close()
                SqliteConnection = Nothing
                State = ObjectStateEnum.adStateClosed
                Threading.Interlocked.Decrement(_openCount)
            End If
        End Sub

        ''' <summary>The user roster: one row for each connection open to the database.</summary>
        Public Function OpenSchema(ByVal schema As SchemaEnum, Optional ByVal restrictions As Object = Nothing, Optional ByVal schemaID As Object = Nothing) As Recordset
            If State <> ObjectStateEnum.adStateOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            ' The schema, restrictions and schema ID are ignored, so any call gives this roster.
            Dim roster As New Recordset()
            roster.Columns.Add(New ColumnInfo With {.Name = "COMPUTER_NAME", .AdoType = DataTypeEnum.adVarWChar, .ClrType = GetType(String)})
            roster.Columns.Add(New ColumnInfo With {.Name = "LOGIN_NAME", .AdoType = DataTypeEnum.adVarWChar, .ClrType = GetType(String)})
            ' The count is shared by every Connection in this process, whatever file it opened,
            ' and each row names this machine and Admin; Jet's roster lists the users of the one
            ' database, from any machine.
            For i As Integer = 1 To _openCount
                roster.Rows.Add(New Object() {Environment.MachineName, "Admin"})
            Next
            roster.Position = If(roster.Rows.Count > 0, 0, -1)
            roster.State = ObjectStateEnum.adStateOpen
            Return roster
        End Function
    End Class

    ''' <summary>A command whose ? markers take the values given to Execute, in order.</summary>
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String

        ''' <summary>A SELECT gives an open recordset; any other statement a closed one, with RecordsAffected set.</summary>
        Public Function Execute(Optional ByRef recordsAffected As Object = Nothing, Optional ByVal parameters As Object = Nothing, Optional ByVal options As Integer = -1) As Recordset
            Dim values As Object() = TryCast(parameters, Object())
            If parameters IsNot Nothing AndAlso values Is Nothing Then values = New Object() {parameters}
            Dim result As New Recordset()
            If System.Text.RegularExpressions.Regex.IsMatch(CommandText, "^\s*select\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                result.OpenOn(ActiveConnection, CommandText, values)
                recordsAffected = -1
            Else
                recordsAffected = JetFile.Execute(ActiveConnection.SqliteConnection, CommandText, values)
            End If
            Return result
        End Function
    End Class

    Public Class ConnectionClass
        Inherits Connection
    End Class

    Public Class Recordset
        Inherits Cursor
        Public Property State As ObjectStateEnum = ObjectStateEnum.adStateClosed
        Public Property ActiveConnection As Object

        Friend Sub OpenOn(ByVal connection As Connection, ByVal source As String, Optional ByVal values As Object() = Nothing)
            Load(connection.SqliteConnection, source, values)
            ActiveConnection = connection
            State = ObjectStateEnum.adStateOpen
        End Sub

        ''' <summary>Moves to the first row from the current one on that meets the criterion, else to EOF.</summary>
        Public Sub Find(ByVal criteria As String, Optional ByVal skipRecords As Integer = 0, Optional ByVal searchDirection As SearchDirectionEnum = SearchDirectionEnum.adSearchForward, Optional ByVal start As Object = Nothing)
            ' The search direction and start arguments are ignored, so the search always runs
            ' forward from the current row plus skipRecords; ADO's adSearchBackward searches
            ' toward the first row and stops at BOF.
            Dim found As Integer = FindFrom(criteria, Position + skipRecords)
            Position = If(found < 0, Rows.Count, found)
        End Sub

        Public Overrides Sub Close()
            MyBase.Close()
            State = ObjectStateEnum.adStateClosed
        End Sub
    End Class

End Namespace
