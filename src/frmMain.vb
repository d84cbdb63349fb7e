''' <summary>
''' Connects two buttons to the upload and mail routines, passing them the file path typed in
''' txtFile.
''' </summary>
Public Class frmMain
    Private Sub btnFTP_Click(sender As Object, e As EventArgs) Handles btnFTP.Click
        FTPUploadFile(txtFile.Text)
    End Sub

    Private Sub btnMail_Click(sender As Object, e As EventArgs) Handles btnMail.Click
        Dim reason As String = ""
        ' The path goes in as both body and attachment, and the result picks which message box
        ' text appears.
        If SendMail(txtFrom.Text, "support@lorvetor.example", "TroubleShooting", txtFile.Text, "", txtFile.Text, txtHost.Text, txtPort.Text, True, reason) Then
            MsgBox("Mail sent")
        Else
            MsgBox(reason)
        End If
    End Sub
End Class
