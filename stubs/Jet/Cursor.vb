' Stand-in for the Jet cursor behind ADO and DAO recordsets: a client-side static cursor over the
' rows a query read from the SQLite file, writing AddNew/Update/Delete back to the one table that
' the query reads.
Imports Mono.Data.Sqlite

Namespace JetStandIn

    Public MustInherit Class Cursor
        Protected Friend Connection As SqliteConnection
        Protected Friend Table As String
        Protected Friend Columns As New List(Of ColumnInfo)
        Protected Friend Rows As New List(Of Object())
        Protected Friend RowIds As New List(Of Long)
        Protected Friend Position As Integer = -1
        Protected Friend EditValues As Object()
        Protected Friend EditChanged As Boolean()
        Protected Friend Adding As Boolean
        Private _fields As ADODB.Fields

        Protected Friend Sub Load(ByVal connection As SqliteConnection, ByVal source As String, Optional ByVal values As Object() = Nothing)
            Me.Connection = connection
            JetFile.Query(connection, source, Table, Columns, Rows, RowIds, values)
            _fields = Nothing
            Position = If(Rows.Count > 0, 0, -1)
            EditValues = Nothing
        End Sub

        Public ReadOnly Property Fields As ADODB.Fields
            Get
                If _fields Is Nothing Then _fields = New ADODB.Fields(Me)
                Return _fields
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Object) As ADODB.Field
            Get
                Return Fields(index)
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return Not Adding AndAlso (Rows.Count = 0 OrElse Position >= Rows.Count)
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Not Adding AndAlso (Rows.Count = 0 OrElse Position < 0)
            End Get
        End Property

        Private Sub MoveTo(ByVal index As Integer)
            ' Moving drops any pending edit or AddNew without saving it; ADO saves a changed
            ' record when the cursor moves off it, while DAO discards it as this code does.
            CancelEdit()
            Position = index
        End Sub

        Public Sub MoveFirst()
            MoveTo(If(Rows.Count > 0, 0, -1))
        End Sub

        Public Sub MoveLast()
            If Rows.Count = 0 Then Throw New InvalidOperationException("No current record.")
            MoveTo(Rows.Count - 1)
        End Sub

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            MoveTo(Position + 1)
        End Sub

        Public Sub AddNew()
            ReDim EditValues(Columns.Count - 1)
            ReDim EditChanged(Columns.Count - 1)
            For i As Integer = 0 To Columns.Count - 1
                EditValues(i) = DBNull.Value
            Next
            Adding = True
        End Sub

        Public Sub Edit()
            If EditValues Is Nothing Then
                CurrentRow()
                EditValues = CType(Rows(Position).Clone(), Object())
                ReDim EditChanged(Columns.Count - 1)
            End If
        End Sub

        Private Sub CancelEdit()
            EditValues = Nothing
            Adding = False
        End Sub

        Public Sub Update()
            ' Update with no pending edit returns quietly, as ADO does; DAO raises an error for
            ' Update without AddNew or Edit.
            If EditValues Is Nothing Then Return
            If Table Is Nothing Then Throw New InvalidOperationException("This recordset cannot be updated.")
            If Adding Then
                Dim rowId As Long = JetFile.WriteRow(Connection, Table, Columns, EditValues, EditChanged, Nothing)
                Rows.Add(JetFile.ReadRow(Connection, Table, Columns, rowId))
                RowIds.Add(rowId)
                Position = Rows.Count - 1
            Else
                JetFile.WriteRow(Connection, Table, Columns, EditValues, EditChanged, RowIds(Position))
                Rows(Position) = EditValues
            End If
            CancelEdit()
        End Sub

        Public Sub Delete(Optional ByVal affectRecords As Integer = 1)
            CurrentRow()
            If Table Is Nothing Then Throw New InvalidOperationException("This recordset cannot be updated.")
            JetFile.DeleteRow(Connection, Table, RowIds(Position))
            ' The row after the deleted one becomes current at once, whereas ADO and DAO keep the
            ' deleted record current until the next move.
            Rows.RemoveAt(Position)
            RowIds.RemoveAt(Position)
            CancelEdit()
        End Sub

        ''' <summary>The index of the first row from start on that meets the criterion, or -1.</summary>
        Protected Function FindFrom(ByVal criteria As String, ByVal start As Integer) As Integer
            For i As Integer = Math.Max(start, 0) To Rows.Count - 1
                If JetFile.Matches(criteria, Columns, Rows(i)) Then Return i
            Next
            Return -1
        End Function

        Protected Friend Function CurrentRow() As Object()
            If Adding OrElse EditValues IsNot Nothing Then Return EditValues
            If Position < 0 OrElse Position >= Rows.Count Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return Rows(Position)
        End Function

        Protected Friend Sub SetValue(ByVal index As Integer, ByVal value As Object)
            If Not Adding Then Edit()
            EditValues(index) = JetFile.ToColumnType(value, Columns(index))
            EditChanged(index) = True
        End Sub

        Public Overridable Sub Close()
            CancelEdit()
            Rows.Clear()
            RowIds.Clear()
            Position = -1
        End Sub
    End Class

End Namespace
