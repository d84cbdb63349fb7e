<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblSendType = New System.Windows.Forms.Label()
        Me.cboSendType = New System.Windows.Forms.ComboBox()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.btnFTP = New System.Windows.Forms.Button()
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
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(392, 190)
        Me.Controls.Add(Me.lblSendType)
        Me.Controls.Add(Me.cboSendType)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.btnFTP)
        Me.Text = "TroubleShooting"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblSendType As System.Windows.Forms.Label
    Friend WithEvents cboSendType As System.Windows.Forms.ComboBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btnFTP As System.Windows.Forms.Button
End Class
