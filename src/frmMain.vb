Public Class frmMain
    Private Sub btnFTP_Click(sender As Object, e As EventArgs) Handles btnFTP.Click
        FTPUploadFile(txtFile.Text)
    End Sub
End Class
