' Stand-in for the ADO data control of the Visual Basic 6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6.ADODC): a hidden control that opens its RecordSource
' (a table name or a SELECT) through the ADODB stand-in.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class ADODC
        Inherits System.Windows.Forms.Control

        Public Enum BOFActionEnum
            adDoMoveFirst = 0
            adStayBOF = 1
        End Enum

        Public Enum EOFActionEnum
            adDoMoveLast = 0
            adStayEOF = 1
            adDoAddNew = 2
        End Enum

        Public Enum OrientationEnum
            adHorizontal = 0
            adVertical = 1
        End Enum

        Private _recordset As ADODB.Recordset

        Public Property BOFAction As BOFActionEnum
        Public Property EOFAction As EOFActionEnum
        Public Property CommandTimeout As Integer
        Public Property CommandType As ADODB.CommandTypeEnum = ADODB.CommandTypeEnum.adCmdUnknown
        Public Property ConnectionString As String
        Public Property CursorLocation As ADODB.CursorLocationEnum = ADODB.CursorLocationEnum.adUseClient
        Public Property CursorType As ADODB.CursorTypeEnum = ADODB.CursorTypeEnum.adOpenStatic
        Public Property LockType As ADODB.LockTypeEnum = ADODB.LockTypeEnum.adLockOptimistic
        Public Property Mode As ADODB.ConnectModeEnum
        Public Property Orientation As OrientationEnum
        Public Property RecordSource As String

        ''' <summary>The control's recordset, opened on first use as the data control does when it loads.</summary>
        Public ReadOnly Property Recordset As ADODB.Recordset
            Get
                If _recordset Is Nothing AndAlso Not String.IsNullOrEmpty(ConnectionString) AndAlso Not String.IsNullOrEmpty(RecordSource) Then Refresh()
                Return _recordset
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return Recordset.EOF
            End Get
        End Property

        ''' <summary>Runs RecordSource again, on the control's open connection or a new one.</summary>
        Public Overrides Sub Refresh()
            Dim connection As ADODB.Connection = Nothing
            If _recordset IsNot Nothing Then connection = TryCast(_recordset.ActiveConnection, ADODB.Connection)
            If connection Is Nothing OrElse connection.State <> ADODB.ObjectStateEnum.adStateOpen OrElse connection.ConnectionString <> ConnectionString Then
                connection = New ADODB.ConnectionClass()
                connection.Open(ConnectionString)
            End If
            Dim recordset As New ADODB.Recordset()
            recordset.OpenOn(connection, RecordSource)
            _recordset = recordset
        End Sub
    End Class

End Namespace
