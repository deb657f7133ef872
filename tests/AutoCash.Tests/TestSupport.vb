Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' A fresh acmaster.mdb in the program's folder (the test output folder), made from the shipped
''' schema, and plain SQL on it to set up and check what a test needs.
''' </summary>
Public Module TestDb
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub Fresh(Optional ByVal registered As Boolean = False)
        Dim file As String = Path.Combine(Folder, "acmaster.mdb")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Exec(IO.File.ReadAllText(Path.Combine(Folder, "acmaster.sql")))
        ' A registered program, as a test's own copy of the database may say; no key is made.
        If registered Then Exec("UPDATE SystemParameter SET RegisteredFlag = 1, RegCompanyName = 'TEST CO', Func1 = 1, Func2 = 1, Func3 = 1, Func4 = 1, Func5 = 1, Func6 = 1")
        Exec("UPDATE UserProfile SET LastLogin = '2026-01-02 00:00:00'")
        AUTOCASH.ModAPmain.sgCurUserID = "ADMIN"
    End Sub

    Public Sub Exec(ByVal sql As String, ParamArray values() As Object)
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "acmaster.mdb"))
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                For Each v In values
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Rows(ByVal sql As String, ParamArray values() As Object) As List(Of Object())
        Dim result As New List(Of Object())
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "acmaster.mdb"))
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                For Each v In values
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
                Next
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        For i = 0 To r.FieldCount - 1
                            row(i) = If(r.IsDBNull(i), Nothing, Convert.ToString(r.GetValue(i), Globalization.CultureInfo.InvariantCulture))
                        Next
                        result.Add(row)
                    End While
                End Using
            End Using
        End Using
        Return result
    End Function

    Public Function Scalar(ByVal sql As String, ParamArray values() As Object) As String
        Dim r = Rows(sql, values)
        Return If(r.Count = 0, Nothing, CStr(r(0)(0)))
    End Function

    ''' <summary>A payment batch with its entries (name, account BBB-RRR-account, amount text, reference).</summary>
    Public Sub AddPaymentBatch(ByVal batchID As String, ByVal payCode As String, ParamArray entries()() As String)
        Exec("INSERT INTO APHEADER (fpFileName, fpCode, fpTmpACNO, fpBankCode, fpBranchCode, fpAcNo, fpPayCode, fpRef, fpPostDate, fpTxCount, fpTxAmt, fpCompName, fpTxTypeDesc, fpDelAmtCnt) " &
             "VALUES (?, 'P', '016-001-123456789', '016', '001', '123456789', ?, 'BATCH ' || ?, '01012027', 0, 0, 'ACME LTD', ?, 0)",
             batchID, payCode, batchID, AUTOCASH.ModAPmain.txnCode_to_Desc(payCode))
        For Each e In entries
            Exec("INSERT INTO APDETAIL (SpFileName, SpACName, SptmpACNo, SpBankCode, SpBranchCode, SpAcNo, SpAmtDesc, spAmount, SpPayRef) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)",
                 batchID, e(0), e(1), e(1).Substring(0, 3), e(1).Substring(4, 3), e(1).Substring(8), e(2), If(e(2) = "DELETE", 0D, CDec(e(2))), e(3))
        Next
    End Sub

    Public Sub AddChequeBatch(ByVal batchID As String)
        Exec("INSERT INTO BatchHeader (batch_id, batch_name, cust_name1, cust_name2, bank_id, branch_code, ccy_code, acct_no, acct_name, txn_type, last_update_date) " &
             "VALUES (?, 'CHEQUES', 'CUST ONE', 'CUST TWO', '016', '001', 'HKD', '987654321', 'ACME LTD', '81', '2026-12-01 00:00:00')", batchID)
    End Sub
End Module

''' <summary>
''' Answers the program's modal windows while a test runs: a message box gets the next button
''' named in Answers (else its first button) and its text goes to Messages; a modal form goes to
''' the handler registered under its Name, else it is closed.
''' </summary>
Public Class UiDriver
    Implements IDisposable
    Private WithEvents _timer As New Timer With {.Interval = 20}
    Private ReadOnly _seen As New HashSet(Of Form)
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of String)
    Public ReadOnly Handlers As New Dictionary(Of String, Action(Of Form))

    Public Sub New()
        _timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse _seen.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                _seen.Add(f)
                Messages.Add(String.Join(" | ", f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly) _
                    .Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(f)))))
                Dim wanted As String = If(Answers.Count > 0, Answers.Dequeue(), "")
                Dim buttons = AllControls(f).OfType(Of Button)().ToList()
                Dim pick = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = wanted)
                If pick Is Nothing Then pick = buttons.First()
                pick.PerformClick()
            ElseIf f.Modal Then
                _seen.Add(f)
                ' The handler runs after this tick, so the dialogs it opens are answered too.
                Dim handler As Action(Of Form) = Nothing
                If Not Handlers.TryGetValue(f.Name, handler) Then handler = Sub(x) x.Close()
                f.BeginInvoke(New Action(Of Action(Of Form), Form)(AddressOf Run), handler, f)
            End If
        Next
    End Sub

    ''' <summary>A handler that fails closes its form, so that no test waits on it; the error is kept.</summary>
    Private Sub Run(ByVal handler As Action(Of Form), ByVal f As Form)
        Try
            handler(f)
        Catch ex As Exception
            Messages.Add("HANDLER FAILED: " & ex.ToString())
            If f.Visible Then f.Close()
        End Try
    End Sub

    Public Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>The control of the form with this name.</summary>
    Public Shared Function Find(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return AllControls(f).OfType(Of T)().First(Function(c) c.Name = name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub
End Class

''' <summary>The program's default form instances, as its own code names them.</summary>
Public Module ProgramForms
    Friend Function Forms() As AUTOCASH.My.MyProject.MyForms
        Return AUTOCASH.My.MyProject.Forms
    End Function
End Module

''' <summary>
''' A test of the program's screens: a fresh registered database, a dialog driver and a folder of
''' its own; the screens it left open are closed after it.
''' </summary>
Public MustInherit Class ScreenTest
    Implements IDisposable
    Protected ReadOnly Driver As New UiDriver()
    Protected ReadOnly TempDir As String = Path.Combine(Path.GetTempPath(), "autocash-" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        TestDb.Fresh(registered:=True)
        Directory.CreateDirectory(TempDir)
    End Sub

    ''' <summary>The payment batch's maintenance screen (edit), as Batch > Open opens it.</summary>
    Friend Function OpenBatch(ByVal batchID As String) As AUTOCASH.frmMaintenance
        AUTOCASH.ModAPmain.sgCurFileName = batchID
        Forms.frmMaintenance.Display(2)
        Return Forms.frmMaintenance
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name <> "MDIfrmAPMain").ToList()
            f.Close()
        Next
        Driver.Dispose()
    End Sub
End Class
