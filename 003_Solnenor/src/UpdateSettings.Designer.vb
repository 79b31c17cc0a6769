<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateSettings
    Inherits WorkSpace

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpdateSettings))
        Me.phUpdateSettings = New Solnenor.pageHeader
        Me.btCheck = New System.Windows.Forms.Button
        Me.tcUpdateSettings = New System.Windows.Forms.TabControl
        Me.tpSettings = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbAppVersion = New System.Windows.Forms.Label
        Me.lbAppName = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.cbCheckOnstartup = New System.Windows.Forms.CheckBox
        Me.tpProxy = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.mtbPassword = New System.Windows.Forms.MaskedTextBox
        Me.tbDomain = New System.Windows.Forms.TextBox
        Me.tbUser = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbPort = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbAddress = New System.Windows.Forms.TextBox
        Me.rbUserSettings = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.rbDefaultProxy = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.phProxySettings = New Solnenor.pageHeader
        Me.tcUpdateSettings.SuspendLayout()
        Me.tpSettings.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpProxy.SuspendLayout()
        Me.SuspendLayout()
        '
        'phUpdateSettings
        '
        Me.phUpdateSettings.BackColor = System.Drawing.Color.Transparent
        Me.phUpdateSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.phUpdateSettings.image = Nothing
        Me.phUpdateSettings.Location = New System.Drawing.Point(3, 3)
        Me.phUpdateSettings.Margin = New System.Windows.Forms.Padding(0)
        Me.phUpdateSettings.Name = "phUpdateSettings"
        Me.phUpdateSettings.Padding = New System.Windows.Forms.Padding(2)
        Me.phUpdateSettings.Size = New System.Drawing.Size(434, 28)
        Me.phUpdateSettings.TabIndex = 0
        Me.phUpdateSettings.title = "Label"
        '
        'btCheck
        '
        Me.btCheck.Location = New System.Drawing.Point(68, 153)
        Me.btCheck.Name = "btCheck"
        Me.btCheck.Size = New System.Drawing.Size(127, 23)
        Me.btCheck.TabIndex = 1
        Me.btCheck.Text = "Check for update now"
        Me.btCheck.UseVisualStyleBackColor = True
        '
        'tcUpdateSettings
        '
        Me.tcUpdateSettings.Controls.Add(Me.tpSettings)
        Me.tcUpdateSettings.Controls.Add(Me.tpProxy)
        Me.tcUpdateSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcUpdateSettings.Location = New System.Drawing.Point(0, 0)
        Me.tcUpdateSettings.Name = "tcUpdateSettings"
        Me.tcUpdateSettings.SelectedIndex = 0
        Me.tcUpdateSettings.Size = New System.Drawing.Size(448, 286)
        Me.tcUpdateSettings.TabIndex = 2
        '
        'tpSettings
        '
        Me.tpSettings.Controls.Add(Me.Label2)
        Me.tpSettings.Controls.Add(Me.Label3)
        Me.tpSettings.Controls.Add(Me.LinkLabel2)
        Me.tpSettings.Controls.Add(Me.LinkLabel1)
        Me.tpSettings.Controls.Add(Me.Label1)
        Me.tpSettings.Controls.Add(Me.lbAppVersion)
        Me.tpSettings.Controls.Add(Me.lbAppName)
        Me.tpSettings.Controls.Add(Me.PictureBox5)
        Me.tpSettings.Controls.Add(Me.cbCheckOnstartup)
        Me.tpSettings.Controls.Add(Me.btCheck)
        Me.tpSettings.Controls.Add(Me.phUpdateSettings)
        Me.tpSettings.Location = New System.Drawing.Point(4, 22)
        Me.tpSettings.Name = "tpSettings"
        Me.tpSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSettings.Size = New System.Drawing.Size(440, 260)
        Me.tpSettings.TabIndex = 0
        Me.tpSettings.Text = "Update Settings"
        Me.tpSettings.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(229, 207)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = ". It does not cost you anything!"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(67, 207)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Keep Solnenor! free by"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(163, 207)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(70, 13)
        Me.LinkLabel2.TabIndex = 20
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "supporting us"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(251, 158)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(102, 13)
        Me.LinkLabel1.TabIndex = 19
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Solnenor! product page"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(199, 158)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "or visit the"
        '
        'lbAppVersion
        '
        Me.lbAppVersion.AutoSize = True
        Me.lbAppVersion.Location = New System.Drawing.Point(127, 74)
        Me.lbAppVersion.Name = "lbAppVersion"
        Me.lbAppVersion.Size = New System.Drawing.Size(39, 13)
        Me.lbAppVersion.TabIndex = 17
        Me.lbAppVersion.Text = "Label1"
        '
        'lbAppName
        '
        Me.lbAppName.AutoSize = True
        Me.lbAppName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAppName.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lbAppName.Location = New System.Drawing.Point(110, 42)
        Me.lbAppName.Name = "lbAppName"
        Me.lbAppName.Size = New System.Drawing.Size(72, 24)
        Me.lbAppName.TabIndex = 16
        Me.lbAppName.Text = "Label1"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(26, 42)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(69, 45)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 15
        Me.PictureBox5.TabStop = False
        '
        'cbCheckOnstartup
        '
        Me.cbCheckOnstartup.AutoSize = True
        Me.cbCheckOnstartup.Location = New System.Drawing.Point(68, 115)
        Me.cbCheckOnstartup.Name = "cbCheckOnstartup"
        Me.cbCheckOnstartup.Size = New System.Drawing.Size(155, 17)
        Me.cbCheckOnstartup.TabIndex = 2
        Me.cbCheckOnstartup.Text = "Check for update at startup"
        Me.cbCheckOnstartup.UseVisualStyleBackColor = True
        '
        'tpProxy
        '
        Me.tpProxy.Controls.Add(Me.Button1)
        Me.tpProxy.Controls.Add(Me.mtbPassword)
        Me.tpProxy.Controls.Add(Me.tbDomain)
        Me.tpProxy.Controls.Add(Me.tbUser)
        Me.tpProxy.Controls.Add(Me.Label8)
        Me.tpProxy.Controls.Add(Me.Label9)
        Me.tpProxy.Controls.Add(Me.Label7)
        Me.tpProxy.Controls.Add(Me.tbPort)
        Me.tpProxy.Controls.Add(Me.Label6)
        Me.tpProxy.Controls.Add(Me.Label5)
        Me.tpProxy.Controls.Add(Me.tbAddress)
        Me.tpProxy.Controls.Add(Me.rbUserSettings)
        Me.tpProxy.Controls.Add(Me.RadioButton3)
        Me.tpProxy.Controls.Add(Me.rbDefaultProxy)
        Me.tpProxy.Controls.Add(Me.Label4)
        Me.tpProxy.Controls.Add(Me.phProxySettings)
        Me.tpProxy.Location = New System.Drawing.Point(4, 22)
        Me.tpProxy.Name = "tpProxy"
        Me.tpProxy.Size = New System.Drawing.Size(440, 260)
        Me.tpProxy.TabIndex = 1
        Me.tpProxy.Text = "Proxy Server"
        Me.tpProxy.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(292, 200)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 22)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Test connection"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'mtbPassword
        '
        Me.mtbPassword.Location = New System.Drawing.Point(292, 168)
        Me.mtbPassword.Name = "mtbPassword"
        Me.mtbPassword.Size = New System.Drawing.Size(100, 20)
        Me.mtbPassword.TabIndex = 12
        '
        'tbDomain
        '
        Me.tbDomain.Location = New System.Drawing.Point(104, 193)
        Me.tbDomain.Name = "tbDomain"
        Me.tbDomain.Size = New System.Drawing.Size(100, 20)
        Me.tbDomain.TabIndex = 11
        '
        'tbUser
        '
        Me.tbUser.Location = New System.Drawing.Point(104, 167)
        Me.tbUser.Name = "tbUser"
        Me.tbUser.Size = New System.Drawing.Size(100, 20)
        Me.tbUser.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(233, 171)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Password"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(59, 196)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Domain"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(59, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "User"
        '
        'tbPort
        '
        Me.tbPort.Location = New System.Drawing.Point(292, 141)
        Me.tbPort.Name = "tbPort"
        Me.tbPort.Size = New System.Drawing.Size(56, 20)
        Me.tbPort.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(233, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Port"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(59, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Address"
        '
        'tbAddress
        '
        Me.tbAddress.Location = New System.Drawing.Point(104, 141)
        Me.tbAddress.Name = "tbAddress"
        Me.tbAddress.Size = New System.Drawing.Size(100, 20)
        Me.tbAddress.TabIndex = 6
        '
        'rbUserSettings
        '
        Me.rbUserSettings.AutoSize = True
        Me.rbUserSettings.Location = New System.Drawing.Point(36, 118)
        Me.rbUserSettings.Name = "rbUserSettings"
        Me.rbUserSettings.Size = New System.Drawing.Size(115, 17)
        Me.rbUserSettings.TabIndex = 5
        Me.rbUserSettings.TabStop = True
        Me.rbUserSettings.Text = "Use these settings:"
        Me.rbUserSettings.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(36, 95)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(215, 17)
        Me.RadioButton3.TabIndex = 4
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Use the settings from my default browser"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'rbDefaultProxy
        '
        Me.rbDefaultProxy.AutoSize = True
        Me.rbDefaultProxy.Location = New System.Drawing.Point(36, 72)
        Me.rbDefaultProxy.Name = "rbDefaultProxy"
        Me.rbDefaultProxy.Size = New System.Drawing.Size(122, 17)
        Me.rbDefaultProxy.TabIndex = 2
        Me.rbDefaultProxy.TabStop = True
        Me.rbDefaultProxy.Text = "Use no Proxy Server"
        Me.rbDefaultProxy.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(33, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(315, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Specify the Proxy Server settings for the AutoUpdater:"
        '
        'phProxySettings
        '
        Me.phProxySettings.BackColor = System.Drawing.Color.Transparent
        Me.phProxySettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.phProxySettings.image = Nothing
        Me.phProxySettings.Location = New System.Drawing.Point(0, 0)
        Me.phProxySettings.Margin = New System.Windows.Forms.Padding(0)
        Me.phProxySettings.Name = "phProxySettings"
        Me.phProxySettings.Padding = New System.Windows.Forms.Padding(2)
        Me.phProxySettings.Size = New System.Drawing.Size(440, 28)
        Me.phProxySettings.TabIndex = 0
        Me.phProxySettings.title = "Label"
        '
        'UpdateSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tcUpdateSettings)
        Me.Name = "UpdateSettings"
        Me.Size = New System.Drawing.Size(448, 286)
        Me.Tag = "Update settings"
        Me.tcUpdateSettings.ResumeLayout(False)
        Me.tpSettings.ResumeLayout(False)
        Me.tpSettings.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpProxy.ResumeLayout(False)
        Me.tpProxy.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents phUpdateSettings As Solnenor.pageHeader
    Friend WithEvents btCheck As System.Windows.Forms.Button
    Friend WithEvents tcUpdateSettings As System.Windows.Forms.TabControl
    Friend WithEvents tpSettings As System.Windows.Forms.TabPage
    Friend WithEvents cbCheckOnstartup As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents lbAppVersion As System.Windows.Forms.Label
    Friend WithEvents lbAppName As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents tpProxy As System.Windows.Forms.TabPage
    Friend WithEvents phProxySettings As Solnenor.pageHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDefaultProxy As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents mtbPassword As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbUser As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbPort As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbAddress As System.Windows.Forms.TextBox
    Friend WithEvents rbUserSettings As System.Windows.Forms.RadioButton
    Friend WithEvents tbDomain As System.Windows.Forms.TextBox
End Class
