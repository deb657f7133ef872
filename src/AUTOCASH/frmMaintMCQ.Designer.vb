<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaintMCQ
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents lblBatchIDCap As System.Windows.Forms.Label
    Public WithEvents lblBatchID As System.Windows.Forms.Label
    Public WithEvents lblBatchNameCap As System.Windows.Forms.Label
    Public WithEvents lblBatchName As System.Windows.Forms.Label
    Public WithEvents lblACNoCap As System.Windows.Forms.Label
    Public WithEvents lblACNo As System.Windows.Forms.Label
    Public WithEvents lblACNameCap As System.Windows.Forms.Label
    Public WithEvents lblACName As System.Windows.Forms.Label
    Public WithEvents lblTotalCntCap As System.Windows.Forms.Label
    Public WithEvents lblTotalCnt As System.Windows.Forms.Label
    Public WithEvents lblTotalAmtCap As System.Windows.Forms.Label
    Public WithEvents lblTotalAmt As System.Windows.Forms.Label
    Public WithEvents cmdAdd As System.Windows.Forms.Button
    Public WithEvents cmdEdit As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdDuplicate As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents dgvPayment As System.Windows.Forms.DataGridView
    Friend WithEvents col_pay_seq_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_bene_name1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_txn_amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_value_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_disb_mth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_cust_ref As System.Windows.Forms.DataGridViewTextBoxColumn
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblBatchIDCap = New System.Windows.Forms.Label()
        Me.lblBatchID = New System.Windows.Forms.Label()
        Me.lblBatchNameCap = New System.Windows.Forms.Label()
        Me.lblBatchName = New System.Windows.Forms.Label()
        Me.lblACNoCap = New System.Windows.Forms.Label()
        Me.lblACNo = New System.Windows.Forms.Label()
        Me.lblACNameCap = New System.Windows.Forms.Label()
        Me.lblACName = New System.Windows.Forms.Label()
        Me.lblTotalCntCap = New System.Windows.Forms.Label()
        Me.lblTotalCnt = New System.Windows.Forms.Label()
        Me.lblTotalAmtCap = New System.Windows.Forms.Label()
        Me.lblTotalAmt = New System.Windows.Forms.Label()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdDuplicate = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.dgvPayment = New System.Windows.Forms.DataGridView()
        Me.col_pay_seq_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_bene_name1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_txn_amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_value_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_disb_mth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_cust_ref = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvPayment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblBatchIDCap
        '
        Me.lblBatchIDCap.Location = New System.Drawing.Point(16, 12)
        Me.lblBatchIDCap.Name = "lblBatchIDCap"
        Me.lblBatchIDCap.Size = New System.Drawing.Size(100, 17)
        Me.lblBatchIDCap.Text = "Batch ID :"
        '
        'lblBatchID
        '
        Me.lblBatchID.Location = New System.Drawing.Point(120, 12)
        Me.lblBatchID.Name = "lblBatchID"
        Me.lblBatchID.Size = New System.Drawing.Size(136, 17)
        Me.lblBatchID.Text = ""
        '
        'lblBatchNameCap
        '
        Me.lblBatchNameCap.Location = New System.Drawing.Point(260, 12)
        Me.lblBatchNameCap.Name = "lblBatchNameCap"
        Me.lblBatchNameCap.Size = New System.Drawing.Size(100, 17)
        Me.lblBatchNameCap.Text = "Batch Name :"
        '
        'lblBatchName
        '
        Me.lblBatchName.Location = New System.Drawing.Point(364, 12)
        Me.lblBatchName.Name = "lblBatchName"
        Me.lblBatchName.Size = New System.Drawing.Size(136, 17)
        Me.lblBatchName.Text = ""
        '
        'lblACNoCap
        '
        Me.lblACNoCap.Location = New System.Drawing.Point(16, 36)
        Me.lblACNoCap.Name = "lblACNoCap"
        Me.lblACNoCap.Size = New System.Drawing.Size(100, 17)
        Me.lblACNoCap.Text = "A/C No. :"
        '
        'lblACNo
        '
        Me.lblACNo.Location = New System.Drawing.Point(120, 36)
        Me.lblACNo.Name = "lblACNo"
        Me.lblACNo.Size = New System.Drawing.Size(136, 17)
        Me.lblACNo.Text = ""
        '
        'lblACNameCap
        '
        Me.lblACNameCap.Location = New System.Drawing.Point(260, 36)
        Me.lblACNameCap.Name = "lblACNameCap"
        Me.lblACNameCap.Size = New System.Drawing.Size(100, 17)
        Me.lblACNameCap.Text = "A/C Name :"
        '
        'lblACName
        '
        Me.lblACName.Location = New System.Drawing.Point(364, 36)
        Me.lblACName.Name = "lblACName"
        Me.lblACName.Size = New System.Drawing.Size(136, 17)
        Me.lblACName.Text = ""
        '
        'lblTotalCntCap
        '
        Me.lblTotalCntCap.Location = New System.Drawing.Point(16, 392)
        Me.lblTotalCntCap.Name = "lblTotalCntCap"
        Me.lblTotalCntCap.Size = New System.Drawing.Size(100, 17)
        Me.lblTotalCntCap.Text = "Total Count :"
        '
        'lblTotalCnt
        '
        Me.lblTotalCnt.Location = New System.Drawing.Point(120, 392)
        Me.lblTotalCnt.Name = "lblTotalCnt"
        Me.lblTotalCnt.Size = New System.Drawing.Size(136, 17)
        Me.lblTotalCnt.Text = "0"
        '
        'lblTotalAmtCap
        '
        Me.lblTotalAmtCap.Location = New System.Drawing.Point(260, 392)
        Me.lblTotalAmtCap.Name = "lblTotalAmtCap"
        Me.lblTotalAmtCap.Size = New System.Drawing.Size(100, 17)
        Me.lblTotalAmtCap.Text = "Total Amount :"
        '
        'lblTotalAmt
        '
        Me.lblTotalAmt.Location = New System.Drawing.Point(364, 392)
        Me.lblTotalAmt.Name = "lblTotalAmt"
        Me.lblTotalAmt.Size = New System.Drawing.Size(136, 17)
        Me.lblTotalAmt.Text = "0.00"
        '
        'col_pay_seq_no
        '
        Me.col_pay_seq_no.DataPropertyName = "pay_seq_no"
        Me.col_pay_seq_no.HeaderText = "Seq No"
        Me.col_pay_seq_no.Name = "pay_seq_no"
        Me.col_pay_seq_no.ReadOnly = True
        Me.col_pay_seq_no.Width = 50
        '
        'col_bene_name1
        '
        Me.col_bene_name1.DataPropertyName = "bene_name1"
        Me.col_bene_name1.HeaderText = "Payee Name"
        Me.col_bene_name1.Name = "bene_name1"
        Me.col_bene_name1.ReadOnly = True
        Me.col_bene_name1.Width = 200
        '
        'col_txn_amt
        '
        Me.col_txn_amt.DataPropertyName = "txn_amt"
        Me.col_txn_amt.HeaderText = "Amount"
        Me.col_txn_amt.Name = "txn_amt"
        Me.col_txn_amt.ReadOnly = True
        Me.col_txn_amt.Width = 100
        '
        'col_value_date
        '
        Me.col_value_date.DataPropertyName = "value_date"
        Me.col_value_date.HeaderText = "Value Date"
        Me.col_value_date.Name = "value_date"
        Me.col_value_date.ReadOnly = True
        Me.col_value_date.Width = 90
        '
        'col_disb_mth
        '
        Me.col_disb_mth.DataPropertyName = "disb_mth"
        Me.col_disb_mth.HeaderText = "Delivery"
        Me.col_disb_mth.Name = "disb_mth"
        Me.col_disb_mth.ReadOnly = True
        Me.col_disb_mth.Width = 60
        '
        'col_cust_ref
        '
        Me.col_cust_ref.DataPropertyName = "cust_ref"
        Me.col_cust_ref.HeaderText = "Reference"
        Me.col_cust_ref.Name = "cust_ref"
        Me.col_cust_ref.ReadOnly = True
        Me.col_cust_ref.Width = 120
        '
        'dgvPayment
        '
        Me.dgvPayment.AllowUserToAddRows = False
        Me.dgvPayment.AllowUserToDeleteRows = False
        Me.dgvPayment.AutoGenerateColumns = False
        Me.dgvPayment.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_pay_seq_no, Me.col_bene_name1, Me.col_txn_amt, Me.col_value_date, Me.col_disb_mth, Me.col_cust_ref})
        Me.dgvPayment.Location = New System.Drawing.Point(16, 64)
        Me.dgvPayment.MultiSelect = False
        Me.dgvPayment.Name = "dgvPayment"
        Me.dgvPayment.ReadOnly = True
        Me.dgvPayment.RowHeadersVisible = False
        Me.dgvPayment.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPayment.Size = New System.Drawing.Size(640, 316)
        Me.dgvPayment.TabIndex = 0
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(16, 420)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(90, 28)
        Me.cmdAdd.TabIndex = 1
        Me.cmdAdd.Text = "&Add"
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(114, 420)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(90, 28)
        Me.cmdEdit.TabIndex = 2
        Me.cmdEdit.Text = "&Edit"
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(212, 420)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(90, 28)
        Me.cmdDelete.TabIndex = 3
        Me.cmdDelete.Text = "&Delete"
        '
        'cmdDuplicate
        '
        Me.cmdDuplicate.Location = New System.Drawing.Point(310, 420)
        Me.cmdDuplicate.Name = "cmdDuplicate"
        Me.cmdDuplicate.Size = New System.Drawing.Size(90, 28)
        Me.cmdDuplicate.TabIndex = 4
        Me.cmdDuplicate.Text = "D&uplicate"
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(470, 420)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(90, 28)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "E&xit"
        '
        'frmMaintMCQ
        '
        Me.ClientSize = New System.Drawing.Size(672, 464)
        Me.Controls.Add(Me.dgvPayment)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdDuplicate)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.lblBatchIDCap)
        Me.Controls.Add(Me.lblBatchID)
        Me.Controls.Add(Me.lblBatchNameCap)
        Me.Controls.Add(Me.lblBatchName)
        Me.Controls.Add(Me.lblACNoCap)
        Me.Controls.Add(Me.lblACNo)
        Me.Controls.Add(Me.lblACNameCap)
        Me.Controls.Add(Me.lblACName)
        Me.Controls.Add(Me.lblTotalCntCap)
        Me.Controls.Add(Me.lblTotalCnt)
        Me.Controls.Add(Me.lblTotalAmtCap)
        Me.Controls.Add(Me.lblTotalAmt)
        Me.Name = "frmMaintMCQ"
        Me.Text = "AutoCash Manager Cheque Maintenance"
        CType(Me.dgvPayment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
