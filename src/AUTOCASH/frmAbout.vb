''' <summary>
''' Fills the About box from the application's title and version and from the company name in
''' GobalVar.ugSystem. Pressing OK closes it.
''' </summary>
Friend Class frmAbout
    Inherits System.Windows.Forms.Form

    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblProductValue.Text = My.Application.Info.Title
        lblVersionValue.Text = My.Application.Info.Version.ToString()
        lblCompanyValue.Text = GobalVar.ugSystem.sCompanyName
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
