' Shows a report preview dialog. Display fills the batch labels, loads the report text into
' RichTextBox1, retitles the form for the MCQ type and then shows it. OK hands printing to
' frmPrintReport.PrintReport and closes, while Cancel calls frmPrintReport.DeleteTmpFile first.
' Resize keeps the text box, buttons and info frame placed relative to the form's bottom and right
' edges.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmPreview
	Inherits System.Windows.Forms.Form
	
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        'Close this dialog box
        Call frmPrintReport.DeleteTmpFile()
        Me.Close()

	End Sub
	
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Call frmPrintReport.PrintReport(False, "", "", Nothing, False, 0)
        Close()

	End Sub
	
    Private Sub frmPreview_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Height = VB6.TwipsToPixelsY(6600)
        Me.Width = VB6.TwipsToPixelsX(9600)
        ' In demo mode the OK button stays disabled, so the report can be previewed but not
        ' printed from here.
        If bg_Demo = True Then
            cmdOK.Enabled = False
        End If

	End Sub
	
    Public Sub Display(ByRef sBatchID As String, ByRef sBatchName As String, Optional ByRef stxtype As String = "")
        lblBatchID.Text = sBatchID
        lblBatchName.Text = sBatchName

        ' The file name is relative, so the file is read from the current working directory as
        ' plain text.
        RichTextBox1.LoadFile("$$$$$$$$.TXT", RichTextBoxStreamType.PlainText)
        If stxtype = "MCQ" Then
            Me.Text = "Report Preview: AC03 - Manager Cheque Issuance"
        End If
        Me.Show()

    End Sub
	
    Private Sub frmPreview_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Dim nH As Integer
        Dim nW As Integer

        ' At the starting height of 6600 twips, the text box gets 5500 twips, which leaves 1100
        ' for the buttons and the info frame. Each guard skips a move when the form is too small.
        nH = VB6.PixelsToTwipsY(Me.Height) - 1100
        If nH > 0 Then RichTextBox1.Height = VB6.TwipsToPixelsY(nH)

        nW = VB6.PixelsToTwipsX(Me.Width) - 100
        If nW > 0 Then RichTextBox1.Width = VB6.TwipsToPixelsX(nW)

        nW = VB6.PixelsToTwipsX(Me.Width) - 2800
        If nW > 0 Then cmdOK.Left = VB6.TwipsToPixelsX(nW)

        nH = VB6.PixelsToTwipsY(Me.Height) - 950
        If nH > 0 Then cmdOK.Top = VB6.TwipsToPixelsY(nH)

        nW = VB6.PixelsToTwipsX(Me.Width) - 1400
        If nW > 0 Then cmdCancel.Left = VB6.TwipsToPixelsX(nW)

        nH = VB6.PixelsToTwipsY(Me.Height) - 950
        If nH > 0 Then cmdCancel.Top = VB6.TwipsToPixelsY(nH)

        nH = VB6.PixelsToTwipsY(Me.Height) - 1080
        If nH > 0 Then fraInfo.Top = VB6.TwipsToPixelsY(nH)

        nW = VB6.PixelsToTwipsX(Me.Width) - 2900
        If nW > 0 Then fraInfo.Width = VB6.TwipsToPixelsX(nW)
    End Sub
End Class
