<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkSpaceManager
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WorkSpaceManager))
        Me.WorkPages = New System.Windows.Forms.TabControl
        Me.tpTasks = New System.Windows.Forms.TabPage
        Me.gTaskManager = New Solnenor.TaskManager
        Me.ilWorkSpaces = New System.Windows.Forms.ImageList(Me.components)
        Me.pGrayBorder = New System.Windows.Forms.Panel
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip
        Me.tbView = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tbHelp = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.tsSettings = New System.Windows.Forms.ToolStrip
        Me.tsbSettings = New System.Windows.Forms.ToolStripSplitButton
        Me.tsmGeneral = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmGroups = New System.Windows.Forms.ToolStripMenuItem
        Me.MessagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OnlineHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendFeedbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WhatsNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmInfoAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsWizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.WorkPages.SuspendLayout()
        Me.tpTasks.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tsSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'WorkPages
        '
        Me.WorkPages.Controls.Add(Me.tpTasks)
        Me.WorkPages.ImageList = Me.ilWorkSpaces
        Me.WorkPages.Location = New System.Drawing.Point(0, 0)
        Me.WorkPages.Name = "WorkPages"
        Me.WorkPages.SelectedIndex = 0
        Me.WorkPages.ShowToolTips = True
        Me.WorkPages.Size = New System.Drawing.Size(509, 393)
        Me.WorkPages.TabIndex = 1
        '
        'tpTasks
        '
        Me.tpTasks.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tpTasks.Controls.Add(Me.gTaskManager)
        Me.tpTasks.ImageIndex = 0
        Me.tpTasks.Location = New System.Drawing.Point(4, 23)
        Me.tpTasks.Name = "tpTasks"
        Me.tpTasks.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTasks.Size = New System.Drawing.Size(501, 366)
        Me.tpTasks.TabIndex = 0
        Me.tpTasks.Text = "Task list"
        Me.tpTasks.UseVisualStyleBackColor = True
        '
        'gTaskManager
        '
        Me.gTaskManager.autoHelp = True
        Me.gTaskManager.BackColor = System.Drawing.Color.Transparent
        Me.gTaskManager.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gTaskManager.Location = New System.Drawing.Point(3, 3)
        Me.gTaskManager.Name = "gTaskManager"
        Me.gTaskManager.Size = New System.Drawing.Size(495, 360)
        Me.gTaskManager.TabIndex = 0
        '
        'ilWorkSpaces
        '
        Me.ilWorkSpaces.ImageStream = CType(resources.GetObject("ilWorkSpaces.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilWorkSpaces.TransparentColor = System.Drawing.Color.Transparent
        Me.ilWorkSpaces.Images.SetKeyName(0, "")
        Me.ilWorkSpaces.Images.SetKeyName(1, "Tools.ico")
        Me.ilWorkSpaces.Images.SetKeyName(2, "2.ico")
        Me.ilWorkSpaces.Images.SetKeyName(3, "about.ico")
        '
        'pGrayBorder
        '
        Me.pGrayBorder.BackColor = System.Drawing.Color.DarkGray
        Me.pGrayBorder.Location = New System.Drawing.Point(0, 21)
        Me.pGrayBorder.Margin = New System.Windows.Forms.Padding(0)
        Me.pGrayBorder.Name = "pGrayBorder"
        Me.pGrayBorder.Size = New System.Drawing.Size(120, 1)
        Me.pGrayBorder.TabIndex = 3
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbView, Me.ToolStripSeparator1, Me.tbHelp})
        Me.ToolStrip4.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip4.Size = New System.Drawing.Size(120, 23)
        Me.ToolStrip4.TabIndex = 0
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'tbView
        '
        Me.tbView.AutoSize = False
        Me.tbView.Image = CType(resources.GetObject("tbView.Image"), System.Drawing.Image)
        Me.tbView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbView.Name = "tbView"
        Me.tbView.Size = New System.Drawing.Size(90, 20)
        Me.tbView.Text = "Standard"
        Me.tbView.ToolTipText = "View: Standard"
        Me.tbView.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        Me.ToolStripSeparator1.Visible = False
        '
        'tbHelp
        '
        Me.tbHelp.AutoSize = False
        Me.tbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbHelp.Image = CType(resources.GetObject("tbHelp.Image"), System.Drawing.Image)
        Me.tbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbHelp.Name = "tbHelp"
        Me.tbHelp.Size = New System.Drawing.Size(24, 20)
        Me.tbHelp.Text = "Help"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.tsSettings)
        Me.Panel1.Location = New System.Drawing.Point(580, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(120, 22)
        Me.Panel1.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DarkGray
        Me.Panel2.Location = New System.Drawing.Point(0, 21)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(120, 1)
        Me.Panel2.TabIndex = 3
        '
        'tsSettings
        '
        Me.tsSettings.AutoSize = False
        Me.tsSettings.BackColor = System.Drawing.Color.Transparent
        Me.tsSettings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSettings, Me.ToolStripSeparator2, Me.ToolStripButton1})
        Me.tsSettings.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.tsSettings.Location = New System.Drawing.Point(0, 0)
        Me.tsSettings.Name = "tsSettings"
        Me.tsSettings.Padding = New System.Windows.Forms.Padding(0)
        Me.tsSettings.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsSettings.Size = New System.Drawing.Size(120, 23)
        Me.tsSettings.TabIndex = 0
        Me.tsSettings.Text = "ToolStrip1"
        '
        'tsbSettings
        '
        Me.tsbSettings.AutoSize = False
        Me.tsbSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmGeneral, Me.tsmGroups, Me.MessagesToolStripMenuItem, Me.ToolStripSeparator3, Me.SettingsWizardToolStripMenuItem, Me.ToolStripSeparator4, Me.HelpToolStripMenuItem, Me.tsmInfoAbout})
        Me.tsbSettings.Image = CType(resources.GetObject("tsbSettings.Image"), System.Drawing.Image)
        Me.tsbSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSettings.Name = "tsbSettings"
        Me.tsbSettings.Size = New System.Drawing.Size(90, 20)
        Me.tsbSettings.Text = "Se&ttings"
        Me.tsbSettings.ToolTipText = "Change settings"
        '
        'tsmGeneral
        '
        Me.tsmGeneral.Image = Global.Solnenor.My.Resources.Resources.Tools
        Me.tsmGeneral.Name = "tsmGeneral"
        Me.tsmGeneral.Size = New System.Drawing.Size(158, 22)
        Me.tsmGeneral.Text = "&General settings"
        '
        'tsmGroups
        '
        Me.tsmGroups.Image = Global.Solnenor.My.Resources.Resources.window_horizontal
        Me.tsmGroups.Name = "tsmGroups"
        Me.tsmGroups.Size = New System.Drawing.Size(158, 22)
        Me.tsmGroups.Text = "&Task groups"
        '
        'MessagesToolStripMenuItem
        '
        Me.MessagesToolStripMenuItem.Image = Global.Solnenor.My.Resources.Resources.seal
        Me.MessagesToolStripMenuItem.Name = "MessagesToolStripMenuItem"
        Me.MessagesToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.MessagesToolStripMenuItem.Text = "&Messages"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(155, 6)
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineHelpToolStripMenuItem, Me.SendFeedbackToolStripMenuItem, Me.WhatsNewToolStripMenuItem})
        Me.HelpToolStripMenuItem.Image = Global.Solnenor.My.Resources.Resources.help
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'OnlineHelpToolStripMenuItem
        '
        Me.OnlineHelpToolStripMenuItem.Name = "OnlineHelpToolStripMenuItem"
        Me.OnlineHelpToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.OnlineHelpToolStripMenuItem.Text = "Online Help"
        '
        'SendFeedbackToolStripMenuItem
        '
        Me.SendFeedbackToolStripMenuItem.Name = "SendFeedbackToolStripMenuItem"
        Me.SendFeedbackToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SendFeedbackToolStripMenuItem.Text = "Send Feedback"
        '
        'WhatsNewToolStripMenuItem
        '
        Me.WhatsNewToolStripMenuItem.Name = "WhatsNewToolStripMenuItem"
        Me.WhatsNewToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.WhatsNewToolStripMenuItem.Text = "What's new"
        '
        'tsmInfoAbout
        '
        Me.tsmInfoAbout.Image = Global.Solnenor.My.Resources.Resources.info
        Me.tsmInfoAbout.Name = "tsmInfoAbout"
        Me.tsmInfoAbout.Size = New System.Drawing.Size(158, 22)
        Me.tsmInfoAbout.Text = "&About"
        '
        'SettingsWizardToolStripMenuItem
        '
        Me.SettingsWizardToolStripMenuItem.Image = CType(resources.GetObject("SettingsWizardToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SettingsWizardToolStripMenuItem.Name = "SettingsWizardToolStripMenuItem"
        Me.SettingsWizardToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SettingsWizardToolStripMenuItem.Text = "Settings wizard"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.Solnenor.My.Resources.Resources.button_info
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripButton1.Text = "Help"
        Me.ToolStripButton1.ToolTipText = "Online help"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(155, 6)
        '
        'WorkSpaceManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.WorkPages)
        Me.Name = "WorkSpaceManager"
        Me.Size = New System.Drawing.Size(709, 393)
        Me.WorkPages.ResumeLayout(False)
        Me.tpTasks.ResumeLayout(False)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.tsSettings.ResumeLayout(False)
        Me.tsSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WorkPages As System.Windows.Forms.TabControl
    Friend WithEvents tpTasks As System.Windows.Forms.TabPage
    Friend WithEvents pGrayBorder As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents tbView As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tsSettings As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSettings As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents gTaskManager As Solnenor.TaskManager
    Friend WithEvents tsmGeneral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmGroups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ilWorkSpaces As System.Windows.Forms.ImageList
    Friend WithEvents tsmInfoAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsWizardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendFeedbackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WhatsNewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class
