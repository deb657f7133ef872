Imports AUTOCASH

''' <summary>The program's data code (clsDBHelper and the screens' queries) on the shipped database.</summary>
Public Class DataTests
    ''' <summary>
    ''' xUnit creates a new instance for each test method, so TestDb.Fresh runs before every test
    ''' and rows added in one test never reach another.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
    End Sub

    ''' <summary>
    ''' DAOExecute reports failure through its return value: "" after a good statement and the error
    ''' text after a bad one, with no exception. The good update is read back to show it was really
    ''' applied.
    ''' </summary>
    <Fact>
    Public Sub DAOExecute_ReturnsEmptyForGoodSqlAndTheErrorTextForBadSql()
        Assert.Equal("", clsDBHelper.DAOExecute("UPDATE SystemParameter SET DefRef = 'NEW REF'"))
        Assert.Equal("NEW REF", TestDb.Scalar("SELECT DefRef FROM SystemParameter"))
        Assert.NotEqual("", clsDBHelper.DAOExecute("UPDATE NoSuchTable SET x = 1"))
    End Sub

    ''' <summary>
    ''' RecordsetToDataTable builds the DataTable columns from the recordset field types: the amount
    ''' column comes back as Decimal, the sequence as Integer and the name as String. Ordering by
    ''' SpAutoSeq makes row 0 the first payee added (100.50). The row whose amount text is "DELETE"
    ''' keeps that text in SpAmtDesc.
    ''' </summary>
    <Fact>
    Public Sub RecordsetToDataTable_KeepsColumnTypesAndRows()
        TestDb.AddPaymentBatch("B0001", "20", {"PAYEE ONE", "016-001-111111", "100.50", "R1"}, {"PAYEE TWO", "016-001-222222", "DELETE", "R2"})
        Dim rs = clsDBHelper.GetDAORecordset("select * from APDETAIL")
        Dim cnn As New ADODB.Connection
        cnn.Open(clsDBHelper.GetConnectString("ACMASTER.MDB"))
        Dim adoc As New Microsoft.VisualBasic.Compatibility.VB6.ADODC With {.ConnectionString = clsDBHelper.GetConnectString("acmaster.mdb"), .RecordSource = "select * from APDETAIL order by SpAutoSeq"}
        Dim table = clsDBHelper.RecordsetToDataTable(adoc.Recordset, "APDETAIL")
        Assert.Equal(2, table.Rows.Count)
        Assert.Equal(GetType(Decimal), table.Columns("spAmount").DataType)
        Assert.Equal(GetType(Integer), table.Columns("SpAutoSeq").DataType)
        Assert.Equal(GetType(String), table.Columns("SpACName").DataType)
        Assert.Equal(100.5D, table.Rows(0)("spAmount"))
        Assert.Equal("DELETE", table.Rows(1)("SpAmtDesc"))
        clsDBHelper.CloseDAORecordSet(rs)
        cnn.Close()
    End Sub

    ''' <summary>
    ''' The first refresh runs on an empty APHEADER and lands on EOF. After a batch is inserted, a
    ''' second refresh must re-run the record source and see that one row.
    ''' </summary>
    <Fact>
    Public Sub ADODCRefresh_RunsTheNewSourceAfterAnEmptyResult()
        Dim adoc As New Microsoft.VisualBasic.Compatibility.VB6.ADODC With {.ConnectionString = clsDBHelper.GetConnectString("ACMaster.mdb", "YOUR_DB_PASSWORD"), .RecordSource = "select * from APHEADER"}
        clsDBHelper.ADODCRefresh(adoc)
        Assert.True(adoc.Recordset.EOF)
        TestDb.AddPaymentBatch("B0002", "08")
        clsDBHelper.ADODCRefresh(adoc)
        Assert.Equal(1, adoc.Recordset.RecordCount)
        Assert.Equal("B0002", adoc.Recordset("fpfilename").Value)
        clsDBHelper.CloseAdodc(adoc)
    End Sub

    ''' <summary>
    ''' frmDuplicate lists the batches. Selecting C0001 shows the account number taken from the
    ''' joined account data, and OK copies the header, payment and remittance rows to C0002.
    ''' </summary>
    <Fact>
    Public Sub DuplicateBatch_ListShowsTheJoinedAccountAndCopiesAChequeBatch()
        TestDb.AddPaymentBatch("A0001", "22", {"PAYEE", "016-001-333333", "10.00", "R"})
        TestDb.AddChequeBatch("C0001")
        ' Empty optional fields are Null here.
        TestDb.Exec("UPDATE BatchHeader SET cust_name1 = NULL, cust_name2 = NULL")
        TestDb.Exec("INSERT INTO MCQ_txnDTPR (batch_id, pay_seq_no, value_date, txn_ccy, txn_amt, cust_ref, bene_name1, bene_name2, bene_addr1, bene_addr2, bene_addr3, bene_addr4, bene_addr_flag, email, fax_no, disb_mth, pick_up_loc, rd_cnt) " &
                    "VALUES ('C0001', 1, '2027-01-04 00:00:00', 'HKD', 55.5, 'REF', 'PAYEE', NULL, 'ADDR', NULL, NULL, NULL, 'L', NULL, NULL, 'HLD', NULL, 2)")
        ' The second remittance row has Null details; the count of 2 after copying shows Null rows
        ' are copied too.
        TestDb.Exec("INSERT INTO MCQ_txnDTRD (batch_id, pay_seq_no, rec_seq_no, line_type_ind, format_type, details) VALUES ('C0001', 1, 1, '', '', 'INVOICE 1'), ('C0001', 1, 2, '', '', NULL)")
        Using driver As New UiDriver()
            Dim f As New frmDuplicate()
            f.Show()
            f.cboBatchID.SelectedIndex = f.cboBatchID.Items.IndexOf("C0001")
            Assert.Equal("016-001-987654321", f.lblAcctNumber.Text)
            f.txtNewBatchID.Text = "C0002"
            f.cmdOK.PerformClick()
            Assert.Contains(driver.Messages, Function(m) m.Contains("Batch successfully duplicated."))
        End Using
        ' The account name must arrive in the copy even though the source's customer names are
        ' Null.
        Assert.Equal("ACME LTD", TestDb.Scalar("SELECT acct_name FROM BatchHeader WHERE batch_id = 'C0002'"))
        Assert.Equal("INVOICE 1", TestDb.Scalar("SELECT details FROM MCQ_txnDTRD WHERE batch_id = 'C0002'"))
        Assert.Equal("2", TestDb.Scalar("SELECT count(*) FROM MCQ_txnDTRD WHERE batch_id = 'C0002'"))
        Assert.Equal("PAYEE", TestDb.Scalar("SELECT bene_name1 FROM MCQ_txnDTPR WHERE batch_id = 'C0002'"))
    End Sub
End Class
