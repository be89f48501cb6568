<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.btnOK = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.btnDocument = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.cmbDocument = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.lblDocument = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.lnkInfo = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
        Me.lnkSettings = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
        Me.nicIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.KryptonManager = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me.components)
        Me.cmbRecipient = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.lblRecipient = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        CType(Me.cmbDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbRecipient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(233, 119)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 29)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Values.Text = "Abbrechen"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(137, 119)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 29)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Values.Text = "OK"
        '
        'btnDocument
        '
        Me.btnDocument.Location = New System.Drawing.Point(296, 24)
        Me.btnDocument.Name = "btnDocument"
        Me.btnDocument.Size = New System.Drawing.Size(27, 25)
        Me.btnDocument.TabIndex = 2
        Me.btnDocument.Values.Text = "..."
        '
        'cmbDocument
        '
        Me.cmbDocument.DropDownWidth = 292
        Me.cmbDocument.Location = New System.Drawing.Point(8, 24)
        Me.cmbDocument.Name = "cmbDocument"
        Me.cmbDocument.Size = New System.Drawing.Size(285, 25)
        Me.cmbDocument.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.cmbDocument.StateCommon.ComboBox.Border.Rounding = 2
        Me.cmbDocument.StateCommon.ComboBox.Border.Width = 2
        Me.cmbDocument.TabIndex = 1
        '
        'lblDocument
        '
        Me.lblDocument.Location = New System.Drawing.Point(4, 3)
        Me.lblDocument.Name = "lblDocument"
        Me.lblDocument.Size = New System.Drawing.Size(71, 20)
        Me.lblDocument.TabIndex = 0
        Me.lblDocument.Target = Me.cmbDocument
        Me.lblDocument.Values.Text = "D&okument:"
        '
        'lnkInfo
        '
        Me.lnkInfo.Location = New System.Drawing.Point(5, 131)
        Me.lnkInfo.Name = "lnkInfo"
        Me.lnkInfo.Size = New System.Drawing.Size(105, 14)
        Me.lnkInfo.StateCommon.ShortText.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkInfo.TabIndex = 6
        Me.lnkInfo.Values.Text = "Über dieses Programm"
        '
        'lnkSettings
        '
        Me.lnkSettings.Location = New System.Drawing.Point(5, 116)
        Me.lnkSettings.Name = "lnkSettings"
        Me.lnkSettings.Size = New System.Drawing.Size(65, 14)
        Me.lnkSettings.StateCommon.ShortText.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSettings.TabIndex = 5
        Me.lnkSettings.Values.Text = "Einstellungen"
        '
        'nicIcon
        '
        Me.nicIcon.Icon = CType(resources.GetObject("nicIcon.Icon"), System.Drawing.Icon)
        Me.nicIcon.Text = "NotifyIcon1"
        Me.nicIcon.Visible = True
        '
        'cmbRecipient
        '
        Me.cmbRecipient.DropDownWidth = 292
        Me.cmbRecipient.Location = New System.Drawing.Point(8, 72)
        Me.cmbRecipient.Name = "cmbRecipient"
        Me.cmbRecipient.Size = New System.Drawing.Size(315, 25)
        Me.cmbRecipient.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.cmbRecipient.StateCommon.ComboBox.Border.Rounding = 2
        Me.cmbRecipient.StateCommon.ComboBox.Border.Width = 2
        Me.cmbRecipient.TabIndex = 4
        '
        'lblRecipient
        '
        Me.lblRecipient.Location = New System.Drawing.Point(4, 51)
        Me.lblRecipient.Name = "lblRecipient"
        Me.lblRecipient.Size = New System.Drawing.Size(166, 20)
        Me.lblRecipient.TabIndex = 3
        Me.lblRecipient.Target = Me.cmbRecipient
        Me.lblRecipient.Values.Text = "&Empfänger (E-Mail-Adresse):"
        '
        'frmMain
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(332, 156)
        Me.Controls.Add(Me.cmbRecipient)
        Me.Controls.Add(Me.lblRecipient)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnDocument)
        Me.Controls.Add(Me.cmbDocument)
        Me.Controls.Add(Me.lblDocument)
        Me.Controls.Add(Me.lnkInfo)
        Me.Controls.Add(Me.lnkSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMain"
        CType(Me.cmbDocument, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbRecipient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btnOK As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btnDocument As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbDocument As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents lblDocument As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lnkInfo As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents lnkSettings As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents nicIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents KryptonManager As ComponentFactory.Krypton.Toolkit.KryptonManager
    Friend WithEvents cmbRecipient As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents lblRecipient As ComponentFactory.Krypton.Toolkit.KryptonLabel

End Class
