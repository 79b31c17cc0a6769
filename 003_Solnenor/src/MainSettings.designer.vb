<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainSettings
    Inherits WorkSpace

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents cbRunAtStartup As System.Windows.Forms.CheckBox
    Friend WithEvents spnBasic As System.Windows.Forms.Panel
    Friend WithEvents btViewLog As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbLogFile As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents spnAdvanced As System.Windows.Forms.Panel
    Friend WithEvents lbNotifications As System.Windows.Forms.Label
    Friend WithEvents cbOnError As System.Windows.Forms.CheckBox
    Friend WithEvents cbOnWarning As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbOnBackLogCompete As System.Windows.Forms.CheckBox
    Friend WithEvents cbOnShutdown As System.Windows.Forms.CheckBox
    Friend WithEvents cbOnInfo As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btUpload As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents flpSections As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tvSettings As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btSave As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents phSettingsSection As pageHeader
    Friend WithEvents ilSettingsSections As System.Windows.Forms.ImageList
    Friend WithEvents cbShowSplash As System.Windows.Forms.CheckBox
    Friend WithEvents rbBacklogToReg As System.Windows.Forms.RadioButton
    Friend WithEvents rbBacklogToDisk As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents spnUpdate As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbAppVersion As System.Windows.Forms.Label
    Friend WithEvents lbAppName As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents cbCheckOnstartup As System.Windows.Forms.CheckBox
    Friend WithEvents btCheck As System.Windows.Forms.Button
    Friend WithEvents spnUpdateSettings As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tbPassword As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbDomain As System.Windows.Forms.TextBox
    Friend WithEvents tbUser As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbPort As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbAddress As System.Windows.Forms.TextBox
    Friend WithEvents rbUserSettings As System.Windows.Forms.RadioButton
    Friend WithEvents rbBrowserProxySettings As System.Windows.Forms.RadioButton
    Friend WithEvents rbDefaultProxy As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents rbProxySwitcher As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbExpert As System.Windows.Forms.RadioButton
    Friend WithEvents rbNovice As System.Windows.Forms.RadioButton
    Friend WithEvents cbOnAbnormalTerm As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cbShowNews As System.Windows.Forms.CheckBox
    Friend WithEvents cbRunForAll As System.Windows.Forms.ComboBox
    Friend WithEvents pbShield As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lManager As System.Windows.Forms.Label
    Friend WithEvents cbCheckDriveHealth As System.Windows.Forms.CheckBox
    Friend WithEvents cbSendErrors As System.Windows.Forms.CheckBox
    Friend WithEvents spnSelfBackup As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents bSelfRestoreNow As System.Windows.Forms.Button
    Friend WithEvents bSelfBackupNow As System.Windows.Forms.Button
    Friend WithEvents btBrowseSelfBackupPath As System.Windows.Forms.Button
    Friend WithEvents tbSelfBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents cbAutoSelfBackup As System.Windows.Forms.CheckBox
    Friend WithEvents spnLogging As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainSettings))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Basic")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Advanced")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logging")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Settings", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Me.cbRunAtStartup = New System.Windows.Forms.CheckBox()
        Me.spnBasic = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbSendErrors = New System.Windows.Forms.CheckBox()
        Me.lManager = New System.Windows.Forms.Label()
        Me.pbShield = New System.Windows.Forms.PictureBox()
        Me.cbRunForAll = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbExpert = New System.Windows.Forms.RadioButton()
        Me.rbNovice = New System.Windows.Forms.RadioButton()
        Me.cbShowNews = New System.Windows.Forms.CheckBox()
        Me.cbShowSplash = New System.Windows.Forms.CheckBox()
        Me.spnAdvanced = New System.Windows.Forms.Panel()
        Me.cbCheckDriveHealth = New System.Windows.Forms.CheckBox()
        Me.cbOnAbnormalTerm = New System.Windows.Forms.CheckBox()
        Me.rbBacklogToReg = New System.Windows.Forms.RadioButton()
        Me.rbBacklogToDisk = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbOnError = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbNotifications = New System.Windows.Forms.Label()
        Me.cbOnInfo = New System.Windows.Forms.CheckBox()
        Me.cbOnWarning = New System.Windows.Forms.CheckBox()
        Me.cbOnBackLogCompete = New System.Windows.Forms.CheckBox()
        Me.cbOnShutdown = New System.Windows.Forms.CheckBox()
        Me.spnLogging = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btUpload = New System.Windows.Forms.Button()
        Me.btViewLog = New System.Windows.Forms.Button()
        Me.tbLogFile = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btSave = New System.Windows.Forms.Button()
        Me.flpSections = New System.Windows.Forms.FlowLayoutPanel()
        Me.spnUpdate = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbAppVersion = New System.Windows.Forms.Label()
        Me.lbAppName = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.cbCheckOnstartup = New System.Windows.Forms.CheckBox()
        Me.btCheck = New System.Windows.Forms.Button()
        Me.spnUpdateSettings = New System.Windows.Forms.Panel()
        Me.rbProxySwitcher = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tbPassword = New System.Windows.Forms.MaskedTextBox()
        Me.tbDomain = New System.Windows.Forms.TextBox()
        Me.tbUser = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbPort = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbAddress = New System.Windows.Forms.TextBox()
        Me.rbUserSettings = New System.Windows.Forms.RadioButton()
        Me.rbBrowserProxySettings = New System.Windows.Forms.RadioButton()
        Me.rbDefaultProxy = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.spnSelfBackup = New System.Windows.Forms.Panel()
        Me.bSelfRestoreNow = New System.Windows.Forms.Button()
        Me.bSelfBackupNow = New System.Windows.Forms.Button()
        Me.btBrowseSelfBackupPath = New System.Windows.Forms.Button()
        Me.tbSelfBackupPath = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.phSettingsSection = New pageHeader()
        Me.tvSettings = New System.Windows.Forms.TreeView()
        Me.ilSettingsSections = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cbAutoSelfBackup = New System.Windows.Forms.CheckBox()
        Me.spnBasic.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pbShield, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.spnAdvanced.SuspendLayout()
        Me.spnLogging.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.flpSections.SuspendLayout()
        Me.spnUpdate.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnUpdateSettings.SuspendLayout()
        Me.spnSelfBackup.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbRunAtStartup
        '
        Me.cbRunAtStartup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbRunAtStartup.Location = New System.Drawing.Point(56, 139)
        Me.cbRunAtStartup.Name = "cbRunAtStartup"
        Me.cbRunAtStartup.Size = New System.Drawing.Size(184, 24)
        Me.cbRunAtStartup.TabIndex = 0
        Me.cbRunAtStartup.Text = "Run at startup"
        '
        'spnBasic
        '
        Me.spnBasic.BackColor = System.Drawing.Color.White
        Me.spnBasic.Controls.Add(Me.Panel2)
        Me.spnBasic.Location = New System.Drawing.Point(3, 255)
        Me.spnBasic.Name = "spnBasic"
        Me.spnBasic.Size = New System.Drawing.Size(416, 246)
        Me.spnBasic.TabIndex = 0
        Me.spnBasic.Tag = "Basic settings"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.cbSendErrors)
        Me.Panel2.Controls.Add(Me.lManager)
        Me.Panel2.Controls.Add(Me.pbShield)
        Me.Panel2.Controls.Add(Me.cbRunForAll)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.cbShowNews)
        Me.Panel2.Controls.Add(Me.cbShowSplash)
        Me.Panel2.Controls.Add(Me.cbRunAtStartup)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(416, 246)
        Me.Panel2.TabIndex = 1
        Me.Panel2.Tag = "General settings"
        '
        'cbSendErrors
        '
        Me.cbSendErrors.AutoSize = True
        Me.cbSendErrors.Location = New System.Drawing.Point(56, 215)
        Me.cbSendErrors.Name = "cbSendErrors"
        Me.cbSendErrors.Size = New System.Drawing.Size(160, 17)
        Me.cbSendErrors.TabIndex = 17
        Me.cbSendErrors.Text = "Send errors to Quaritec"
        Me.ToolTip1.SetToolTip(Me.cbSendErrors, "Send data about errors anonymously to Quaritec. " & vbCrLf & "No personal data is sent.")
        Me.cbSendErrors.UseVisualStyleBackColor = True
        '
        'lManager
        '
        Me.lManager.AutoSize = True
        Me.lManager.Location = New System.Drawing.Point(153, 144)
        Me.lManager.Name = "lManager"
        Me.lManager.Size = New System.Drawing.Size(87, 13)
        Me.lManager.TabIndex = 16
        Me.lManager.Text = "Managed by ???"
        '
        'pbShield
        '
        Me.pbShield.Image = My.Resources.uacshield
        Me.pbShield.Location = New System.Drawing.Point(278, 139)
        Me.pbShield.Name = "pbShield"
        Me.pbShield.Size = New System.Drawing.Size(22, 27)
        Me.pbShield.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbShield.TabIndex = 15
        Me.pbShield.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbShield, "Windows will ask your permission." & vbCrLf & "You need to allow this action if you want to save this setting.")
        '
        'cbRunForAll
        '
        Me.cbRunForAll.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRunForAll.FormattingEnabled = True
        Me.cbRunForAll.Items.AddRange(New Object() {"only for me", "for all users"})
        Me.cbRunForAll.Location = New System.Drawing.Point(151, 141)
        Me.cbRunForAll.Name = "cbRunForAll"
        Me.cbRunForAll.Size = New System.Drawing.Size(121, 21)
        Me.cbRunForAll.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbExpert)
        Me.GroupBox1.Controls.Add(Me.rbNovice)
        Me.GroupBox1.Location = New System.Drawing.Point(36, 33)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(315, 84)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Skill level"
        '
        'rbExpert
        '
        Me.rbExpert.AutoSize = True
        Me.rbExpert.Location = New System.Drawing.Point(21, 50)
        Me.rbExpert.Name = "rbExpert"
        Me.rbExpert.Size = New System.Drawing.Size(92, 17)
        Me.rbExpert.TabIndex = 1
        Me.rbExpert.TabStop = True
        Me.rbExpert.Text = "I am an expert"
        Me.rbExpert.UseVisualStyleBackColor = True
        '
        'rbNovice
        '
        Me.rbNovice.AutoSize = True
        Me.rbNovice.Location = New System.Drawing.Point(21, 27)
        Me.rbNovice.Name = "rbNovice"
        Me.rbNovice.Size = New System.Drawing.Size(121, 17)
        Me.rbNovice.TabIndex = 0
        Me.rbNovice.TabStop = True
        Me.rbNovice.Text = "I think I am a novice"
        Me.rbNovice.UseVisualStyleBackColor = True
        '
        'cbShowNews
        '
        Me.cbShowNews.AutoSize = True
        Me.cbShowNews.Location = New System.Drawing.Point(56, 192)
        Me.cbShowNews.Name = "cbShowNews"
        Me.cbShowNews.Size = New System.Drawing.Size(99, 17)
        Me.cbShowNews.TabIndex = 1
        Me.cbShowNews.Text = "Show news tab"
        Me.cbShowNews.UseVisualStyleBackColor = True
        '
        'cbShowSplash
        '
        Me.cbShowSplash.AutoSize = True
        Me.cbShowSplash.Location = New System.Drawing.Point(56, 169)
        Me.cbShowSplash.Name = "cbShowSplash"
        Me.cbShowSplash.Size = New System.Drawing.Size(121, 17)
        Me.cbShowSplash.TabIndex = 1
        Me.cbShowSplash.Text = "Show splash screen"
        Me.cbShowSplash.UseVisualStyleBackColor = True
        '
        'spnAdvanced
        '
        Me.spnAdvanced.BackColor = System.Drawing.Color.White
        Me.spnAdvanced.Controls.Add(Me.cbCheckDriveHealth)
        Me.spnAdvanced.Controls.Add(Me.cbOnAbnormalTerm)
        Me.spnAdvanced.Controls.Add(Me.rbBacklogToReg)
        Me.spnAdvanced.Controls.Add(Me.rbBacklogToDisk)
        Me.spnAdvanced.Controls.Add(Me.Label2)
        Me.spnAdvanced.Controls.Add(Me.cbOnError)
        Me.spnAdvanced.Controls.Add(Me.Label4)
        Me.spnAdvanced.Controls.Add(Me.lbNotifications)
        Me.spnAdvanced.Controls.Add(Me.cbOnInfo)
        Me.spnAdvanced.Controls.Add(Me.cbOnWarning)
        Me.spnAdvanced.Controls.Add(Me.cbOnBackLogCompete)
        Me.spnAdvanced.Controls.Add(Me.cbOnShutdown)
        Me.spnAdvanced.Location = New System.Drawing.Point(3, 507)
        Me.spnAdvanced.Name = "spnAdvanced"
        Me.spnAdvanced.Size = New System.Drawing.Size(416, 293)
        Me.spnAdvanced.TabIndex = 0
        Me.spnAdvanced.Tag = "Advanced settings"
        '
        'cbCheckDriveHealth
        '
        Me.cbCheckDriveHealth.AutoSize = True
        Me.cbCheckDriveHealth.Checked = True
        Me.cbCheckDriveHealth.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCheckDriveHealth.Location = New System.Drawing.Point(40, 191)
        Me.cbCheckDriveHealth.Name = "cbCheckDriveHealth"
        Me.cbCheckDriveHealth.Size = New System.Drawing.Size(224, 17)
        Me.cbCheckDriveHealth.TabIndex = 6
        Me.cbCheckDriveHealth.Text = "time to check drive health (recommended)"
        Me.cbCheckDriveHealth.UseVisualStyleBackColor = True
        '
        'cbOnAbnormalTerm
        '
        Me.cbOnAbnormalTerm.Checked = True
        Me.cbOnAbnormalTerm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbOnAbnormalTerm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbOnAbnormalTerm.Location = New System.Drawing.Point(40, 63)
        Me.cbOnAbnormalTerm.Name = "cbOnAbnormalTerm"
        Me.cbOnAbnormalTerm.Size = New System.Drawing.Size(296, 24)
        Me.cbOnAbnormalTerm.TabIndex = 5
        Me.cbOnAbnormalTerm.Text = "on abnormal termination (recommended)"
        Me.cbOnAbnormalTerm.UseVisualStyleBackColor = True
        '
        'rbBacklogToReg
        '
        Me.rbBacklogToReg.AutoSize = True
        Me.rbBacklogToReg.BackColor = System.Drawing.Color.White
        Me.rbBacklogToReg.Location = New System.Drawing.Point(40, 262)
        Me.rbBacklogToReg.Name = "rbBacklogToReg"
        Me.rbBacklogToReg.Size = New System.Drawing.Size(117, 17)
        Me.rbBacklogToReg.TabIndex = 4
        Me.rbBacklogToReg.Text = "Backlog to Registry"
        Me.rbBacklogToReg.UseVisualStyleBackColor = False
        Me.rbBacklogToReg.Visible = False
        '
        'rbBacklogToDisk
        '
        Me.rbBacklogToDisk.AutoSize = True
        Me.rbBacklogToDisk.BackColor = System.Drawing.Color.White
        Me.rbBacklogToDisk.Checked = True
        Me.rbBacklogToDisk.Location = New System.Drawing.Point(40, 239)
        Me.rbBacklogToDisk.Name = "rbBacklogToDisk"
        Me.rbBacklogToDisk.Size = New System.Drawing.Size(182, 17)
        Me.rbBacklogToDisk.TabIndex = 3
        Me.rbBacklogToDisk.TabStop = True
        Me.rbBacklogToDisk.Text = "Backlog to Disk   (recommended)"
        Me.rbBacklogToDisk.UseVisualStyleBackColor = False
        Me.rbBacklogToDisk.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(40, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(296, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Show a notification message on the following events"
        '
        'cbOnError
        '
        Me.cbOnError.Checked = True
        Me.cbOnError.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbOnError.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbOnError.Location = New System.Drawing.Point(40, 84)
        Me.cbOnError.Name = "cbOnError"
        Me.cbOnError.Size = New System.Drawing.Size(208, 24)
        Me.cbOnError.TabIndex = 1
        Me.cbOnError.Text = "on error (recommended)"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 219)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "backlogging:"
        Me.Label4.Visible = False
        '
        'lbNotifications
        '
        Me.lbNotifications.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNotifications.Location = New System.Drawing.Point(24, 23)
        Me.lbNotifications.Name = "lbNotifications"
        Me.lbNotifications.Size = New System.Drawing.Size(100, 16)
        Me.lbNotifications.TabIndex = 0
        Me.lbNotifications.Text = "notifications:"
        '
        'cbOnInfo
        '
        Me.cbOnInfo.Checked = True
        Me.cbOnInfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbOnInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbOnInfo.Location = New System.Drawing.Point(40, 126)
        Me.cbOnInfo.Name = "cbOnInfo"
        Me.cbOnInfo.Size = New System.Drawing.Size(208, 24)
        Me.cbOnInfo.TabIndex = 1
        Me.cbOnInfo.Text = "on info"
        '
        'cbOnWarning
        '
        Me.cbOnWarning.Checked = True
        Me.cbOnWarning.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbOnWarning.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbOnWarning.Location = New System.Drawing.Point(40, 105)
        Me.cbOnWarning.Name = "cbOnWarning"
        Me.cbOnWarning.Size = New System.Drawing.Size(208, 24)
        Me.cbOnWarning.TabIndex = 1
        Me.cbOnWarning.Text = "on warning (recommended)"
        '
        'cbOnBackLogCompete
        '
        Me.cbOnBackLogCompete.Checked = True
        Me.cbOnBackLogCompete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbOnBackLogCompete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbOnBackLogCompete.Location = New System.Drawing.Point(64, 146)
        Me.cbOnBackLogCompete.Name = "cbOnBackLogCompete"
        Me.cbOnBackLogCompete.Size = New System.Drawing.Size(208, 24)
        Me.cbOnBackLogCompete.TabIndex = 1
        Me.cbOnBackLogCompete.Text = "on backlog complete"
        '
        'cbOnShutdown
        '
        Me.cbOnShutdown.Checked = True
        Me.cbOnShutdown.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbOnShutdown.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbOnShutdown.Location = New System.Drawing.Point(64, 166)
        Me.cbOnShutdown.Name = "cbOnShutdown"
        Me.cbOnShutdown.Size = New System.Drawing.Size(208, 24)
        Me.cbOnShutdown.TabIndex = 1
        Me.cbOnShutdown.Text = "on shutdown"
        '
        'spnLogging
        '
        Me.spnLogging.BackColor = System.Drawing.Color.White
        Me.spnLogging.Controls.Add(Me.Label3)
        Me.spnLogging.Controls.Add(Me.btUpload)
        Me.spnLogging.Controls.Add(Me.btViewLog)
        Me.spnLogging.Controls.Add(Me.tbLogFile)
        Me.spnLogging.Controls.Add(Me.Label1)
        Me.spnLogging.Location = New System.Drawing.Point(3, 3)
        Me.spnLogging.Name = "spnLogging"
        Me.spnLogging.Size = New System.Drawing.Size(416, 246)
        Me.spnLogging.TabIndex = 3
        Me.spnLogging.Tag = "Logging settings"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(77, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(275, 65)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'btUpload
        '
        Me.btUpload.Location = New System.Drawing.Point(140, 105)
        Me.btUpload.Name = "btUpload"
        Me.btUpload.Size = New System.Drawing.Size(126, 23)
        Me.btUpload.TabIndex = 4
        Me.btUpload.Text = "Send to Quaritec"
        Me.btUpload.UseVisualStyleBackColor = True
        '
        'btViewLog
        '
        Me.btViewLog.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btViewLog.Location = New System.Drawing.Point(40, 105)
        Me.btViewLog.Name = "btViewLog"
        Me.btViewLog.Size = New System.Drawing.Size(75, 23)
        Me.btViewLog.TabIndex = 1
        Me.btViewLog.Text = "View log"
        '
        'tbLogFile
        '
        Me.tbLogFile.Location = New System.Drawing.Point(40, 65)
        Me.tbLogFile.Name = "tbLogFile"
        Me.tbLogFile.ReadOnly = True
        Me.tbLogFile.Size = New System.Drawing.Size(312, 20)
        Me.tbLogFile.TabIndex = 0
        Me.tbLogFile.Text = "TextBox1"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "log file"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tvSettings, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(801, 460)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.flpSections, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.phSettingsSection, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(150, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(651, 460)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btCancel)
        Me.Panel1.Controls.Add(Me.btSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 425)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(651, 35)
        Me.Panel1.TabIndex = 2
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(220, 6)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 1
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(120, 6)
        Me.btSave.Margin = New System.Windows.Forms.Padding(0)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(75, 23)
        Me.btSave.TabIndex = 0
        Me.btSave.Text = "Save"
        Me.btSave.UseVisualStyleBackColor = True
        '
        'flpSections
        '
        Me.flpSections.AutoScroll = True
        Me.flpSections.BackColor = System.Drawing.Color.Maroon
        Me.flpSections.Controls.Add(Me.spnLogging)
        Me.flpSections.Controls.Add(Me.spnBasic)
        Me.flpSections.Controls.Add(Me.spnAdvanced)
        Me.flpSections.Controls.Add(Me.spnUpdate)
        Me.flpSections.Controls.Add(Me.spnUpdateSettings)
        Me.flpSections.Controls.Add(Me.spnSelfBackup)
        Me.flpSections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpSections.Location = New System.Drawing.Point(0, 28)
        Me.flpSections.Margin = New System.Windows.Forms.Padding(0)
        Me.flpSections.Name = "flpSections"
        Me.flpSections.Size = New System.Drawing.Size(651, 397)
        Me.flpSections.TabIndex = 0
        '
        'spnUpdate
        '
        Me.spnUpdate.BackColor = System.Drawing.Color.White
        Me.spnUpdate.Controls.Add(Me.Label5)
        Me.spnUpdate.Controls.Add(Me.Label6)
        Me.spnUpdate.Controls.Add(Me.LinkLabel2)
        Me.spnUpdate.Controls.Add(Me.LinkLabel1)
        Me.spnUpdate.Controls.Add(Me.Label7)
        Me.spnUpdate.Controls.Add(Me.lbAppVersion)
        Me.spnUpdate.Controls.Add(Me.lbAppName)
        Me.spnUpdate.Controls.Add(Me.PictureBox5)
        Me.spnUpdate.Controls.Add(Me.cbCheckOnstartup)
        Me.spnUpdate.Controls.Add(Me.btCheck)
        Me.spnUpdate.Location = New System.Drawing.Point(3, 806)
        Me.spnUpdate.Name = "spnUpdate"
        Me.spnUpdate.Size = New System.Drawing.Size(416, 246)
        Me.spnUpdate.TabIndex = 4
        Me.spnUpdate.Tag = "Update settings"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(234, 199)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = ". It does not cost you anything!"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(72, 199)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Keep Solnenor! free by"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(168, 199)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(70, 13)
        Me.LinkLabel2.TabIndex = 30
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "supporting us"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(256, 150)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(102, 13)
        Me.LinkLabel1.TabIndex = 29
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Solnenor! product page"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(204, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "or visit the"
        '
        'lbAppVersion
        '
        Me.lbAppVersion.AutoSize = True
        Me.lbAppVersion.Location = New System.Drawing.Point(132, 66)
        Me.lbAppVersion.Name = "lbAppVersion"
        Me.lbAppVersion.Size = New System.Drawing.Size(39, 13)
        Me.lbAppVersion.TabIndex = 27
        Me.lbAppVersion.Text = "Label1"
        '
        'lbAppName
        '
        Me.lbAppName.AutoSize = True
        Me.lbAppName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAppName.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lbAppName.Location = New System.Drawing.Point(115, 34)
        Me.lbAppName.Name = "lbAppName"
        Me.lbAppName.Size = New System.Drawing.Size(72, 24)
        Me.lbAppName.TabIndex = 26
        Me.lbAppName.Text = "Label1"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.SolnenorLogo
        Me.PictureBox5.Location = New System.Drawing.Point(56, 30)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 25
        Me.PictureBox5.TabStop = False
        '
        'cbCheckOnstartup
        '
        Me.cbCheckOnstartup.AutoSize = True
        Me.cbCheckOnstartup.Location = New System.Drawing.Point(73, 107)
        Me.cbCheckOnstartup.Name = "cbCheckOnstartup"
        Me.cbCheckOnstartup.Size = New System.Drawing.Size(155, 17)
        Me.cbCheckOnstartup.TabIndex = 24
        Me.cbCheckOnstartup.Text = "Check for update at startup"
        Me.cbCheckOnstartup.UseVisualStyleBackColor = True
        '
        'btCheck
        '
        Me.btCheck.Location = New System.Drawing.Point(73, 145)
        Me.btCheck.Name = "btCheck"
        Me.btCheck.Size = New System.Drawing.Size(127, 23)
        Me.btCheck.TabIndex = 23
        Me.btCheck.Text = "Check for update now"
        Me.btCheck.UseVisualStyleBackColor = True
        '
        'spnUpdateSettings
        '
        Me.spnUpdateSettings.BackColor = System.Drawing.Color.White
        Me.spnUpdateSettings.Controls.Add(Me.rbProxySwitcher)
        Me.spnUpdateSettings.Controls.Add(Me.Button1)
        Me.spnUpdateSettings.Controls.Add(Me.tbPassword)
        Me.spnUpdateSettings.Controls.Add(Me.tbDomain)
        Me.spnUpdateSettings.Controls.Add(Me.tbUser)
        Me.spnUpdateSettings.Controls.Add(Me.Label8)
        Me.spnUpdateSettings.Controls.Add(Me.Label9)
        Me.spnUpdateSettings.Controls.Add(Me.Label10)
        Me.spnUpdateSettings.Controls.Add(Me.tbPort)
        Me.spnUpdateSettings.Controls.Add(Me.Label11)
        Me.spnUpdateSettings.Controls.Add(Me.Label12)
        Me.spnUpdateSettings.Controls.Add(Me.tbAddress)
        Me.spnUpdateSettings.Controls.Add(Me.rbUserSettings)
        Me.spnUpdateSettings.Controls.Add(Me.rbBrowserProxySettings)
        Me.spnUpdateSettings.Controls.Add(Me.rbDefaultProxy)
        Me.spnUpdateSettings.Controls.Add(Me.Label13)
        Me.spnUpdateSettings.Location = New System.Drawing.Point(3, 1058)
        Me.spnUpdateSettings.Name = "spnUpdateSettings"
        Me.spnUpdateSettings.Size = New System.Drawing.Size(416, 267)
        Me.spnUpdateSettings.TabIndex = 5
        Me.spnUpdateSettings.Tag = "Proxy settings"
        '
        'rbProxySwitcher
        '
        Me.rbProxySwitcher.AutoSize = True
        Me.rbProxySwitcher.Enabled = False
        Me.rbProxySwitcher.Location = New System.Drawing.Point(32, 192)
        Me.rbProxySwitcher.Name = "rbProxySwitcher"
        Me.rbProxySwitcher.Size = New System.Drawing.Size(194, 17)
        Me.rbProxySwitcher.TabIndex = 29
        Me.rbProxySwitcher.TabStop = True
        Me.rbProxySwitcher.Text = "Use ProxySwitcher  (comming soon)"
        Me.rbProxySwitcher.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(32, 234)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 22)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "Test connection"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(288, 160)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Size = New System.Drawing.Size(100, 20)
        Me.tbPassword.TabIndex = 27
        '
        'tbDomain
        '
        Me.tbDomain.Location = New System.Drawing.Point(288, 191)
        Me.tbDomain.Name = "tbDomain"
        Me.tbDomain.Size = New System.Drawing.Size(100, 20)
        Me.tbDomain.TabIndex = 25
        Me.tbDomain.Visible = False
        '
        'tbUser
        '
        Me.tbUser.Location = New System.Drawing.Point(100, 159)
        Me.tbUser.Name = "tbUser"
        Me.tbUser.Size = New System.Drawing.Size(100, 20)
        Me.tbUser.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(229, 163)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Password"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(229, 194)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Domain"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(55, 162)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "User"
        '
        'tbPort
        '
        Me.tbPort.Location = New System.Drawing.Point(288, 133)
        Me.tbPort.Name = "tbPort"
        Me.tbPort.Size = New System.Drawing.Size(56, 20)
        Me.tbPort.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(229, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Port"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(55, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Address"
        '
        'tbAddress
        '
        Me.tbAddress.Location = New System.Drawing.Point(100, 133)
        Me.tbAddress.Name = "tbAddress"
        Me.tbAddress.Size = New System.Drawing.Size(100, 20)
        Me.tbAddress.TabIndex = 18
        '
        'rbUserSettings
        '
        Me.rbUserSettings.AutoSize = True
        Me.rbUserSettings.Location = New System.Drawing.Point(32, 110)
        Me.rbUserSettings.Name = "rbUserSettings"
        Me.rbUserSettings.Size = New System.Drawing.Size(115, 17)
        Me.rbUserSettings.TabIndex = 17
        Me.rbUserSettings.TabStop = True
        Me.rbUserSettings.Text = "Use these settings:"
        Me.rbUserSettings.UseVisualStyleBackColor = True
        '
        'rbBrowserProxySettings
        '
        Me.rbBrowserProxySettings.AutoSize = True
        Me.rbBrowserProxySettings.Location = New System.Drawing.Point(32, 87)
        Me.rbBrowserProxySettings.Name = "rbBrowserProxySettings"
        Me.rbBrowserProxySettings.Size = New System.Drawing.Size(215, 17)
        Me.rbBrowserProxySettings.TabIndex = 16
        Me.rbBrowserProxySettings.TabStop = True
        Me.rbBrowserProxySettings.Text = "Use the settings from my default browser"
        Me.rbBrowserProxySettings.UseVisualStyleBackColor = True
        '
        'rbDefaultProxy
        '
        Me.rbDefaultProxy.AutoSize = True
        Me.rbDefaultProxy.Location = New System.Drawing.Point(32, 64)
        Me.rbDefaultProxy.Name = "rbDefaultProxy"
        Me.rbDefaultProxy.Size = New System.Drawing.Size(122, 17)
        Me.rbDefaultProxy.TabIndex = 15
        Me.rbDefaultProxy.TabStop = True
        Me.rbDefaultProxy.Text = "Use no Proxy Server"
        Me.rbDefaultProxy.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(29, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(315, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Specify the Proxy Server settings for the AutoUpdater:"
        '
        'spnSelfBackup
        '
        Me.spnSelfBackup.BackColor = System.Drawing.Color.White
        Me.spnSelfBackup.Controls.Add(Me.cbAutoSelfBackup)
        Me.spnSelfBackup.Controls.Add(Me.bSelfRestoreNow)
        Me.spnSelfBackup.Controls.Add(Me.bSelfBackupNow)
        Me.spnSelfBackup.Controls.Add(Me.btBrowseSelfBackupPath)
        Me.spnSelfBackup.Controls.Add(Me.tbSelfBackupPath)
        Me.spnSelfBackup.Controls.Add(Me.Label19)
        Me.spnSelfBackup.Location = New System.Drawing.Point(3, 1331)
        Me.spnSelfBackup.Name = "spnSelfBackup"
        Me.spnSelfBackup.Size = New System.Drawing.Size(416, 267)
        Me.spnSelfBackup.TabIndex = 6
        Me.spnSelfBackup.Tag = "Self backup"
        '
        'bSelfRestoreNow
        '
        Me.bSelfRestoreNow.Location = New System.Drawing.Point(178, 168)
        Me.bSelfRestoreNow.Name = "bSelfRestoreNow"
        Me.bSelfRestoreNow.Size = New System.Drawing.Size(133, 23)
        Me.bSelfRestoreNow.TabIndex = 18
        Me.bSelfRestoreNow.Text = "Restore configuration"
        Me.bSelfRestoreNow.UseVisualStyleBackColor = True
        '
        'bSelfBackupNow
        '
        Me.bSelfBackupNow.Location = New System.Drawing.Point(49, 168)
        Me.bSelfBackupNow.Name = "bSelfBackupNow"
        Me.bSelfBackupNow.Size = New System.Drawing.Size(75, 23)
        Me.bSelfBackupNow.TabIndex = 17
        Me.bSelfBackupNow.Text = "Backup now"
        Me.bSelfBackupNow.UseVisualStyleBackColor = True
        '
        'btBrowseSelfBackupPath
        '
        Me.btBrowseSelfBackupPath.Location = New System.Drawing.Point(317, 103)
        Me.btBrowseSelfBackupPath.Name = "btBrowseSelfBackupPath"
        Me.btBrowseSelfBackupPath.Size = New System.Drawing.Size(75, 23)
        Me.btBrowseSelfBackupPath.TabIndex = 16
        Me.btBrowseSelfBackupPath.Text = "Browse"
        Me.btBrowseSelfBackupPath.UseVisualStyleBackColor = True
        '
        'tbSelfBackupPath
        '
        Me.tbSelfBackupPath.Location = New System.Drawing.Point(49, 105)
        Me.tbSelfBackupPath.Name = "tbSelfBackupPath"
        Me.tbSelfBackupPath.Size = New System.Drawing.Size(262, 20)
        Me.tbSelfBackupPath.TabIndex = 15
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(29, 33)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(315, 32)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Specify the location where you want to backup the Solnenor! Backup configuration:"
        '
        'phSettingsSection
        '
        Me.phSettingsSection.BackColor = System.Drawing.Color.Transparent
        Me.phSettingsSection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.phSettingsSection.image = Nothing
        Me.phSettingsSection.Location = New System.Drawing.Point(0, 0)
        Me.phSettingsSection.Margin = New System.Windows.Forms.Padding(0)
        Me.phSettingsSection.Name = "phSettingsSection"
        Me.phSettingsSection.Padding = New System.Windows.Forms.Padding(2, 0, 2, 1)
        Me.phSettingsSection.Size = New System.Drawing.Size(651, 28)
        Me.phSettingsSection.TabIndex = 3
        Me.phSettingsSection.title = "Label"
        '
        'tvSettings
        '
        Me.tvSettings.BackColor = System.Drawing.Color.White
        Me.tvSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvSettings.FullRowSelect = True
        Me.tvSettings.HideSelection = False
        Me.tvSettings.ImageIndex = 0
        Me.tvSettings.ImageList = Me.ilSettingsSections
        Me.tvSettings.ItemHeight = 18
        Me.tvSettings.Location = New System.Drawing.Point(3, 3)
        Me.tvSettings.Name = "tvSettings"
        TreeNode1.Name = "nBasic"
        TreeNode1.Text = "Basic"
        TreeNode2.Name = "nAdvanced"
        TreeNode2.Text = "Advanced"
        TreeNode3.Name = "nLogging"
        TreeNode3.Text = "Logging"
        TreeNode4.Name = "nSettings"
        TreeNode4.Text = "Settings"
        Me.tvSettings.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4})
        Me.tvSettings.SelectedImageIndex = 0
        Me.tvSettings.ShowLines = False
        Me.tvSettings.ShowPlusMinus = False
        Me.tvSettings.ShowRootLines = False
        Me.tvSettings.Size = New System.Drawing.Size(144, 454)
        Me.tvSettings.TabIndex = 1
        '
        'ilSettingsSections
        '
        Me.ilSettingsSections.ImageStream = CType(resources.GetObject("ilSettingsSections.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilSettingsSections.TransparentColor = System.Drawing.Color.Transparent
        Me.ilSettingsSections.Images.SetKeyName(0, "Category.png")
        Me.ilSettingsSections.Images.SetKeyName(1, "Tools.ico")
        Me.ilSettingsSections.Images.SetKeyName(2, "ToolsAdvanced.PNG")
        Me.ilSettingsSections.Images.SetKeyName(3, "File2.ico")
        Me.ilSettingsSections.Images.SetKeyName(4, "network.png")
        Me.ilSettingsSections.Images.SetKeyName(5, "connect.png")
        Me.ilSettingsSections.Images.SetKeyName(6, "SelfBackup.png")
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'cbAutoSelfBackup
        '
        Me.cbAutoSelfBackup.AutoSize = True
        Me.cbAutoSelfBackup.Location = New System.Drawing.Point(49, 131)
        Me.cbAutoSelfBackup.Name = "cbAutoSelfBackup"
        Me.cbAutoSelfBackup.Size = New System.Drawing.Size(240, 17)
        Me.cbAutoSelfBackup.TabIndex = 19
        Me.cbAutoSelfBackup.Text = "Auto backup after changing the configuration"
        Me.ToolTip1.SetToolTip(Me.cbAutoSelfBackup, "If checked then the configuration files will be backupped when you create, modify or remove a task or if you change any of the Solnenor! settings")
        Me.cbAutoSelfBackup.UseVisualStyleBackColor = True
        '
        'MainSettings
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "MainSettings"
        Me.Size = New System.Drawing.Size(801, 460)
        Me.Tag = "Manage the general settings of <%APPNAME%>"
        Me.spnBasic.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pbShield, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.spnAdvanced.ResumeLayout(False)
        Me.spnAdvanced.PerformLayout()
        Me.spnLogging.ResumeLayout(False)
        Me.spnLogging.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.flpSections.ResumeLayout(False)
        Me.spnUpdate.ResumeLayout(False)
        Me.spnUpdate.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnUpdateSettings.ResumeLayout(False)
        Me.spnUpdateSettings.PerformLayout()
        Me.spnSelfBackup.ResumeLayout(False)
        Me.spnSelfBackup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
