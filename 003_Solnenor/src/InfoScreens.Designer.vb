<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoScreens
    Inherits Solnenor.WorkSpace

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InfoScreens))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.tvInfo = New System.Windows.Forms.TreeView
        Me.ilInfoSections = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.phInfoSection = New Solnenor.pageHeader
        Me.flSections = New System.Windows.Forms.FlowLayoutPanel
        Me.spnLicense = New System.Windows.Forms.Panel
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.spnAbout = New System.Windows.Forms.Panel
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.lbName = New System.Windows.Forms.Label
        Me.lbVersion = New System.Windows.Forms.Label
        Me.spnContact = New System.Windows.Forms.Panel
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbSite = New System.Windows.Forms.LinkLabel
        Me.lbInfoMail = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.spnManual = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btClose = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.flSections.SuspendLayout()
        Me.spnLicense.SuspendLayout()
        Me.spnAbout.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnContact.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnManual.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tvInfo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(753, 408)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'tvInfo
        '
        Me.tvInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvInfo.FullRowSelect = True
        Me.tvInfo.HideSelection = False
        Me.tvInfo.ImageIndex = 0
        Me.tvInfo.ImageList = Me.ilInfoSections
        Me.tvInfo.ItemHeight = 18
        Me.tvInfo.Location = New System.Drawing.Point(3, 3)
        Me.tvInfo.Name = "tvInfo"
        Me.tvInfo.SelectedImageIndex = 0
        Me.tvInfo.ShowLines = False
        Me.tvInfo.ShowPlusMinus = False
        Me.tvInfo.ShowRootLines = False
        Me.tvInfo.Size = New System.Drawing.Size(144, 402)
        Me.tvInfo.TabIndex = 0
        '
        'ilInfoSections
        '
        Me.ilInfoSections.ImageStream = CType(resources.GetObject("ilInfoSections.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilInfoSections.TransparentColor = System.Drawing.Color.Transparent
        Me.ilInfoSections.Images.SetKeyName(0, "bullet ball glass green.ico")
        Me.ilInfoSections.Images.SetKeyName(1, "updates.ico")
        Me.ilInfoSections.Images.SetKeyName(2, "AddFilter.ico")
        Me.ilInfoSections.Images.SetKeyName(3, "Folder.ico")
        Me.ilInfoSections.Images.SetKeyName(4, "File2.ico")
        Me.ilInfoSections.Images.SetKeyName(5, "whitePixel16.JPG")
        Me.ilInfoSections.Images.SetKeyName(6, "about.ico")
        Me.ilInfoSections.Images.SetKeyName(7, "licence2.ico")
        Me.ilInfoSections.Images.SetKeyName(8, "manual.ico")
        Me.ilInfoSections.Images.SetKeyName(9, "Help.ico")
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.phInfoSection, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.flSections, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel5, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(150, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(603, 408)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'phInfoSection
        '
        Me.phInfoSection.BackColor = System.Drawing.Color.Transparent
        Me.phInfoSection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.phInfoSection.image = Nothing
        Me.phInfoSection.Location = New System.Drawing.Point(0, 0)
        Me.phInfoSection.Margin = New System.Windows.Forms.Padding(0)
        Me.phInfoSection.Name = "phInfoSection"
        Me.phInfoSection.Padding = New System.Windows.Forms.Padding(2, 0, 2, 1)
        Me.phInfoSection.Size = New System.Drawing.Size(603, 28)
        Me.phInfoSection.TabIndex = 0
        Me.phInfoSection.title = "Label"
        '
        'flSections
        '
        Me.flSections.AutoScroll = True
        Me.flSections.BackColor = System.Drawing.Color.Maroon
        Me.flSections.Controls.Add(Me.spnLicense)
        Me.flSections.Controls.Add(Me.spnAbout)
        Me.flSections.Controls.Add(Me.spnContact)
        Me.flSections.Controls.Add(Me.spnManual)
        Me.flSections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flSections.Location = New System.Drawing.Point(0, 28)
        Me.flSections.Margin = New System.Windows.Forms.Padding(0)
        Me.flSections.Name = "flSections"
        Me.flSections.Size = New System.Drawing.Size(603, 345)
        Me.flSections.TabIndex = 1
        '
        'spnLicense
        '
        Me.spnLicense.BackColor = System.Drawing.Color.White
        Me.spnLicense.Controls.Add(Me.RichTextBox1)
        Me.spnLicense.Location = New System.Drawing.Point(3, 3)
        Me.spnLicense.Name = "spnLicense"
        Me.spnLicense.Size = New System.Drawing.Size(540, 296)
        Me.spnLicense.TabIndex = 6
        Me.spnLicense.Tag = "License agreement"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(11, 8)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(526, 285)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'spnAbout
        '
        Me.spnAbout.BackColor = System.Drawing.Color.White
        Me.spnAbout.Controls.Add(Me.PictureBox5)
        Me.spnAbout.Controls.Add(Me.Label2)
        Me.spnAbout.Controls.Add(Me.Label3)
        Me.spnAbout.Controls.Add(Me.LinkLabel1)
        Me.spnAbout.Controls.Add(Me.lbName)
        Me.spnAbout.Controls.Add(Me.lbVersion)
        Me.spnAbout.Location = New System.Drawing.Point(3, 305)
        Me.spnAbout.Name = "spnAbout"
        Me.spnAbout.Size = New System.Drawing.Size(455, 223)
        Me.spnAbout.TabIndex = 7
        Me.spnAbout.Tag = "About"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.bullet_ball_glass_green
        Me.PictureBox5.Location = New System.Drawing.Point(40, 35)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 8
        Me.PictureBox5.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(226, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = ". It does not cost you anything!"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(64, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Keep Solnenor! free by"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(160, 151)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(70, 13)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "supporting us"
        '
        'lbName
        '
        Me.lbName.AutoSize = True
        Me.lbName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbName.Location = New System.Drawing.Point(64, 39)
        Me.lbName.Name = "lbName"
        Me.lbName.Size = New System.Drawing.Size(49, 13)
        Me.lbName.TabIndex = 1
        Me.lbName.Text = "lbName"
        '
        'lbVersion
        '
        Me.lbVersion.AutoSize = True
        Me.lbVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVersion.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbVersion.Location = New System.Drawing.Point(63, 65)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Size = New System.Drawing.Size(50, 13)
        Me.lbVersion.TabIndex = 2
        Me.lbVersion.Text = "lbVersion"
        '
        'spnContact
        '
        Me.spnContact.BackColor = System.Drawing.Color.White
        Me.spnContact.Controls.Add(Me.PictureBox7)
        Me.spnContact.Controls.Add(Me.Label6)
        Me.spnContact.Controls.Add(Me.LinkLabel4)
        Me.spnContact.Controls.Add(Me.PictureBox3)
        Me.spnContact.Controls.Add(Me.PictureBox2)
        Me.spnContact.Controls.Add(Me.PictureBox1)
        Me.spnContact.Controls.Add(Me.Label7)
        Me.spnContact.Controls.Add(Me.Label8)
        Me.spnContact.Controls.Add(Me.Label1)
        Me.spnContact.Controls.Add(Me.lbSite)
        Me.spnContact.Controls.Add(Me.lbInfoMail)
        Me.spnContact.Controls.Add(Me.LinkLabel2)
        Me.spnContact.Location = New System.Drawing.Point(3, 534)
        Me.spnContact.Name = "spnContact"
        Me.spnContact.Size = New System.Drawing.Size(455, 311)
        Me.spnContact.TabIndex = 8
        Me.spnContact.Tag = "Contact"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.bullet_ball_glass_green
        Me.PictureBox7.Location = New System.Drawing.Point(43, 82)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 10
        Me.PictureBox7.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(69, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Read the manual at"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(169, 86)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(213, 13)
        Me.LinkLabel4.TabIndex = 8
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "http://www.quaritec.example/manual.html"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.bullet_ball_glass_green
        Me.PictureBox3.Location = New System.Drawing.Point(43, 191)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.bullet_ball_glass_green
        Me.PictureBox2.Location = New System.Drawing.Point(43, 130)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.bullet_ball_glass_green
        Me.PictureBox1.Location = New System.Drawing.Point(43, 36)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(69, 134)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(229, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "If you have a question, please contact support:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(69, 195)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "You can email us at"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(69, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Visit our homepage at"
        '
        'lbSite
        '
        Me.lbSite.AutoSize = True
        Me.lbSite.Location = New System.Drawing.Point(178, 40)
        Me.lbSite.Name = "lbSite"
        Me.lbSite.Size = New System.Drawing.Size(152, 13)
        Me.lbSite.TabIndex = 5
        Me.lbSite.TabStop = True
        Me.lbSite.Text = "http://www.quaritec.example"
        '
        'lbInfoMail
        '
        Me.lbInfoMail.AutoSize = True
        Me.lbInfoMail.Location = New System.Drawing.Point(170, 195)
        Me.lbInfoMail.Name = "lbInfoMail"
        Me.lbInfoMail.Size = New System.Drawing.Size(122, 13)
        Me.lbInfoMail.TabIndex = 4
        Me.lbInfoMail.TabStop = True
        Me.lbInfoMail.Text = "info@quaritec.example"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(69, 151)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(216, 13)
        Me.LinkLabel2.TabIndex = 3
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "http://quaritec.example/index.php/support"
        '
        'spnManual
        '
        Me.spnManual.BackColor = System.Drawing.Color.White
        Me.spnManual.Controls.Add(Me.Label4)
        Me.spnManual.Controls.Add(Me.LinkLabel5)
        Me.spnManual.Controls.Add(Me.PictureBox6)
        Me.spnManual.Controls.Add(Me.Label5)
        Me.spnManual.Location = New System.Drawing.Point(3, 851)
        Me.spnManual.Name = "spnManual"
        Me.spnManual.Size = New System.Drawing.Size(455, 223)
        Me.spnManual.TabIndex = 9
        Me.spnManual.Tag = "Manual"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(73, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(180, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "You can find the online manual here:"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(74, 98)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(213, 13)
        Me.LinkLabel5.TabIndex = 10
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "http://www.quaritec.example/manual.html"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.bullet_ball_glass_green
        Me.PictureBox6.Location = New System.Drawing.Point(43, 24)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 8
        Me.PictureBox6.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(69, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Solnenor! Backup manual"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btClose)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 376)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(597, 29)
        Me.Panel5.TabIndex = 2
        '
        'btClose
        '
        Me.btClose.Location = New System.Drawing.Point(271, 3)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(75, 23)
        Me.btClose.TabIndex = 0
        Me.btClose.Text = "&Close"
        Me.btClose.UseVisualStyleBackColor = True
        '
        'InfoScreens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "InfoScreens"
        Me.Size = New System.Drawing.Size(753, 408)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.flSections.ResumeLayout(False)
        Me.spnLicense.ResumeLayout(False)
        Me.spnAbout.ResumeLayout(False)
        Me.spnAbout.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnContact.ResumeLayout(False)
        Me.spnContact.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnManual.ResumeLayout(False)
        Me.spnManual.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tvInfo As System.Windows.Forms.TreeView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents phInfoSection As Solnenor.pageHeader
    Friend WithEvents flSections As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents spnLicense As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents spnAbout As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbName As System.Windows.Forms.Label
    Friend WithEvents lbVersion As System.Windows.Forms.Label
    Friend WithEvents spnContact As System.Windows.Forms.Panel
    Friend WithEvents lbInfoMail As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents spnManual As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btClose As System.Windows.Forms.Button
    Friend WithEvents ilInfoSections As System.Windows.Forms.ImageList
    Friend WithEvents lbSite As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel

End Class
