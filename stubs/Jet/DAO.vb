' Stand-in for DAO (Data Access Objects): DBEngine, Database and the dynaset Recordset the program
' names, over the Jet stand-in (a SQLite file through Mono.Data.Sqlite).
Imports Mono.Data.Sqlite
Imports JetStandIn

Namespace DAO

    Public Enum RecordsetTypeEnum
        dbOpenTable = 1
        dbOpenDynaset = 2
        dbOpenSnapshot = 4
        dbOpenForwardOnly = 8
    End Enum

    Public Class DBEngine
        ''' <summary>Opens the database file; the connect text (password) is not checked.</summary>
        Public Function OpenDatabase(ByVal name As String, Optional ByVal exclusive As Object = False, Optional ByVal [readOnly] As Object = False, Optional ByVal connect As Object = "") As Database
            Return New Database(JetFile.Open(name))
        End Function
    End Class

    Public Class Database
        Private _connection As SqliteConnection

        Friend Sub New(ByVal connection As SqliteConnection)
            _connection = connection
        End Sub

        Public Sub Execute(ByVal query As String, Optional ByVal options As Object = Nothing)
            JetFile.Execute(_connection, query)
        End Sub

        Public Function OpenRecordset(ByVal name As String, Optional ByVal type As Object = Nothing, Optional ByVal options As Object = Nothing, Optional ByVal lockEdit As Object = Nothing) As Recordset
            Return New Recordset(_connection, name)
        End Function

        Public Sub Close()
            If _connection IsNot Nothing Then _connection.Close()
            _connection = Nothing
        End Sub
    End Class

    Public Class Recordset
        Inherits Cursor
        Private ReadOnly _source As String
        Private _noMatch As Boolean

        Friend Sub New(ByVal connection As SqliteConnection, ByVal source As String)
            _source = source
            Load(connection, source)
        End Sub

        Public ReadOnly Property NoMatch As Boolean
            Get
                Return _noMatch
            End Get
        End Property

        ''' <summary>Moves to the first row that meets the criterion ("col like 'ab*'"); NoMatch tells whether none does.</summary>
        Public Sub FindFirst(ByVal criteria As String)
            Dim found As Integer = FindFrom(criteria, 0)
            _noMatch = found < 0
            If Not _noMatch Then Position = found
        End Sub

        ''' <summary>The current row's mark: its row id as bytes.</summary>
        Public Property Bookmark As Byte()
            Get
                CurrentRow()
                Return BitConverter.GetBytes(RowIds(Position))
            End Get
            Set(ByVal value As Byte())
                Dim index As Integer = RowIds.IndexOf(BitConverter.ToInt64(value, 0))
                If index < 0 Then Throw New InvalidOperationException("Not a valid bookmark.")
                Position = index
            End Set
        End Property

        ''' <summary>A new recordset on the same query, read again.</summary>
        Public Function OpenRecordset(Optional ByVal type As Object = Nothing, Optional ByVal options As Object = Nothing) As Recordset
            Return New Recordset(Connection, _source)
        End Function

        Public Overrides Sub Close()
            MyBase.Close()
            If Connection IsNot Nothing AndAlso Connection.State = ConnectionState.Open Then Connection.Close()
        End Sub
    End Class

End Namespace
