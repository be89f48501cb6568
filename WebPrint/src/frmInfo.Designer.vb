<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfo))
		Me.grpInfos = New System.Windows.Forms.GroupBox()
		Me.picIcon = New System.Windows.Forms.PictureBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lnkIcons = New System.Windows.Forms.LinkLabel()
		Me.lnkInternet = New System.Windows.Forms.LinkLabel()
		Me.lblCopyright = New System.Windows.Forms.Label()
		Me.lblAppVersion = New System.Windows.Forms.Label()
		Me.lblAppName = New System.Windows.Forms.Label()
		Me.btnOK = New ComponentFactory.Krypton.Toolkit.KryptonButton()
		Me.grpInfos.SuspendLayout()
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'grpInfos
		'
		Me.grpInfos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grpInfos.BackColor = System.Drawing.Color.White
		Me.grpInfos.Controls.Add(Me.picIcon)
		Me.grpInfos.Controls.Add(Me.Label1)
		Me.grpInfos.Controls.Add(Me.lnkIcons)
		Me.grpInfos.Controls.Add(Me.lnkInternet)
		Me.grpInfos.Controls.Add(Me.lblCopyright)
		Me.grpInfos.Controls.Add(Me.lblAppVersion)
		Me.grpInfos.Controls.Add(Me.lblAppName)
		Me.grpInfos.Location = New System.Drawing.Point(7, 0)
		Me.grpInfos.Name = "grpInfos"
		Me.grpInfos.Size = New System.Drawing.Size(287, 156)
		Me.grpInfos.TabIndex = 1
		Me.grpInfos.TabStop = False
		'
		'picIcon
		'
		Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
		Me.picIcon.Location = New System.Drawing.Point(28, 16)
		Me.picIcon.Name = "picIcon"
		Me.picIcon.Size = New System.Drawing.Size(48, 48)
		Me.picIcon.TabIndex = 2
		Me.picIcon.TabStop = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(3, 117)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(281, 18)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "Icons created by VisualPharm"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkIcons
		'
		Me.lnkIcons.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.lnkIcons.Location = New System.Drawing.Point(3, 135)
		Me.lnkIcons.Name = "lnkIcons"
		Me.lnkIcons.Size = New System.Drawing.Size(281, 18)
		Me.lnkIcons.TabIndex = 4
		Me.lnkIcons.TabStop = True
		Me.lnkIcons.Text = "LinkIcons"
		Me.lnkIcons.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkInternet
		'
		Me.lnkInternet.Dock = System.Windows.Forms.DockStyle.Top
		Me.lnkInternet.Location = New System.Drawing.Point(3, 87)
		Me.lnkInternet.Name = "lnkInternet"
		Me.lnkInternet.Size = New System.Drawing.Size(281, 18)
		Me.lnkInternet.TabIndex = 3
		Me.lnkInternet.TabStop = True
		Me.lnkInternet.Text = "LinkInternet"
		Me.lnkInternet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblCopyright
		'
		Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
		Me.lblCopyright.Dock = System.Windows.Forms.DockStyle.Top
		Me.lblCopyright.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCopyright.Location = New System.Drawing.Point(3, 69)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.Size = New System.Drawing.Size(281, 18)
		Me.lblCopyright.TabIndex = 2
		Me.lblCopyright.Text = "Copyright"
		Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblAppVersion
		'
		Me.lblAppVersion.BackColor = System.Drawing.Color.Transparent
		Me.lblAppVersion.Dock = System.Windows.Forms.DockStyle.Top
		Me.lblAppVersion.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAppVersion.Location = New System.Drawing.Point(3, 44)
		Me.lblAppVersion.Name = "lblAppVersion"
		Me.lblAppVersion.Size = New System.Drawing.Size(281, 25)
		Me.lblAppVersion.TabIndex = 1
		Me.lblAppVersion.Text = "AppVersion"
		Me.lblAppVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblAppName
		'
		Me.lblAppName.BackColor = System.Drawing.Color.Transparent
		Me.lblAppName.Dock = System.Windows.Forms.DockStyle.Top
		Me.lblAppName.Font = New System.Drawing.Font("Segoe UI Semibold", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAppName.Location = New System.Drawing.Point(3, 16)
		Me.lblAppName.Name = "lblAppName"
		Me.lblAppName.Size = New System.Drawing.Size(281, 28)
		Me.lblAppName.TabIndex = 0
		Me.lblAppName.Text = "AppName"
		Me.lblAppName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'btnOK
		'
		Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnOK.Location = New System.Drawing.Point(117, 162)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(66, 24)
		Me.btnOK.TabIndex = 2
		Me.btnOK.Values.Text = "OK"
		'
		'frmInfo
		'
		Me.AcceptButton = Me.btnOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.CancelButton = Me.btnOK
		Me.ClientSize = New System.Drawing.Size(301, 192)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.grpInfos)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmInfo"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "frmInfo"
		Me.grpInfos.ResumeLayout(False)
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents grpInfos As System.Windows.Forms.GroupBox
    Friend WithEvents lblAppVersion As System.Windows.Forms.Label
    Friend WithEvents lblAppName As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lnkInternet As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkIcons As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
	Friend WithEvents btnOK As ComponentFactory.Krypton.Toolkit.KryptonButton


End Class
