<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard_FirstTime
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

    Friend WithEvents LogoPictureBox As PictureBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Wizard_FirstTime))
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.tcWelcomeWizard = New System.Windows.Forms.TabControl()
        Me.tpWelcome = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btNext1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tpNovice = New System.Windows.Forms.TabPage()
        Me.btBackOnNovice = New System.Windows.Forms.Button()
        Me.btNextOfNovice = New System.Windows.Forms.Button()
        Me.rbExpert = New System.Windows.Forms.RadioButton()
        Me.rbNovice = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tpStartup = New System.Windows.Forms.TabPage()
        Me.pbShield = New System.Windows.Forms.PictureBox()
        Me.cbRunForAll = New System.Windows.Forms.ComboBox()
        Me.btBackOnStartup = New System.Windows.Forms.Button()
        Me.btNextOnStartup = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.rbStartup = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tpUpdates = New System.Windows.Forms.TabPage()
        Me.btBackOnUpdates = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.rbDoNotCheckForUpdates = New System.Windows.Forms.RadioButton()
        Me.rbCheckForUpdates = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tpDone = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.cbLearnSolnenor = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btBackOnDone = New System.Windows.Forms.Button()
        Me.btDone = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcWelcomeWizard.SuspendLayout()
        Me.tpWelcome.SuspendLayout()
        Me.tpNovice.SuspendLayout()
        Me.tpStartup.SuspendLayout()
        CType(Me.pbShield, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpUpdates.SuspendLayout()
        Me.tpDone.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = My.Resources.Resources.SolnenorLogo
        Me.LogoPictureBox.Location = New System.Drawing.Point(-29, -27)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(180, 180)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'tcWelcomeWizard
        '
        Me.tcWelcomeWizard.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tcWelcomeWizard.Controls.Add(Me.tpWelcome)
        Me.tcWelcomeWizard.Controls.Add(Me.tpNovice)
        Me.tcWelcomeWizard.Controls.Add(Me.tpStartup)
        Me.tcWelcomeWizard.Controls.Add(Me.tpUpdates)
        Me.tcWelcomeWizard.Controls.Add(Me.tpDone)
        Me.tcWelcomeWizard.Location = New System.Drawing.Point(-6, -26)
        Me.tcWelcomeWizard.Name = "tcWelcomeWizard"
        Me.tcWelcomeWizard.SelectedIndex = 0
        Me.tcWelcomeWizard.Size = New System.Drawing.Size(680, 375)
        Me.tcWelcomeWizard.TabIndex = 1
        '
        'tpWelcome
        '
        Me.tpWelcome.BackColor = System.Drawing.Color.White
        Me.tpWelcome.Controls.Add(Me.Label8)
        Me.tpWelcome.Controls.Add(Me.btNext1)
        Me.tpWelcome.Controls.Add(Me.Label2)
        Me.tpWelcome.Controls.Add(Me.Label1)
        Me.tpWelcome.Location = New System.Drawing.Point(4, 25)
        Me.tpWelcome.Name = "tpWelcome"
        Me.tpWelcome.Padding = New System.Windows.Forms.Padding(3)
        Me.tpWelcome.Size = New System.Drawing.Size(672, 346)
        Me.tpWelcome.TabIndex = 0
        Me.tpWelcome.Text = "tpWelcome"
        Me.tpWelcome.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(212, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(174, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "( This will only take a few seconds )"
        '
        'btNext1
        '
        Me.btNext1.Location = New System.Drawing.Point(432, 281)
        Me.btNext1.Name = "btNext1"
        Me.btNext1.Size = New System.Drawing.Size(75, 23)
        Me.btNext1.TabIndex = 2
        Me.btNext1.Text = "Start"
        Me.btNext1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(212, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(284, 34)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "This wizard will guide you through the initial " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "configuration of Solnenor!" & _
            " Backup."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(210, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(318, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Welcome to Solnenor! Backup"
        '
        'tpNovice
        '
        Me.tpNovice.BackColor = System.Drawing.Color.White
        Me.tpNovice.Controls.Add(Me.btBackOnNovice)
        Me.tpNovice.Controls.Add(Me.btNextOfNovice)
        Me.tpNovice.Controls.Add(Me.rbExpert)
        Me.tpNovice.Controls.Add(Me.rbNovice)
        Me.tpNovice.Controls.Add(Me.Label6)
        Me.tpNovice.Controls.Add(Me.Label5)
        Me.tpNovice.Location = New System.Drawing.Point(4, 25)
        Me.tpNovice.Name = "tpNovice"
        Me.tpNovice.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNovice.Size = New System.Drawing.Size(672, 346)
        Me.tpNovice.TabIndex = 2
        Me.tpNovice.Text = "tpNovice"
        Me.tpNovice.UseVisualStyleBackColor = True
        '
        'btBackOnNovice
        '
        Me.btBackOnNovice.Location = New System.Drawing.Point(340, 281)
        Me.btBackOnNovice.Name = "btBackOnNovice"
        Me.btBackOnNovice.Size = New System.Drawing.Size(75, 23)
        Me.btBackOnNovice.TabIndex = 7
        Me.btBackOnNovice.Text = "Back"
        Me.btBackOnNovice.UseVisualStyleBackColor = True
        '
        'btNextOfNovice
        '
        Me.btNextOfNovice.Location = New System.Drawing.Point(432, 281)
        Me.btNextOfNovice.Name = "btNextOfNovice"
        Me.btNextOfNovice.Size = New System.Drawing.Size(75, 23)
        Me.btNextOfNovice.TabIndex = 6
        Me.btNextOfNovice.Text = "Next"
        Me.btNextOfNovice.UseVisualStyleBackColor = True
        '
        'rbExpert
        '
        Me.rbExpert.AutoSize = True
        Me.rbExpert.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbExpert.Location = New System.Drawing.Point(215, 223)
        Me.rbExpert.Name = "rbExpert"
        Me.rbExpert.Size = New System.Drawing.Size(115, 21)
        Me.rbExpert.TabIndex = 5
        Me.rbExpert.Text = "I am an expert"
        Me.rbExpert.UseVisualStyleBackColor = True
        '
        'rbNovice
        '
        Me.rbNovice.AutoSize = True
        Me.rbNovice.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbNovice.Location = New System.Drawing.Point(215, 198)
        Me.rbNovice.Name = "rbNovice"
        Me.rbNovice.Size = New System.Drawing.Size(150, 21)
        Me.rbNovice.TabIndex = 4
        Me.rbNovice.Text = "I think I am a novice"
        Me.rbNovice.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(212, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(397, 85)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(210, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(230, 29)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Skill Level settings"
        '
        'tpStartup
        '
        Me.tpStartup.BackColor = System.Drawing.Color.White
        Me.tpStartup.Controls.Add(Me.pbShield)
        Me.tpStartup.Controls.Add(Me.cbRunForAll)
        Me.tpStartup.Controls.Add(Me.btBackOnStartup)
        Me.tpStartup.Controls.Add(Me.btNextOnStartup)
        Me.tpStartup.Controls.Add(Me.RadioButton1)
        Me.tpStartup.Controls.Add(Me.rbStartup)
        Me.tpStartup.Controls.Add(Me.Label14)
        Me.tpStartup.Controls.Add(Me.Label15)
        Me.tpStartup.Location = New System.Drawing.Point(4, 25)
        Me.tpStartup.Name = "tpStartup"
        Me.tpStartup.Size = New System.Drawing.Size(672, 346)
        Me.tpStartup.TabIndex = 4
        Me.tpStartup.Text = "Auto start"
        Me.tpStartup.UseVisualStyleBackColor = True
        '
        'pbShield
        '
        Me.pbShield.Image = My.Resources.Resources.uacshield
        Me.pbShield.Location = New System.Drawing.Point(404, 192)
        Me.pbShield.Name = "pbShield"
        Me.pbShield.Size = New System.Drawing.Size(22, 27)
        Me.pbShield.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbShield.TabIndex = 14
        Me.pbShield.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbShield, "Windows will ask your permission." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You need to allow this action if yo" & _
                "u want to save this setting.")
        '
        'cbRunForAll
        '
        Me.cbRunForAll.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRunForAll.FormattingEnabled = True
        Me.cbRunForAll.Items.AddRange(New Object() {"only for me", "for all users"})
        Me.cbRunForAll.Location = New System.Drawing.Point(277, 195)
        Me.cbRunForAll.Name = "cbRunForAll"
        Me.cbRunForAll.Size = New System.Drawing.Size(121, 21)
        Me.cbRunForAll.TabIndex = 13
        '
        'btBackOnStartup
        '
        Me.btBackOnStartup.Location = New System.Drawing.Point(340, 281)
        Me.btBackOnStartup.Name = "btBackOnStartup"
        Me.btBackOnStartup.Size = New System.Drawing.Size(75, 23)
        Me.btBackOnStartup.TabIndex = 12
        Me.btBackOnStartup.Text = "Back"
        Me.btBackOnStartup.UseVisualStyleBackColor = True
        '
        'btNextOnStartup
        '
        Me.btNextOnStartup.Location = New System.Drawing.Point(432, 281)
        Me.btNextOnStartup.Name = "btNextOnStartup"
        Me.btNextOnStartup.Size = New System.Drawing.Size(75, 23)
        Me.btNextOnStartup.TabIndex = 11
        Me.btNextOnStartup.Text = "Next"
        Me.btNextOnStartup.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(215, 221)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(44, 21)
        Me.RadioButton1.TabIndex = 10
        Me.RadioButton1.Text = "No"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'rbStartup
        '
        Me.rbStartup.AutoSize = True
        Me.rbStartup.Checked = True
        Me.rbStartup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbStartup.Location = New System.Drawing.Point(215, 194)
        Me.rbStartup.Name = "rbStartup"
        Me.rbStartup.Size = New System.Drawing.Size(54, 21)
        Me.rbStartup.TabIndex = 9
        Me.rbStartup.TabStop = True
        Me.rbStartup.Text = "Yes "
        Me.rbStartup.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(212, 94)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(363, 85)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(210, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(218, 29)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Automatic startup"
        '
        'tpUpdates
        '
        Me.tpUpdates.BackColor = System.Drawing.Color.White
        Me.tpUpdates.Controls.Add(Me.btBackOnUpdates)
        Me.tpUpdates.Controls.Add(Me.Button1)
        Me.tpUpdates.Controls.Add(Me.rbDoNotCheckForUpdates)
        Me.tpUpdates.Controls.Add(Me.rbCheckForUpdates)
        Me.tpUpdates.Controls.Add(Me.Label4)
        Me.tpUpdates.Controls.Add(Me.Label3)
        Me.tpUpdates.Location = New System.Drawing.Point(4, 25)
        Me.tpUpdates.Name = "tpUpdates"
        Me.tpUpdates.Padding = New System.Windows.Forms.Padding(3)
        Me.tpUpdates.Size = New System.Drawing.Size(672, 346)
        Me.tpUpdates.TabIndex = 1
        Me.tpUpdates.Text = "tpUpdates"
        Me.tpUpdates.UseVisualStyleBackColor = True
        '
        'btBackOnUpdates
        '
        Me.btBackOnUpdates.Location = New System.Drawing.Point(340, 281)
        Me.btBackOnUpdates.Name = "btBackOnUpdates"
        Me.btBackOnUpdates.Size = New System.Drawing.Size(75, 23)
        Me.btBackOnUpdates.TabIndex = 6
        Me.btBackOnUpdates.Text = "Back"
        Me.btBackOnUpdates.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(432, 281)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Next"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'rbDoNotCheckForUpdates
        '
        Me.rbDoNotCheckForUpdates.AutoSize = True
        Me.rbDoNotCheckForUpdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDoNotCheckForUpdates.Location = New System.Drawing.Point(215, 218)
        Me.rbDoNotCheckForUpdates.Name = "rbDoNotCheckForUpdates"
        Me.rbDoNotCheckForUpdates.Size = New System.Drawing.Size(44, 21)
        Me.rbDoNotCheckForUpdates.TabIndex = 4
        Me.rbDoNotCheckForUpdates.Text = "No"
        Me.rbDoNotCheckForUpdates.UseVisualStyleBackColor = True
        '
        'rbCheckForUpdates
        '
        Me.rbCheckForUpdates.AutoSize = True
        Me.rbCheckForUpdates.Checked = True
        Me.rbCheckForUpdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCheckForUpdates.Location = New System.Drawing.Point(215, 194)
        Me.rbCheckForUpdates.Name = "rbCheckForUpdates"
        Me.rbCheckForUpdates.Size = New System.Drawing.Size(163, 21)
        Me.rbCheckForUpdates.TabIndex = 3
        Me.rbCheckForUpdates.TabStop = True
        Me.rbCheckForUpdates.Text = "Yes  (Recommended)"
        Me.rbCheckForUpdates.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(212, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(388, 68)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Solnenor! Backup can automatically check for updates." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This ensures you allways hav" & _
            "e the latest version." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Do you want Solnenor!" & _
            " Backup to check for updates on startup?"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(210, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(229, 29)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Automatic updates"
        '
        'tpDone
        '
        Me.tpDone.BackColor = System.Drawing.Color.White
        Me.tpDone.Controls.Add(Me.Label13)
        Me.tpDone.Controls.Add(Me.PictureBox3)
        Me.tpDone.Controls.Add(Me.cbLearnSolnenor)
        Me.tpDone.Controls.Add(Me.PictureBox2)
        Me.tpDone.Controls.Add(Me.PictureBox1)
        Me.tpDone.Controls.Add(Me.Label12)
        Me.tpDone.Controls.Add(Me.Label11)
        Me.tpDone.Controls.Add(Me.Label10)
        Me.tpDone.Controls.Add(Me.btBackOnDone)
        Me.tpDone.Controls.Add(Me.btDone)
        Me.tpDone.Controls.Add(Me.Label9)
        Me.tpDone.Controls.Add(Me.Label7)
        Me.tpDone.Location = New System.Drawing.Point(4, 25)
        Me.tpDone.Name = "tpDone"
        Me.tpDone.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDone.Size = New System.Drawing.Size(672, 346)
        Me.tpDone.TabIndex = 3
        Me.tpDone.Text = "tpDone"
        Me.tpDone.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(245, 205)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(393, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Have an alternative backup plan, such as a scheduled full or incremental backup."
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.bullet_ball_glass_green
        Me.PictureBox3.Location = New System.Drawing.Point(219, 200)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(23, 22)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 12
        Me.PictureBox3.TabStop = False
        '
        'cbLearnSolnenor
        '
        Me.cbLearnSolnenor.AutoSize = True
        Me.cbLearnSolnenor.Checked = True
        Me.cbLearnSolnenor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbLearnSolnenor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cbLearnSolnenor.Location = New System.Drawing.Point(215, 115)
        Me.cbLearnSolnenor.Name = "cbLearnSolnenor"
        Me.cbLearnSolnenor.Size = New System.Drawing.Size(180, 17)
        Me.cbLearnSolnenor.TabIndex = 11
        Me.cbLearnSolnenor.Text = "Learn how to use Solnenor! Backup"
        Me.ToolTip1.SetToolTip(Me.cbLearnSolnenor, "Learn the basic steps in making backups with Solnenor! Backup.")
        Me.cbLearnSolnenor.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.bullet_ball_glass_green
        Me.PictureBox2.Location = New System.Drawing.Point(219, 228)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(23, 22)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.bullet_ball_glass_green
        Me.PictureBox1.Location = New System.Drawing.Point(219, 172)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(23, 22)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(245, 228)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(382, 26)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Take care of your backup device(s) by checking their health on a regular basis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and / or making co" & _
            "pies of the backupped files to another device."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(245, 177)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(276, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Check your backupped files manually on a regular basis."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(212, 150)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(403, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Please keep in mind that to ensure the safety of your files you should:"
        '
        'btBackOnDone
        '
        Me.btBackOnDone.Location = New System.Drawing.Point(340, 281)
        Me.btBackOnDone.Name = "btBackOnDone"
        Me.btBackOnDone.Size = New System.Drawing.Size(75, 23)
        Me.btBackOnDone.TabIndex = 5
        Me.btBackOnDone.Text = "Back"
        Me.btBackOnDone.UseVisualStyleBackColor = True
        '
        'btDone
        '
        Me.btDone.Location = New System.Drawing.Point(432, 281)
        Me.btDone.Name = "btDone"
        Me.btDone.Size = New System.Drawing.Size(75, 23)
        Me.btDone.TabIndex = 4
        Me.btDone.Text = "Finish"
        Me.btDone.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(212, 87)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(296, 17)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "All done! You are ready to use Solnenor! Backup."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(210, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 29)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Done!"
        '
        'Wizard_FirstTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(668, 337)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.tcWelcomeWizard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Wizard_FirstTime"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome to Solnenor! Backup"
        Me.TopMost = True
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcWelcomeWizard.ResumeLayout(False)
        Me.tpWelcome.ResumeLayout(False)
        Me.tpWelcome.PerformLayout()
        Me.tpNovice.ResumeLayout(False)
        Me.tpNovice.PerformLayout()
        Me.tpStartup.ResumeLayout(False)
        Me.tpStartup.PerformLayout()
        CType(Me.pbShield, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpUpdates.ResumeLayout(False)
        Me.tpUpdates.PerformLayout()
        Me.tpDone.ResumeLayout(False)
        Me.tpDone.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcWelcomeWizard As System.Windows.Forms.TabControl
    Friend WithEvents tpWelcome As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tpUpdates As System.Windows.Forms.TabPage
    Friend WithEvents btNext1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbCheckForUpdates As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents rbDoNotCheckForUpdates As System.Windows.Forms.RadioButton
    Friend WithEvents tpNovice As System.Windows.Forms.TabPage
    Friend WithEvents rbExpert As System.Windows.Forms.RadioButton
    Friend WithEvents rbNovice As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tpDone As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btNextOfNovice As System.Windows.Forms.Button
    Friend WithEvents btDone As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btBackOnNovice As System.Windows.Forms.Button
    Friend WithEvents btBackOnUpdates As System.Windows.Forms.Button
    Friend WithEvents btBackOnDone As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cbLearnSolnenor As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents tpStartup As System.Windows.Forms.TabPage
    Friend WithEvents btBackOnStartup As System.Windows.Forms.Button
    Friend WithEvents btNextOnStartup As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbStartup As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cbRunForAll As System.Windows.Forms.ComboBox
    Friend WithEvents pbShield As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
