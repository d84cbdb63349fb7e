<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblSendType = New System.Windows.Forms.Label()
        Me.cboSendType = New System.Windows.Forms.ComboBox()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.btnFTP = New System.Windows.Forms.Button()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.lblHost = New System.Windows.Forms.Label()
        Me.txtHost = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.btnMail = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSendType
        '
        Me.lblSendType.Location = New System.Drawing.Point(12, 15)
        Me.lblSendType.Text = "Send type"
        '
        'cboSendType
        '
        Me.cboSendType.Items.AddRange(New Object() {"- Default mail client -", "Outlook.com", "Outlook 365", "Gmail"})
        Me.cboSendType.Location = New System.Drawing.Point(112, 12)
        Me.cboSendType.Size = New System.Drawing.Size(260, 21)
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(12, 43)
        Me.lblFile.Text = "File to send"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(112, 40)
        Me.txtFile.Size = New System.Drawing.Size(260, 20)
        '
        'btnFTP
        '
        Me.btnFTP.Location = New System.Drawing.Point(112, 150)
        Me.btnFTP.Size = New System.Drawing.Size(120, 25)
        Me.btnFTP.Text = "FTP Upload"
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(12, 71)
        Me.lblFrom.Text = "Your address"
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(112, 68)
        Me.txtFrom.Size = New System.Drawing.Size(260, 20)
        '
        'lblHost
        '
        Me.lblHost.Location = New System.Drawing.Point(12, 99)
        Me.lblHost.Text = "SMTP host"
        '
        'txtHost
        '
        Me.txtHost.Location = New System.Drawing.Point(112, 96)
        Me.txtHost.Size = New System.Drawing.Size(260, 20)
        '
        'lblPort
        '
        Me.lblPort.Location = New System.Drawing.Point(12, 127)
        Me.lblPort.Text = "Port"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(112, 124)
        Me.txtPort.Size = New System.Drawing.Size(60, 20)
        Me.txtPort.Text = "587"
        '
        'btnMail
        '
        Me.btnMail.Location = New System.Drawing.Point(252, 150)
        Me.btnMail.Size = New System.Drawing.Size(120, 25)
        Me.btnMail.Text = "Send Mail"
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(392, 190)
        Me.Controls.Add(Me.lblSendType)
        Me.Controls.Add(Me.cboSendType)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.btnFTP)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.lblHost)
        Me.Controls.Add(Me.txtHost)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.btnMail)
        Me.Text = "TroubleShooting"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblSendType As System.Windows.Forms.Label
    Friend WithEvents cboSendType As System.Windows.Forms.ComboBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btnFTP As System.Windows.Forms.Button
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents btnMail As System.Windows.Forms.Button
End Class
