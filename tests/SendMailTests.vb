''' <summary>
''' Checks SendMail through the mail button and direct calls, finding each delivered message as a
''' new file in the Maildir new folder and matching its headers and attachment.
''' </summary>
Public Class SendMailTests
    Const Maildir = "/srv/lorvetor/Maildir/new"

    <Fact>
    Sub MailButtonSendsTheFileToSupport()
        Dim ffn = WriteFile("mail.log")
        Dim before = System.IO.Directory.GetFiles(Maildir)
        Dim f = ShownMain()
        f.txtFile.Text = ffn
        f.txtFrom.Text = "user@example.org"
        f.txtHost.Text = "localhost"
        f.txtPort.Text = "2525"
        f.cboSendType.Text = "Outlook.com"
        Using CloseBoxes()
            f.btnMail.PerformClick()
        End Using
        ' Except drops files present before the click, and Single fails unless exactly one message
        ' arrived.
        Dim mail = System.IO.File.ReadAllText(Assert.Single(System.IO.Directory.GetFiles(Maildir).Except(before)))
        Assert.Contains("From: user@example.org", mail)
        Assert.Contains("To: support@lorvetor.example", mail)
        Assert.Contains("Subject: TroubleShooting", mail)
        Assert.Contains(Convert.ToBase64String(System.IO.File.ReadAllBytes(ffn)), mail)
    End Sub
End Class

Public Class SendMailRuleTests
    Function Send(ByRef pReason As String, Optional pPort As String = "2525", Optional pPWD As String = "") As Boolean
        Return SendMail("user@example.org", "support@lorvetor.example", "Rule", "Body", pPWD, , "localhost", pPort, , pReason)
    End Function

    <Fact>
    Sub EmptySendTypeTakesTheDefaultMailClient()
        Dim f = TroubleShooting.My.MyProject.Forms.frmMain
        Dim reason = ""
        f.cboSendType.Text = ""
        ' With no send type and no default mail client in the registry, the call fails with this
        ' exact reason, trailing space included.
        Assert.False(Send(reason))
        Assert.Equal("No mail server ", reason)
        ' Registering a default mail client lets SendMail succeed and copy that name into
        ' cboSendType, and Finally removes it for later tests.
        Dim key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Clients\Mail")
        key.SetValue("", "Outlook 365")
        Try
            f.cboSendType.Text = ""
            Assert.True(Send(reason))
            Assert.Equal("Outlook 365", f.cboSendType.Text)
        Finally
            key.DeleteValue("")
        End Try
    End Sub

    <Fact>
    Sub PortSslFlagAndPasswordAreUsed()
        Dim reason = ""
        TroubleShooting.My.MyProject.Forms.frmMain.cboSendType.Text = "Gmail"
        Assert.True(Send(reason, "2526", "smtp-password"), reason)
        Assert.False(Send(reason, "x"))
        ' Port 2 fails at send time, and only this last reason is checked for the Send failure
        ' prefix.
        Assert.False(Send(reason, "2"))
        Assert.StartsWith("Send failure: ", reason)
    End Sub
End Class
