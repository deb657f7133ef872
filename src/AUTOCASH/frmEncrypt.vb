''' <summary>
''' File > Encrypt File: an old plain .DHB file encrypted with AUTO3DES.clsDes into a .PY2 file.
''' </summary>
Friend Class frmEncrypt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Browsing starts in the DATA folder under the program directory and lists only .DHB files. It
    ''' also proposes a destination with the same path and a .PY2 extension, so DATA\PAY01.DHB
    ''' becomes DATA\PAY01.PY2; either box can still be edited.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
        Dim dlgOpen As New OpenFileDialog()
        dlgOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\DATA"
        dlgOpen.Filter = "Text File (*.DHB)|*.dhb"
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            txtSourceFile.Text = dlgOpen.FileName
            txtDestFile.Text = IO.Path.ChangeExtension(dlgOpen.FileName, ".PY2")
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both paths are required. A blank one is focused through SetErrField, and nothing is
    ''' encrypted.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        If Trim(txtSourceFile.Text) = "" Then
            SetErrField(txtSourceFile, MC_REQUIRED_FIELD, MT_REQUIRED_FIELD)
            Exit Sub
        End If
        If Trim(txtDestFile.Text) = "" Then
            SetErrField(txtDestFile, MC_REQUIRED_FIELD, MT_REQUIRED_FIELD)
            Exit Sub
        End If
        ' The trimmed paths go to clsDes.encrypt. The form closes only when it returns RC_OK; any
        ' other code is shown through fnt_DesResultMessage and the form stays open for another
        ' try.
        Dim objclsDes As New AUTO3DES.clsDes
        Dim sReturnCode As Short = objclsDes.encrypt(Trim(txtSourceFile.Text), Trim(txtDestFile.Text), "YOUR_DES_KEY")
        If sReturnCode = AUTO3DES.clsDes.RC_OK Then
            MsgBox("File (" & Trim(txtDestFile.Text) & ") is encrypted successfully", vbInformation, "Encrypt File")
            Me.Close()
        Else
            MsgBox(fnt_DesResultMessage(sReturnCode))
        End If
    End Sub
End Class
