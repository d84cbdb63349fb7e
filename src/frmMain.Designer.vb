<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblSendType = New System.Windows.Forms.Label()
        Me.cboSendType = New System.Windows.Forms.ComboBox()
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
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(392, 50)
        Me.Controls.Add(Me.lblSendType)
        Me.Controls.Add(Me.cboSendType)
        Me.Text = "TroubleShooting"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblSendType As System.Windows.Forms.Label
    Friend WithEvents cboSendType As System.Windows.Forms.ComboBox
End Class
