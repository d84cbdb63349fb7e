''' <summary>
''' Sends a plain-text email with an optional attachment through SmtpClient. The mail type is taken
''' from frmMain's send-type combo, which is filled from the registry's default mail client when it
''' is blank or starts with "-". An empty port gets a default, and a Gmail type gets a default host.
''' Errors are returned in pOutReason, with False as the result.
''' </summary>
Module Uploading
    Public Function SendMail(pFrom As String, pTo As String, pSubject As String, pBody As String, Optional pPWD As String = "", Optional pAttach As String = "", Optional pHost As String = "localhost", Optional pPort As String = "587",
                             Optional pDoSSL As Boolean = False, Optional ByRef pOutReason As String = "") As Boolean

        ' see http://www.systemnetmail.com/faq/4.1.aspx

        If frmMain.cboSendType.Text = "" OrElse frmMain.cboSendType.Text.StartsWith("-") Then
            ' Reads the default (unnamed) value of the registry key that holds the default mail
            ' client.
            frmMain.cboSendType.Text = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Clients\Mail\", "", Nothing)

        End If
        If frmMain.cboSendType.Text = "" Then
            pOutReason = "No mail server "
            Return False
        End If
        Dim MM As New System.Net.Mail.SmtpClient()

        ' Upper-cased so that the prefix checks below ignore case.
        Dim providerName As String = frmMain.cboSendType.Text.ToUpper

        Dim Mailmsg As New System.Net.Mail.MailMessage()

        ' Port defaults apply only when the port is empty: 995 with SSL, otherwise 587.
        If pPort = "" Then
            If pDoSSL Then
                pPort = "995"
            Else
                pPort = "587"
            End If
        End If
        If providerName.StartsWith("OUTLOOK") Then
            If providerName.Contains(".COM") OrElse providerName.Contains("365") Then
            End If
        ElseIf providerName.StartsWith("GMAIL") Then
            If pHost = "" Then
                pHost = "smtp.gmail.com"
            End If
            'secure  STARTTLS    587      465      1,2
        End If

        Try
            ' The port string is converted to Integer implicitly, so a non-numeric port throws and
            ' is caught below.
            MM.Port = pPort
            MM.Host = pHost
            MM.EnableSsl = pDoSSL
            ' Credentials are set only when a password is given, with the sender address as the
            ' user name.
            If pPWD <> "" Then MM.Credentials = New System.Net.NetworkCredential(pFrom, pPWD)
            Mailmsg.From = New System.Net.Mail.MailAddress(pFrom)
            Mailmsg.To.Add(pTo)
            Mailmsg.Subject = pSubject
            Mailmsg.Body = pBody
            Mailmsg.IsBodyHtml = False
            If Not pAttach = "" Then
                Mailmsg.Attachments.Add(New System.Net.Mail.Attachment(pAttach))
            End If
            ''Send method throws an exception if the email is in any way invalid.
            MM.Send(Mailmsg)
            Return True
        Catch ex As Exception
            ' ex.ToString includes the stack trace. After the Catch, the function returns the
            ' default, False.
            pOutReason = "Send failure: " & ex.ToString()
            If ex.InnerException IsNot Nothing Then
                pOutReason = pOutReason & " " & ex.InnerException.Message
            End If
        Finally
            ' The Finally block runs on every path, including after Return True, so the message
            ' and client are always disposed.
            Mailmsg.Dispose()
            MM.Dispose()
        End Try

    End Function
End Module
