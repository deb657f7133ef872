' Reads and writes an Access database file that sits in the executable's directory, using three
' data APIs: ADO.NET OLE DB, classic ADO and DAO. GetConnectString builds the Jet connection
' string used by ExecuteNonQuery, GetMultipleUsersNumber and ExecuteCommand. The DAO helpers open
' the file by path instead. RecordsetToDataTable uses ConvertType to copy an ADO recordset into a
' DataTable, then closes the recordset. Several helpers log failures through Logger and return a
' default value, while RecordsetToDataTable, GetDAORecordset and ExecuteCommand let the caller see
' the exception.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class clsDBHelper

    ''' <summary>
    '''This function will return the connection string.
    ''' </summary>
    ''' <param name="dataBaseName">The name of the database</param>
    ''' <param name="password">The password of the database</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetConnectString(ByVal dataBaseName As String, Optional ByVal password As String = "<DB_PASSWORD>") As String
        ' Both values start empty, so a null or empty database name returns String.Empty instead
        ' of a connection string.
        Dim dataSource As String = String.Empty
        Dim connectionString As String = String.Empty
        If Not String.IsNullOrEmpty(dataBaseName) Then
            'Create the file path to the database.
            'Assume that the file is located in the directory of executable file.
            dataSource = System.IO.Path.Combine(My.Application.Info.DirectoryPath, dataBaseName)
            ' The password goes into the Jet database password property as given, with no quoting.
            ' The file path goes into Data Source.
            connectionString = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Jet OleDb:DataBase Password={1}", dataSource, password)
        End If
        Return connectionString
    End Function

    ''' <summary>
    ''' Convert Recordset to DataTable.
    ''' In this function, a new DataTable object will be created with the name specified as parameter TableName. 
    ''' After that, iterate through each field of Recordset and then assign Column Name and Data Type. 
    ''' After all Fields, move to the First row and iterate each record and add new rows with each Field Value. 
    ''' Once record is added, move to the Next record.
    ''' </summary>
    ''' <param name="adoRS"></param>
    ''' <param name="tableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function RecordsetToDataTable(ByVal adoRS As ADODB.Recordset, ByVal tableName As String) As DataTable
        Dim adoDT As DataTable
        If Not String.IsNullOrEmpty(tableName) Then
            ' An empty or null name gives an unnamed table. The columns and rows are the same
            ' either way.
            adoDT = New DataTable(tableName)
        Else
            adoDT = New DataTable()
        End If
        Try
            ' With a null recordset the result is an empty table with no columns, and nothing is
            ' closed.
            If adoRS IsNot Nothing Then
                Dim i As Integer
                Dim columnName As String
                Dim columnType As Type
                Dim rowData As DataRow

                ' Columns are added in field order, which lets the row loop below assign values by
                ' index instead of by name.
                For i = 0 To adoRS.Fields.Count - 1
                    columnName = adoRS.Fields(i).Name
                    ' Any ADO type that ConvertType does not list becomes a String column.
                    columnType = ConvertType(adoRS.Fields(i).Type)
                    adoDT.Columns.Add(columnName, columnType)
                Next

                ' Rows are copied only when RecordCount is positive. A recordset reporting 0 or -1
                ' yields a table with columns but no rows.
                If adoRS.RecordCount > 0 Then
                    ' MoveFirst makes the copy start at the first record wherever the cursor was
                    ' left.
                    adoRS.MoveFirst()

                    Do While Not adoRS.EOF
                        rowData = adoDT.NewRow()
                        For i = 0 To adoRS.Fields.Count - 1
                            rowData(i) = adoRS.Fields(i).Value
                        Next
                        adoDT.Rows.Add(rowData)
                        adoRS.MoveNext()
                    Loop
                End If
            End If
        Catch ex As Exception
            Logger.GetInstance().WriteLog("Exception message:" & ex.Message & ",StackTrace:" & ex.StackTrace, LogType.Error, "", "", "", EntryStatus.PROCESS, "")
            ' The exception is logged here and then rethrown, so callers still see the failure.
            Throw ex
        Finally
            ' The recordset is closed on success as well as failure, so callers cannot reuse it
            ' afterwards. Setting the ByVal parameter to Nothing does not clear the caller's
            ' variable.
            If adoRS IsNot Nothing Then
                adoRS.Close()
                adoRS = Nothing
            End If
        End Try
        Return adoDT
    End Function

    ''' <summary>
    ''' Convert DataType of Recordset to DataTable
    ''' </summary>
    ''' <param name="columnType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ConvertType(ByVal columnType As ADODB.DataTypeEnum) As Type
        Dim resultType As Type
        ' Maps an ADO field type to the .NET type used for a DataTable column. Any unlisted type
        ' falls through to String.
        Select Case columnType
            Case ADODB.DataTypeEnum.adBigInt
                resultType = Type.GetType("System.Int64")
            Case ADODB.DataTypeEnum.adBoolean
                resultType = Type.GetType("System.Boolean")
            Case ADODB.DataTypeEnum.adChar
                resultType = Type.GetType("System.String")
            Case ADODB.DataTypeEnum.adCurrency, ADODB.DataTypeEnum.adDecimal
                resultType = Type.GetType("System.Decimal")
            Case ADODB.DataTypeEnum.adDate, ADODB.DataTypeEnum.adDBDate, ADODB.DataTypeEnum.adDBTimeStamp
                resultType = Type.GetType("System.DateTime")
            ' adNumeric maps to Double, while adDecimal above maps to Decimal.
            Case ADODB.DataTypeEnum.adDouble, ADODB.DataTypeEnum.adNumeric
                resultType = Type.GetType("System.Double")
            Case ADODB.DataTypeEnum.adSingle
                resultType = Type.GetType("System.Single")
            Case ADODB.DataTypeEnum.adSmallInt
                resultType = Type.GetType("System.Int16")
            Case ADODB.DataTypeEnum.adTinyInt
                ' adTinyInt is the signed 8-bit type, hence SByte. The unsigned form maps to Byte
                ' below.
                resultType = Type.GetType("System.SByte")
            Case ADODB.DataTypeEnum.adInteger
                resultType = Type.GetType("System.Int32")
            Case ADODB.DataTypeEnum.adUnsignedBigInt
                resultType = Type.GetType("System.UInt64")
            Case ADODB.DataTypeEnum.adUnsignedInt
                resultType = Type.GetType("System.UInt32")
            Case ADODB.DataTypeEnum.adUnsignedSmallInt
                resultType = Type.GetType("System.UInt16")
            Case ADODB.DataTypeEnum.adUnsignedTinyInt
                resultType = Type.GetType("System.Byte")
            Case ADODB.DataTypeEnum.adWChar, ADODB.DataTypeEnum.adVarChar, ADODB.DataTypeEnum.adVarWChar
                resultType = Type.GetType("System.String")
            Case Else
                resultType = Type.GetType("System.String")
        End Select

        Return resultType
    End Function

    Public Shared Sub ADODCRefresh(ByVal adodc As ADODC)
        ' An open recordset positioned at EOF or BOF, as an empty result is, gets closed before
        ' Refresh re-runs the control's query. Errors are logged and not rethrown.
        Try
            If adodc IsNot Nothing Then
                If adodc.Recordset.State = ADODB.ObjectStateEnum.adStateOpen Then
                    If adodc.Recordset.EOF OrElse adodc.Recordset.BOF Then
                        adodc.Recordset.Close()
                    End If
                End If
                adodc.Refresh()
            End If
        Catch ex As Exception
            Logger.GetInstance().WriteLog("Exception message:" & ex.Message & ",StackTrace:" & ex.StackTrace, LogType.Error, "ADODCRefresh", "", "", EntryStatus.PROCESS, "")
            ' After a failure, the row count from GetMultipleUsersNumber is logged as well. That
            ' call opens and closes its own connection.
            Logger.GetInstance().WriteLog(String.Format("The number of mutipile users is :{0}", GetMultipleUsersNumber()), LogType.Trace, "", "", "", EntryStatus.PROCESS, "")
        End Try
    End Sub

    Public Shared Sub CloseAdodc(ByVal adodc As ADODC)
        ' Closes the open connection behind the control's recordset. A null control, a null
        ' recordset or an already closed connection is skipped. Errors are logged only.
        Try
            If adodc IsNot Nothing Then
                If adodc.Recordset IsNot Nothing Then
                    Dim connection As ADODB.ConnectionClass = adodc.Recordset.ActiveConnection
                    If connection IsNot Nothing Then
                        If connection.State = ADODB.ObjectStateEnum.adStateOpen Then
                            connection.Close()
                            connection = Nothing
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            Logger.GetInstance().WriteLog("Exception message:" & ex.Message & ",StackTrace:" & ex.StackTrace, LogType.Error, "CloseAdodc", "", "", EntryStatus.PROCESS, "")
        End Try
    End Sub

    Public Shared Sub CloseDAORecordSet(ByVal rs As DAO.Recordset)
        ' Closes the given DAO recordset. Failures are logged and not thrown, and assigning
        ' Nothing affects only this local copy.
        Try
            If rs IsNot Nothing Then
                rs.Close()
                rs = Nothing
            End If
        Catch ex As Exception
            Logger.GetInstance().WriteLog("Exception message:" & ex.Message & ",StackTrace:" & ex.StackTrace, LogType.Error, "CloseDAORecordSet", "", "", EntryStatus.PROCESS, "")
        End Try
    End Sub

    Public Shared Function GetDAORecordset(ByVal sQry As String) As DAO.Recordset
        Dim oDB As DAO.Database
        Dim oRS As DAO.Recordset
        Dim dbEngine As New DAO.DBEngine

        ' Opens acmaster.mdb beside the executable, not exclusive and not read-only. There is no
        ' Try block, so open or query errors reach the caller.
        oDB = dbEngine.OpenDatabase(My.Application.Info.DirectoryPath + "\acmaster.mdb", False, False, "MS Access;PWD=<DB_PASSWORD>")
        ' A dynaset gives an updatable recordset. The caller owns it and can release it with
        ' CloseDAORecordSet.
        oRS = oDB.OpenRecordset(sQry, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Return oRS
    End Function

    Public Shared Function DAOExecute(ByVal sSql As String) As String
        ' Returns an empty string on success, or the exception message on failure, so callers test
        ' the result for emptiness.
        Dim sRetVal As String = ""

        Dim db As DAO.Database = Nothing
        Dim dbEngine As New DAO.DBEngine

        Try
            db = dbEngine.OpenDatabase(My.Application.Info.DirectoryPath + "\acmaster.mdb", False, False, "MS Access;PWD=<DB_PASSWORD>")
            db.Execute(sSql)
        Catch ex As Exception
            Logger.GetInstance().WriteLog("Exception message:" & ex.Message & ",StackTrace:" & ex.StackTrace, LogType.Error, "", "", "", EntryStatus.PROCESS, "")
            sRetVal = ex.Message.ToString()
        Finally
            ' db is still Nothing if OpenDatabase threw, so the check avoids a second exception in
            ' Finally.
            If Not db Is Nothing Then
                db.Close()
                db = Nothing
            End If

            dbEngine = Nothing
        End Try
        Return sRetVal
    End Function

    Public Shared Function ExecuteNonQuery(ByVal commandText As String) As Integer
        Dim connection As New OleDbConnection()
        Dim command As OleDbCommand
        ' -1 is returned when anything fails, whether building the command, opening the connection
        ' or executing. Otherwise the result is the affected-row count.
        Dim retVal As Integer = -1

        Try
            ' A new connection is opened for each call and closed in Finally. The file-name casing
            ' differs from other calls, which makes no difference on a case-insensitive Windows
            ' file system.
            connection.ConnectionString = GetConnectString("ACMaster.MDB", "<DB_PASSWORD>")
            command = New OleDbCommand(commandText, connection)
            command.CommandType = CommandType.Text
            connection.Open()
            retVal = command.ExecuteNonQuery()
        Catch ex As Exception
            Logger.GetInstance().WriteLog("Exception message:" & ex.Message & ",StackTrace:" & ex.StackTrace, LogType.Error, "", "", "", EntryStatus.PROCESS, "")
        Finally
            If connection IsNot Nothing Then
                connection.Close()
                connection = Nothing
            End If
        End Try

        Return retVal
    End Function

    Public Shared Function GetMultipleUsersNumber() As Integer
        Dim adoCnn As ADODB.Connection = New ADODB.Connection()
        Dim adoRs As ADODB.Recordset = New ADODB.Recordset()
        ' Returns 0 if the connection cannot be opened. If iteration fails partway, the count
        ' reached so far is returned.
        Dim count As Integer = 0

        Try
            adoCnn.ConnectionString = clsDBHelper.GetConnectString("ACMASTER.MDB", "<DB_PASSWORD>")
            ' Credentials come from the connection string, so empty user and password arguments
            ' are passed here.
            adoCnn.Open("", "", "", -1)
            ' Requests a provider-specific schema rowset identified by this GUID. Each row it
            ' returns adds one to the count.
            adoRs = adoCnn.OpenSchema(ADODB.SchemaEnum.adSchemaProviderSpecific, , "{947bb102-5d43-11d1-bdbf-00c04fb92675}")

            Do While Not adoRs.EOF
                count += 1
                adoRs.MoveNext()
            Loop
        Catch ex As Exception
            Logger.GetInstance().WriteLog("Exception message:" & ex.Message & ",StackTrace:" & ex.StackTrace, LogType.Error, "", "", "", EntryStatus.PROCESS, "")
        Finally
            ' Closing only when open keeps a failed Open from raising another error in Finally.
            If adoCnn.State = ADODB.ObjectStateEnum.adStateOpen Then adoCnn.Close()
            adoCnn = Nothing
        End Try
        Return count
    End Function

    ''' <summary>
    ''' Runs sSql, whose ? markers take the values in order, on a connection of its own. A SELECT
    ''' gives an updatable recordset that CloseRecordset releases; any other statement a closed one.
    ''' </summary>
    Public Shared Function ExecuteCommand(ByVal sSql As String, ByVal ParamArray values() As Object) As ADODB.Recordset
        Dim connection As New ADODB.ConnectionClass
        ' Uses the default password argument of GetConnectString.
        connection.Open(GetConnectString("acmaster.mdb"))
        Dim command As New ADODB.Command
        command.ActiveConnection = connection
        command.CommandText = sSql
        Dim rs As ADODB.Recordset = command.Execute(, values)
        ' A closed recordset means the connection has nothing left to serve, so it is closed here.
        ' An open one keeps the connection until CloseRecordset.
        If rs.State <> ADODB.ObjectStateEnum.adStateOpen Then connection.Close()
        Return rs
    End Function

    Public Shared Sub CloseRecordset(ByVal rs As ADODB.Recordset)
        ' Null or already closed recordsets are ignored, so calling this twice does nothing the
        ' second time. The connection is reached through the recordset's ActiveConnection set in
        ' ExecuteCommand.
        If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then
            rs.Close()
            rs.ActiveConnection.Close()
        End If
    End Sub

End Class
