<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskInfo
    Inherits WorkSpace

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Basic")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Advanced")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logging")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Settings", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaskInfo))
        Me.spnBasic = New System.Windows.Forms.Panel
        Me.lbPreserveDirs = New System.Windows.Forms.Label
        Me.lbPresDirText = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbDescription = New System.Windows.Forms.Label
        Me.lbTarget = New System.Windows.Forms.Label
        Me.lbSource = New System.Windows.Forms.Label
        Me.lbType = New System.Windows.Forms.Label
        Me.lbTaskName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.spnBacklog = New System.Windows.Forms.Panel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.lvBackLog = New System.Windows.Forms.ListView
        Me.chBacklog = New System.Windows.Forms.ColumnHeader
        Me.cmsBackLog = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsOnThisBacklogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.RefreshListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiProcessBacklogNow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiCleanupBacklog = New System.Windows.Forms.ToolStripMenuItem
        Me.tbBacklogReasons = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btRestore = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.flpSections = New System.Windows.Forms.FlowLayoutPanel
        Me.spnBackupHistory = New System.Windows.Forms.Panel
        Me.lbCopyHistory = New System.Windows.Forms.ListBox
        Me.spnRestore = New System.Windows.Forms.Panel
        Me.FileRestorer1 = New Solnenor.FileRestorer
        Me.phSettingsSection = New Solnenor.pageHeader
        Me.tvSettings = New System.Windows.Forms.TreeView
        Me.ilSettingsSections = New System.Windows.Forms.ImageList(Me.components)
        Me.spnBasic.SuspendLayout()
        Me.spnBacklog.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.cmsBackLog.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.flpSections.SuspendLayout()
        Me.spnBackupHistory.SuspendLayout()
        Me.spnRestore.SuspendLayout()
        Me.SuspendLayout()
        '
        'spnBasic
        '
        Me.spnBasic.BackColor = System.Drawing.Color.White
        Me.spnBasic.Controls.Add(Me.lbPreserveDirs)
        Me.spnBasic.Controls.Add(Me.lbPresDirText)
        Me.spnBasic.Controls.Add(Me.Label5)
        Me.spnBasic.Controls.Add(Me.Label4)
        Me.spnBasic.Controls.Add(Me.Label3)
        Me.spnBasic.Controls.Add(Me.Label2)
        Me.spnBasic.Controls.Add(Me.lbDescription)
        Me.spnBasic.Controls.Add(Me.lbTarget)
        Me.spnBasic.Controls.Add(Me.lbSource)
        Me.spnBasic.Controls.Add(Me.lbType)
        Me.spnBasic.Controls.Add(Me.lbTaskName)
        Me.spnBasic.Controls.Add(Me.Label1)
        Me.spnBasic.Location = New System.Drawing.Point(3, 3)
        Me.spnBasic.Name = "spnBasic"
        Me.spnBasic.Size = New System.Drawing.Size(416, 312)
        Me.spnBasic.TabIndex = 0
        Me.spnBasic.Tag = "Basic info"
        '
        'lbPreserveDirs
        '
        Me.lbPreserveDirs.AutoSize = True
        Me.lbPreserveDirs.Location = New System.Drawing.Point(194, 192)
        Me.lbPreserveDirs.Name = "lbPreserveDirs"
        Me.lbPreserveDirs.Size = New System.Drawing.Size(25, 13)
        Me.lbPreserveDirs.TabIndex = 2
        Me.lbPreserveDirs.Text = "???"
        '
        'lbPresDirText
        '
        Me.lbPresDirText.AutoSize = True
        Me.lbPresDirText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPresDirText.Location = New System.Drawing.Point(19, 192)
        Me.lbPresDirText.Name = "lbPresDirText"
        Me.lbPresDirText.Size = New System.Drawing.Size(168, 13)
        Me.lbPresDirText.TabIndex = 1
        Me.lbPresDirText.Text = "Preserve directory structure:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(19, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Target:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Source:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Type:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Description:"
        '
        'lbDescription
        '
        Me.lbDescription.AutoEllipsis = True
        Me.lbDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDescription.Location = New System.Drawing.Point(33, 67)
        Me.lbDescription.Name = "lbDescription"
        Me.lbDescription.Size = New System.Drawing.Size(313, 36)
        Me.lbDescription.TabIndex = 0
        Me.lbDescription.Text = "???"
        '
        'lbTarget
        '
        Me.lbTarget.AutoSize = True
        Me.lbTarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTarget.Location = New System.Drawing.Point(96, 157)
        Me.lbTarget.Name = "lbTarget"
        Me.lbTarget.Size = New System.Drawing.Size(25, 13)
        Me.lbTarget.TabIndex = 0
        Me.lbTarget.Text = "???"
        '
        'lbSource
        '
        Me.lbSource.AutoSize = True
        Me.lbSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSource.Location = New System.Drawing.Point(96, 133)
        Me.lbSource.Name = "lbSource"
        Me.lbSource.Size = New System.Drawing.Size(25, 13)
        Me.lbSource.TabIndex = 0
        Me.lbSource.Text = "???"
        '
        'lbType
        '
        Me.lbType.AutoSize = True
        Me.lbType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbType.Location = New System.Drawing.Point(96, 108)
        Me.lbType.Name = "lbType"
        Me.lbType.Size = New System.Drawing.Size(25, 13)
        Me.lbType.TabIndex = 0
        Me.lbType.Text = "???"
        '
        'lbTaskName
        '
        Me.lbTaskName.AutoSize = True
        Me.lbTaskName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTaskName.Location = New System.Drawing.Point(96, 25)
        Me.lbTaskName.Name = "lbTaskName"
        Me.lbTaskName.Size = New System.Drawing.Size(25, 13)
        Me.lbTaskName.TabIndex = 0
        Me.lbTaskName.Text = "???"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "TaskName:"
        '
        'spnBacklog
        '
        Me.spnBacklog.BackColor = System.Drawing.Color.White
        Me.spnBacklog.Controls.Add(Me.TableLayoutPanel3)
        Me.spnBacklog.Location = New System.Drawing.Point(3, 321)
        Me.spnBacklog.Name = "spnBacklog"
        Me.spnBacklog.Size = New System.Drawing.Size(416, 312)
        Me.spnBacklog.TabIndex = 0
        Me.spnBacklog.Tag = "Info on backlogged files"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lvBackLog, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tbBacklogReasons, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(416, 312)
        Me.TableLayoutPanel3.TabIndex = 3
        '
        'lvBackLog
        '
        Me.lvBackLog.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chBacklog})
        Me.lvBackLog.ContextMenuStrip = Me.cmsBackLog
        Me.lvBackLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvBackLog.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvBackLog.HideSelection = False
        Me.lvBackLog.Location = New System.Drawing.Point(3, 3)
        Me.lvBackLog.MultiSelect = False
        Me.lvBackLog.Name = "lvBackLog"
        Me.lvBackLog.Size = New System.Drawing.Size(410, 226)
        Me.lvBackLog.TabIndex = 0
        Me.lvBackLog.UseCompatibleStateImageBehavior = False
        Me.lvBackLog.View = System.Windows.Forms.View.Details
        '
        'chBacklog
        '
        Me.chBacklog.Text = "Backlogged files"
        Me.chBacklog.Width = 480
        '
        'cmsBackLog
        '
        Me.cmsBackLog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsOnThisBacklogFileToolStripMenuItem, Me.ToolStripSeparator2, Me.RefreshListToolStripMenuItem, Me.tsmiProcessBacklogNow, Me.ToolStripSeparator1, Me.tsmiCleanupBacklog})
        Me.cmsBackLog.Name = "cmsBackLog"
        Me.cmsBackLog.Size = New System.Drawing.Size(213, 104)
        '
        'DetailsOnThisBacklogFileToolStripMenuItem
        '
        Me.DetailsOnThisBacklogFileToolStripMenuItem.Name = "DetailsOnThisBacklogFileToolStripMenuItem"
        Me.DetailsOnThisBacklogFileToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.DetailsOnThisBacklogFileToolStripMenuItem.Text = "Details on this backlog file"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(209, 6)
        '
        'RefreshListToolStripMenuItem
        '
        Me.RefreshListToolStripMenuItem.Name = "RefreshListToolStripMenuItem"
        Me.RefreshListToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.RefreshListToolStripMenuItem.Text = "Refresh list"
        '
        'tsmiProcessBacklogNow
        '
        Me.tsmiProcessBacklogNow.Name = "tsmiProcessBacklogNow"
        Me.tsmiProcessBacklogNow.Size = New System.Drawing.Size(212, 22)
        Me.tsmiProcessBacklogNow.Text = "Process Backlog now"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(209, 6)
        '
        'tsmiCleanupBacklog
        '
        Me.tsmiCleanupBacklog.Name = "tsmiCleanupBacklog"
        Me.tsmiCleanupBacklog.Size = New System.Drawing.Size(212, 22)
        Me.tsmiCleanupBacklog.Text = "Cleanup Backlog"
        '
        'tbBacklogReasons
        '
        Me.tbBacklogReasons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbBacklogReasons.Location = New System.Drawing.Point(3, 235)
        Me.tbBacklogReasons.Multiline = True
        Me.tbBacklogReasons.Name = "tbBacklogReasons"
        Me.tbBacklogReasons.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbBacklogReasons.Size = New System.Drawing.Size(410, 74)
        Me.tbBacklogReasons.TabIndex = 2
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
        Me.Panel1.Controls.Add(Me.btRestore)
        Me.Panel1.Controls.Add(Me.btCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 425)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(651, 35)
        Me.Panel1.TabIndex = 2
        '
        'btRestore
        '
        Me.btRestore.Location = New System.Drawing.Point(274, 5)
        Me.btRestore.Name = "btRestore"
        Me.btRestore.Size = New System.Drawing.Size(75, 23)
        Me.btRestore.TabIndex = 4
        Me.btRestore.Text = "Restore"
        Me.btRestore.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(378, 5)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 1
        Me.btCancel.Text = "Back"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'flpSections
        '
        Me.flpSections.AutoScroll = True
        Me.flpSections.BackColor = System.Drawing.Color.Maroon
        Me.flpSections.Controls.Add(Me.spnBasic)
        Me.flpSections.Controls.Add(Me.spnBacklog)
        Me.flpSections.Controls.Add(Me.spnBackupHistory)
        Me.flpSections.Controls.Add(Me.spnRestore)
        Me.flpSections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpSections.Location = New System.Drawing.Point(0, 28)
        Me.flpSections.Margin = New System.Windows.Forms.Padding(0)
        Me.flpSections.Name = "flpSections"
        Me.flpSections.Size = New System.Drawing.Size(651, 397)
        Me.flpSections.TabIndex = 0
        '
        'spnBackupHistory
        '
        Me.spnBackupHistory.BackColor = System.Drawing.Color.White
        Me.spnBackupHistory.Controls.Add(Me.lbCopyHistory)
        Me.spnBackupHistory.Location = New System.Drawing.Point(3, 639)
        Me.spnBackupHistory.Name = "spnBackupHistory"
        Me.spnBackupHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.spnBackupHistory.Size = New System.Drawing.Size(416, 312)
        Me.spnBackupHistory.TabIndex = 1
        Me.spnBackupHistory.Tag = "Backup history"
        '
        'lbCopyHistory
        '
        Me.lbCopyHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbCopyHistory.FormattingEnabled = True
        Me.lbCopyHistory.HorizontalScrollbar = True
        Me.lbCopyHistory.Location = New System.Drawing.Point(3, 3)
        Me.lbCopyHistory.Name = "lbCopyHistory"
        Me.lbCopyHistory.Size = New System.Drawing.Size(410, 303)
        Me.lbCopyHistory.TabIndex = 1
        '
        'spnRestore
        '
        Me.spnRestore.BackColor = System.Drawing.Color.White
        Me.spnRestore.Controls.Add(Me.FileRestorer1)
        Me.spnRestore.Location = New System.Drawing.Point(3, 957)
        Me.spnRestore.Name = "spnRestore"
        Me.spnRestore.Size = New System.Drawing.Size(416, 312)
        Me.spnRestore.TabIndex = 2
        Me.spnRestore.Tag = "Specify the file(s) you which to restore:"
        '
        'FileRestorer1
        '
        Me.FileRestorer1.BackColor = System.Drawing.Color.White
        Me.FileRestorer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileRestorer1.Location = New System.Drawing.Point(0, 0)
        Me.FileRestorer1.Name = "FileRestorer1"
        Me.FileRestorer1.Size = New System.Drawing.Size(416, 312)
        Me.FileRestorer1.TabIndex = 0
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
        Me.ilSettingsSections.Images.SetKeyName(0, "")
        Me.ilSettingsSections.Images.SetKeyName(1, "Tools.ico")
        Me.ilSettingsSections.Images.SetKeyName(2, "File2.ico")
        Me.ilSettingsSections.Images.SetKeyName(3, "FilesAll.ico")
        '
        'TaskInfo
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "TaskInfo"
        Me.Size = New System.Drawing.Size(801, 460)
        Me.Tag = "Manage the general settings of <%APPNAME%>"
        Me.spnBasic.ResumeLayout(False)
        Me.spnBasic.PerformLayout()
        Me.spnBacklog.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.cmsBackLog.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.flpSections.ResumeLayout(False)
        Me.spnBackupHistory.ResumeLayout(False)
        Me.spnRestore.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spnBasic As System.Windows.Forms.Panel
    Friend WithEvents spnBacklog As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents flpSections As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tvSettings As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents ilSettingsSections As System.Windows.Forms.ImageList
    Friend WithEvents lvBackLog As System.Windows.Forms.ListView
    Friend WithEvents tbBacklogReasons As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbDescription As System.Windows.Forms.Label
    Friend WithEvents lbTarget As System.Windows.Forms.Label
    Friend WithEvents lbSource As System.Windows.Forms.Label
    Friend WithEvents lbType As System.Windows.Forms.Label
    Friend WithEvents lbTaskName As System.Windows.Forms.Label
    Friend WithEvents cmsBackLog As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiProcessBacklogNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiCleanupBacklog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents spnBackupHistory As System.Windows.Forms.Panel
    Friend WithEvents lbCopyHistory As System.Windows.Forms.ListBox
    Friend WithEvents phSettingsSection As Solnenor.pageHeader
    Friend WithEvents lbPreserveDirs As System.Windows.Forms.Label
    Friend WithEvents lbPresDirText As System.Windows.Forms.Label
    Friend WithEvents spnRestore As System.Windows.Forms.Panel
    Friend WithEvents FileRestorer1 As Solnenor.FileRestorer
    Friend WithEvents btRestore As System.Windows.Forms.Button
    Friend WithEvents chBacklog As System.Windows.Forms.ColumnHeader
    Friend WithEvents DetailsOnThisBacklogFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
End Class
