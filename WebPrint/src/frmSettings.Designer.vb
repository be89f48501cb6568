<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSMTPServer = New System.Windows.Forms.Label()
        Me.txtSMTPServer = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblSenderAddress = New System.Windows.Forms.Label()
        Me.txtSenderAddress = New System.Windows.Forms.TextBox()
        Me.lblRecipientAddress = New System.Windows.Forms.Label()
        Me.txtRecipientAddress = New System.Windows.Forms.TextBox()
        Me.chkPDFCreator = New System.Windows.Forms.CheckBox()
        Me.btnOK = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.SuspendLayout()
        '
        'lblSMTPServer
        '
        Me.lblSMTPServer.Location = New System.Drawing.Point(8, 15)
        Me.lblSMTPServer.Name = "lblSMTPServer"
        Me.lblSMTPServer.Size = New System.Drawing.Size(150, 20)
        Me.lblSMTPServer.TabIndex = 0
        Me.lblSMTPServer.Text = "&SMTP-Server:"
        '
        'txtSMTPServer
        '
        Me.txtSMTPServer.Location = New System.Drawing.Point(160, 12)
        Me.txtSMTPServer.Name = "txtSMTPServer"
        Me.txtSMTPServer.Size = New System.Drawing.Size(180, 20)
        Me.txtSMTPServer.TabIndex = 1
        '
        'lblPort
        '
        Me.lblPort.Location = New System.Drawing.Point(8, 41)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(150, 20)
        Me.lblPort.TabIndex = 2
        Me.lblPort.Text = "&Port:"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(160, 38)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(180, 20)
        Me.txtPort.TabIndex = 3
        '
        'lblUsername
        '
        Me.lblUsername.Location = New System.Drawing.Point(8, 67)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(150, 20)
        Me.lblUsername.TabIndex = 4
        Me.lblUsername.Text = "&Benutzername:"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(160, 64)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(180, 20)
        Me.txtUsername.TabIndex = 5
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(8, 93)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(150, 20)
        Me.lblPassword.TabIndex = 6
        Me.lblPassword.Text = "&Kennwort:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(160, 90)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(180, 20)
        Me.txtPassword.TabIndex = 7
        '
        'lblSenderAddress
        '
        Me.lblSenderAddress.Location = New System.Drawing.Point(8, 119)
        Me.lblSenderAddress.Name = "lblSenderAddress"
        Me.lblSenderAddress.Size = New System.Drawing.Size(150, 20)
        Me.lblSenderAddress.TabIndex = 8
        Me.lblSenderAddress.Text = "&Absender (E-Mail-Adresse):"
        '
        'txtSenderAddress
        '
        Me.txtSenderAddress.Location = New System.Drawing.Point(160, 116)
        Me.txtSenderAddress.Name = "txtSenderAddress"
        Me.txtSenderAddress.Size = New System.Drawing.Size(180, 20)
        Me.txtSenderAddress.TabIndex = 9
        '
        'lblRecipientAddress
        '
        Me.lblRecipientAddress.Location = New System.Drawing.Point(8, 145)
        Me.lblRecipientAddress.Name = "lblRecipientAddress"
        Me.lblRecipientAddress.Size = New System.Drawing.Size(150, 20)
        Me.lblRecipientAddress.TabIndex = 10
        Me.lblRecipientAddress.Text = "Standard-&Empfänger:"
        '
        'txtRecipientAddress
        '
        Me.txtRecipientAddress.Location = New System.Drawing.Point(160, 142)
        Me.txtRecipientAddress.Name = "txtRecipientAddress"
        Me.txtRecipientAddress.Size = New System.Drawing.Size(180, 20)
        Me.txtRecipientAddress.TabIndex = 11
        '
        'chkPDFCreator
        '
        Me.chkPDFCreator.Location = New System.Drawing.Point(8, 168)
        Me.chkPDFCreator.Name = "chkPDFCreator"
        Me.chkPDFCreator.Size = New System.Drawing.Size(332, 20)
        Me.chkPDFCreator.TabIndex = 12
        Me.chkPDFCreator.Text = "Nach dem Speichern mit PDF&Creator senden"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(154, 198)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 29)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Values.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(250, 198)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 29)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Values.Text = "Abbrechen"
        '
        'frmSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(348, 235)
        Me.Controls.Add(Me.lblSMTPServer)
        Me.Controls.Add(Me.txtSMTPServer)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.lblUsername)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblSenderAddress)
        Me.Controls.Add(Me.txtSenderAddress)
        Me.Controls.Add(Me.lblRecipientAddress)
        Me.Controls.Add(Me.txtRecipientAddress)
        Me.Controls.Add(Me.chkPDFCreator)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmSettings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSMTPServer As System.Windows.Forms.Label
    Friend WithEvents txtSMTPServer As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblSenderAddress As System.Windows.Forms.Label
    Friend WithEvents txtSenderAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblRecipientAddress As System.Windows.Forms.Label
    Friend WithEvents txtRecipientAddress As System.Windows.Forms.TextBox
    Friend WithEvents chkPDFCreator As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btnCancel As ComponentFactory.Krypton.Toolkit.KryptonButton

End Class
