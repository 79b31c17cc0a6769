Imports BlueActivity.Controls

Partial Class TaskConfigurator
    Inherits WorkSpace

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Available types", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("General Task", 0)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Favorites"}, 2, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, Nothing)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Ftp", 1)
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Type", 1, 1)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Name", 2, 2)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("", 5, 5)
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General", -2, -2, New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Locations", 3, 3)
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Filter", 2, 2)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("File Versioning", 4, 4)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("File Monitoring", 3, 3)
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("", 5, 5)
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Files", New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Settings", 1, 1)
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("", 5, 5)
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Remote", New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode12})
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Group", 3, 3)
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Scheduling", 1, 1)
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Additional", New System.Windows.Forms.TreeNode() {TreeNode14, TreeNode15})
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Messages", 4, 4)
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Task Status", New System.Windows.Forms.TreeNode() {TreeNode17})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaskConfigurator))
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Errors (0)")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Target does not exist")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Startup mode = manual")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Warnings (2)", New System.Windows.Forms.TreeNode() {TreeNode20, TreeNode21})
        Dim Node45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[+] *.*")
        Dim Node44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[ - ] *.tmp; *.bak")
        Dim Node43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node5")
        Dim Node46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("doc", New System.Windows.Forms.TreeNode() {Node43})
        Dim Node48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("\", New System.Windows.Forms.TreeNode() {Node45, Node44, Node46})
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.tvOptionsTree = New System.Windows.Forms.TreeView
        Me.ilTaskSections = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.phTaskSection = New Solnenor.pageHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btSave = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.taskFlowPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.ptnTaskType = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.cbTaskMode = New System.Windows.Forms.ComboBox
        Me.lvTypes = New System.Windows.Forms.ListView
        Me.ilTypes = New System.Windows.Forms.ImageList(Me.components)
        Me.ptnTaskName = New System.Windows.Forms.Panel
        Me.tbDescription = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbTaskName = New System.Windows.Forms.TextBox
        Me.lTaskName = New System.Windows.Forms.Label
        Me.ptnSourceTarget = New System.Windows.Forms.Panel
        Me.lEvaluate = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbDriveType = New System.Windows.Forms.Label
        Me.tbSourcePath = New System.Windows.Forms.TextBox
        Me.tbTargetPath = New System.Windows.Forms.TextBox
        Me.btBrowseSource = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.btBrowseTarget = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.ptnSourceTargetAdv1 = New System.Windows.Forms.Panel
        Me.cbOnlyCopyIfNewer = New System.Windows.Forms.CheckBox
        Me.cbValidateTarget = New System.Windows.Forms.CheckBox
        Me.cbPreserveDirStruct = New System.Windows.Forms.CheckBox
        Me.ptnFileVersioning = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbNrOfVersions = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbDoVersioning = New System.Windows.Forms.CheckBox
        Me.ptnRemoteAccess = New System.Windows.Forms.Panel
        Me.tbRemotePassword = New System.Windows.Forms.MaskedTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.tbRemoteUser = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tbRemotePort = New System.Windows.Forms.TextBox
        Me.tbRemoteAddress = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.btRemoteTest = New System.Windows.Forms.Button
        Me.ptnRemoteAccessAdv1 = New System.Windows.Forms.Panel
        Me.cbKeepAlive = New System.Windows.Forms.CheckBox
        Me.ptnFilters = New System.Windows.Forms.Panel
        Me.FilterConfigurator1 = New Solnenor.FilterConfigurator
        Me.ptnScheduling = New System.Windows.Forms.Panel
        Me.tbBufferDelay = New System.Windows.Forms.TextBox
        Me.lBacklogDelay1 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cbBuffered = New System.Windows.Forms.CheckBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.lvShedules = New System.Windows.Forms.ListView
        Me.chday = New System.Windows.Forms.ColumnHeader
        Me.chhour = New System.Windows.Forms.ColumnHeader
        Me.chType = New System.Windows.Forms.ColumnHeader
        Me.cbStartup = New System.Windows.Forms.ComboBox
        Me.lStartup = New System.Windows.Forms.Label
        Me.ptnFileMonitor = New System.Windows.Forms.Panel
        Me.cbfLastWrite = New System.Windows.Forms.CheckBox
        Me.cbfFileSize = New System.Windows.Forms.CheckBox
        Me.cbfAttributes = New System.Windows.Forms.CheckBox
        Me.cbfDirName = New System.Windows.Forms.CheckBox
        Me.cbfFileName = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.cbProcessDeleteEvents = New System.Windows.Forms.CheckBox
        Me.cbProcessChangeEvents = New System.Windows.Forms.CheckBox
        Me.cbProcessCreateEvents = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbBufferSize = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbBackupDelay = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ptnTaskStatus = New System.Windows.Forms.Panel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.tvErrors = New System.Windows.Forms.TreeView
        Me.ilTaskStatusImages = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lbTaskStatus = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ptnGroupSetter = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.tbNewGroup = New System.Windows.Forms.Button
        Me.lbGroupNames = New System.Windows.Forms.ListBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ilCheckBoxes = New System.Windows.Forms.ImageList(Me.components)
        Me.cmsIncludeMasks = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddMaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteMaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorWithAlpha3 = New BlueActivity.Controls.ColorWithAlpha
        Me.ColorWithAlpha4 = New BlueActivity.Controls.ColorWithAlpha
        Me.ColorWithAlpha1 = New BlueActivity.Controls.ColorWithAlpha
        Me.ColorWithAlpha2 = New BlueActivity.Controls.ColorWithAlpha
        Me.ilAutoHelp = New System.Windows.Forms.ImageList(Me.components)
        Me.SourceBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.ttConfigValidator = New System.Windows.Forms.ToolTip(Me.components)
        Me.TargetBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.Button2 = New System.Windows.Forms.Button
        Me.PageHeader5 = New Solnenor.pageHeader
        Me.TreeView2 = New System.Windows.Forms.TreeView
        Me.ilStateImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ilTaskMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.bgwDriveTypeDetector = New System.ComponentModel.BackgroundWorker
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.taskFlowPanel.SuspendLayout()
        Me.ptnTaskType.SuspendLayout()
        Me.ptnTaskName.SuspendLayout()
        Me.ptnSourceTarget.SuspendLayout()
        Me.ptnSourceTargetAdv1.SuspendLayout()
        Me.ptnFileVersioning.SuspendLayout()
        Me.ptnRemoteAccess.SuspendLayout()
        Me.ptnRemoteAccessAdv1.SuspendLayout()
        Me.ptnFilters.SuspendLayout()
        Me.ptnScheduling.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ptnFileMonitor.SuspendLayout()
        Me.ptnTaskStatus.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ptnGroupSetter.SuspendLayout()
        Me.cmsIncludeMasks.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.tvOptionsTree, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(900, 976)
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'tvOptionsTree
        '
        Me.tvOptionsTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvOptionsTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvOptionsTree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvOptionsTree.FullRowSelect = True
        Me.tvOptionsTree.HideSelection = False
        Me.tvOptionsTree.ImageIndex = 0
        Me.tvOptionsTree.ImageList = Me.ilTaskSections
        Me.tvOptionsTree.Indent = 15
        Me.tvOptionsTree.ItemHeight = 18
        Me.tvOptionsTree.Location = New System.Drawing.Point(3, 3)
        Me.tvOptionsTree.Name = "tvOptionsTree"
        TreeNode1.ImageIndex = 1
        TreeNode1.Name = "nTaskType"
        TreeNode1.SelectedImageIndex = 1
        TreeNode1.Text = "Type"
        TreeNode2.ImageIndex = 2
        TreeNode2.Name = "nTaskName"
        TreeNode2.SelectedImageIndex = 2
        TreeNode2.Text = "Name"
        TreeNode3.ImageIndex = 5
        TreeNode3.Name = "nSpacer"
        TreeNode3.SelectedImageIndex = 5
        TreeNode3.Text = ""
        TreeNode4.ImageIndex = -2
        TreeNode4.Name = "nGeneral"
        TreeNode4.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode4.SelectedImageIndex = -2
        TreeNode4.Text = "General"
        TreeNode5.ImageIndex = 3
        TreeNode5.Name = "nSourceTarget"
        TreeNode5.SelectedImageIndex = 3
        TreeNode5.Text = "Locations"
        TreeNode6.ImageIndex = 2
        TreeNode6.Name = "nFilters"
        TreeNode6.SelectedImageIndex = 2
        TreeNode6.Text = "Filter"
        TreeNode7.ImageIndex = 4
        TreeNode7.Name = "nVersioning"
        TreeNode7.SelectedImageIndex = 4
        TreeNode7.Text = "File Versioning"
        TreeNode8.ImageIndex = 3
        TreeNode8.Name = "nFileMonitor"
        TreeNode8.SelectedImageIndex = 3
        TreeNode8.Text = "File Monitoring"
        TreeNode9.ImageIndex = 5
        TreeNode9.Name = "nSpacer2"
        TreeNode9.SelectedImageIndex = 5
        TreeNode9.Text = ""
        TreeNode10.Name = "nFiles"
        TreeNode10.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode10.Text = "Files"
        TreeNode11.ImageIndex = 1
        TreeNode11.Name = "nRemoteAccess"
        TreeNode11.SelectedImageIndex = 1
        TreeNode11.Text = "Settings"
        TreeNode12.ImageIndex = 5
        TreeNode12.Name = "nSapcer2"
        TreeNode12.SelectedImageIndex = 5
        TreeNode12.Text = ""
        TreeNode13.ImageIndex = -2
        TreeNode13.Name = "nRemote"
        TreeNode13.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode13.Text = "Remote"
        TreeNode14.ImageIndex = 3
        TreeNode14.Name = "nGroupSetter"
        TreeNode14.SelectedImageIndex = 3
        TreeNode14.Text = "Group"
        TreeNode15.ImageIndex = 1
        TreeNode15.Name = "nScheduling"
        TreeNode15.SelectedImageIndex = 1
        TreeNode15.Text = "Scheduling"
        TreeNode16.ImageIndex = -2
        TreeNode16.Name = "nAdditional"
        TreeNode16.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode16.Text = "Additional"
        TreeNode17.ImageIndex = 4
        TreeNode17.Name = "nTaskStatus"
        TreeNode17.SelectedImageIndex = 4
        TreeNode17.Text = "Messages"
        TreeNode18.Name = "nStatus"
        TreeNode18.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode18.Text = "Task Status"
        Me.tvOptionsTree.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode10, TreeNode13, TreeNode16, TreeNode18})
        Me.tvOptionsTree.SelectedImageIndex = 0
        Me.tvOptionsTree.ShowLines = False
        Me.tvOptionsTree.ShowRootLines = False
        Me.tvOptionsTree.Size = New System.Drawing.Size(144, 970)
        Me.tvOptionsTree.TabIndex = 3
        '
        'ilTaskSections
        '
        Me.ilTaskSections.ImageStream = CType(resources.GetObject("ilTaskSections.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilTaskSections.TransparentColor = System.Drawing.Color.Transparent
        Me.ilTaskSections.Images.SetKeyName(0, "forward.png")
        Me.ilTaskSections.Images.SetKeyName(1, "globe.png")
        Me.ilTaskSections.Images.SetKeyName(2, "file_edit.png")
        Me.ilTaskSections.Images.SetKeyName(3, "Folder.ico")
        Me.ilTaskSections.Images.SetKeyName(4, "AddFilter.ico")
        Me.ilTaskSections.Images.SetKeyName(5, "connect.png")
        Me.ilTaskSections.Images.SetKeyName(6, "window_horizontal.png")
        Me.ilTaskSections.Images.SetKeyName(7, "file_copy.png")
        Me.ilTaskSections.Images.SetKeyName(8, "filefind.png")
        Me.ilTaskSections.Images.SetKeyName(9, "time.png")
        Me.ilTaskSections.Images.SetKeyName(10, "warning.ico")
        Me.ilTaskSections.Images.SetKeyName(11, "bullet ball glass green.ico")
        Me.ilTaskSections.Images.SetKeyName(12, "misc-blue.png")
        Me.ilTaskSections.Images.SetKeyName(13, "button-green.png")
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.phTaskSection, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.taskFlowPanel, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(150, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(750, 976)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'phTaskSection
        '
        Me.phTaskSection.BackColor = System.Drawing.Color.Transparent
        Me.phTaskSection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.phTaskSection.image = Nothing
        Me.phTaskSection.Location = New System.Drawing.Point(0, 0)
        Me.phTaskSection.Margin = New System.Windows.Forms.Padding(0)
        Me.phTaskSection.Name = "phTaskSection"
        Me.phTaskSection.Padding = New System.Windows.Forms.Padding(2, 0, 2, 1)
        Me.phTaskSection.Size = New System.Drawing.Size(750, 28)
        Me.phTaskSection.TabIndex = 3
        Me.phTaskSection.title = "Label"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btSave)
        Me.Panel1.Controls.Add(Me.btCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 941)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(750, 35)
        Me.Panel1.TabIndex = 2
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(120, 6)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(75, 23)
        Me.btSave.TabIndex = 0
        Me.btSave.Text = "&Save"
        Me.btSave.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(220, 6)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 1
        Me.btCancel.Text = "&Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'taskFlowPanel
        '
        Me.taskFlowPanel.AutoScroll = True
        Me.taskFlowPanel.BackColor = System.Drawing.Color.DimGray
        Me.taskFlowPanel.Controls.Add(Me.ptnTaskType)
        Me.taskFlowPanel.Controls.Add(Me.ptnTaskName)
        Me.taskFlowPanel.Controls.Add(Me.ptnSourceTarget)
        Me.taskFlowPanel.Controls.Add(Me.ptnSourceTargetAdv1)
        Me.taskFlowPanel.Controls.Add(Me.ptnFileVersioning)
        Me.taskFlowPanel.Controls.Add(Me.ptnRemoteAccess)
        Me.taskFlowPanel.Controls.Add(Me.ptnRemoteAccessAdv1)
        Me.taskFlowPanel.Controls.Add(Me.ptnFilters)
        Me.taskFlowPanel.Controls.Add(Me.ptnScheduling)
        Me.taskFlowPanel.Controls.Add(Me.ptnFileMonitor)
        Me.taskFlowPanel.Controls.Add(Me.ptnTaskStatus)
        Me.taskFlowPanel.Controls.Add(Me.ptnGroupSetter)
        Me.taskFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.taskFlowPanel.Location = New System.Drawing.Point(0, 28)
        Me.taskFlowPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.taskFlowPanel.Name = "taskFlowPanel"
        Me.taskFlowPanel.Size = New System.Drawing.Size(750, 913)
        Me.taskFlowPanel.TabIndex = 1
        '
        'ptnTaskType
        '
        Me.ptnTaskType.BackColor = System.Drawing.Color.White
        Me.ptnTaskType.Controls.Add(Me.Label10)
        Me.ptnTaskType.Controls.Add(Me.cbTaskMode)
        Me.ptnTaskType.Controls.Add(Me.lvTypes)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnTaskType, True)
        Me.ptnTaskType.Location = New System.Drawing.Point(3, 3)
        Me.ptnTaskType.Name = "ptnTaskType"
        Me.ptnTaskType.Size = New System.Drawing.Size(420, 169)
        Me.ptnTaskType.TabIndex = 2
        Me.ptnTaskType.Tag = "Select a task type"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 131)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Task mode"
        '
        'cbTaskMode
        '
        Me.cbTaskMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTaskMode.FormattingEnabled = True
        Me.cbTaskMode.Items.AddRange(New Object() {"Standard", "Advanced"})
        Me.cbTaskMode.Location = New System.Drawing.Point(99, 128)
        Me.cbTaskMode.Name = "cbTaskMode"
        Me.cbTaskMode.Size = New System.Drawing.Size(121, 21)
        Me.cbTaskMode.TabIndex = 2
        '
        'lvTypes
        '
        Me.lvTypes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvTypes.CheckBoxes = True
        Me.lvTypes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lvTypes.GridLines = True
        ListViewGroup1.Header = "Available types"
        ListViewGroup1.Name = "ListViewGroup1"
        Me.lvTypes.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1})
        Me.lvTypes.HideSelection = False
        ListViewItem1.Checked = True
        ListViewItem1.Group = ListViewGroup1
        ListViewItem1.StateImageIndex = 1
        ListViewItem1.Tag = "GENERAL"
        ListViewItem1.ToolTipText = "Make a new backup task"
        ListViewItem2.Group = ListViewGroup1
        ListViewItem2.StateImageIndex = 0
        ListViewItem2.Tag = "FAVORITES"
        ListViewItem2.ToolTipText = "Backup my favorites"
        ListViewItem3.Group = ListViewGroup1
        ListViewItem3.StateImageIndex = 0
        ListViewItem3.Tag = "FTP"
        ListViewItem3.ToolTipText = "Backup to FTP location"
        Me.lvTypes.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3})
        Me.lvTypes.LargeImageList = Me.ilTypes
        Me.lvTypes.Location = New System.Drawing.Point(0, 0)
        Me.lvTypes.MultiSelect = False
        Me.lvTypes.Name = "lvTypes"
        Me.lvTypes.ShowItemToolTips = True
        Me.lvTypes.Size = New System.Drawing.Size(420, 122)
        Me.lvTypes.TabIndex = 1
        Me.lvTypes.UseCompatibleStateImageBehavior = False
        '
        'ilTypes
        '
        Me.ilTypes.ImageStream = CType(resources.GetObject("ilTypes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilTypes.TransparentColor = System.Drawing.Color.Transparent
        Me.ilTypes.Images.SetKeyName(0, "NewTask.ico")
        Me.ilTypes.Images.SetKeyName(1, "rasdlg_dll_Ico36_ico_Ico1.ico")
        Me.ilTypes.Images.SetKeyName(2, "shell32_dll_Ico665_ico_Ico1.ico")
        Me.ilTypes.Images.SetKeyName(3, "secured network.ico")
        '
        'ptnTaskName
        '
        Me.ptnTaskName.BackColor = System.Drawing.Color.White
        Me.ptnTaskName.Controls.Add(Me.tbDescription)
        Me.ptnTaskName.Controls.Add(Me.Label1)
        Me.ptnTaskName.Controls.Add(Me.tbTaskName)
        Me.ptnTaskName.Controls.Add(Me.lTaskName)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnTaskName, True)
        Me.ptnTaskName.Location = New System.Drawing.Point(3, 178)
        Me.ptnTaskName.Name = "ptnTaskName"
        Me.ptnTaskName.Size = New System.Drawing.Size(420, 233)
        Me.ptnTaskName.TabIndex = 0
        Me.ptnTaskName.Tag = "Specify the name of the task"
        '
        'tbDescription
        '
        Me.tbDescription.Location = New System.Drawing.Point(76, 70)
        Me.tbDescription.Multiline = True
        Me.tbDescription.Name = "tbDescription"
        Me.tbDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbDescription.Size = New System.Drawing.Size(329, 132)
        Me.tbDescription.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 19)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Description"
        '
        'tbTaskName
        '
        Me.tbTaskName.Location = New System.Drawing.Point(76, 38)
        Me.tbTaskName.MaxLength = 32
        Me.tbTaskName.Name = "tbTaskName"
        Me.tbTaskName.Size = New System.Drawing.Size(329, 20)
        Me.tbTaskName.TabIndex = 2
        Me.tbTaskName.Tag = "hello"
        '
        'lTaskName
        '
        Me.lTaskName.BackColor = System.Drawing.Color.Transparent
        Me.lTaskName.Location = New System.Drawing.Point(12, 41)
        Me.lTaskName.Name = "lTaskName"
        Me.lTaskName.Size = New System.Drawing.Size(72, 16)
        Me.lTaskName.TabIndex = 1
        Me.lTaskName.Text = "Name"
        '
        'ptnSourceTarget
        '
        Me.ptnSourceTarget.BackColor = System.Drawing.Color.White
        Me.ptnSourceTarget.Controls.Add(Me.lEvaluate)
        Me.ptnSourceTarget.Controls.Add(Me.Label2)
        Me.ptnSourceTarget.Controls.Add(Me.lbDriveType)
        Me.ptnSourceTarget.Controls.Add(Me.tbSourcePath)
        Me.ptnSourceTarget.Controls.Add(Me.tbTargetPath)
        Me.ptnSourceTarget.Controls.Add(Me.btBrowseSource)
        Me.ptnSourceTarget.Controls.Add(Me.Label3)
        Me.ptnSourceTarget.Controls.Add(Me.btBrowseTarget)
        Me.ptnSourceTarget.Controls.Add(Me.Label9)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnSourceTarget, True)
        Me.ptnSourceTarget.Location = New System.Drawing.Point(3, 417)
        Me.ptnSourceTarget.Name = "ptnSourceTarget"
        Me.ptnSourceTarget.Size = New System.Drawing.Size(420, 149)
        Me.ptnSourceTarget.TabIndex = 4
        Me.ptnSourceTarget.Tag = "Specify source and target locations"
        '
        'lEvaluate
        '
        Me.lEvaluate.AutoSize = True
        Me.lEvaluate.Location = New System.Drawing.Point(257, 113)
        Me.lEvaluate.Name = "lEvaluate"
        Me.lEvaluate.Size = New System.Drawing.Size(49, 13)
        Me.lEvaluate.TabIndex = 22
        Me.lEvaluate.TabStop = True
        Me.lEvaluate.Text = "Evaluate"
        Me.ttConfigValidator.SetToolTip(Me.lEvaluate, "Evaluates the expression")
        Me.lEvaluate.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Source"
        '
        'lbDriveType
        '
        Me.lbDriveType.AutoSize = True
        Me.lbDriveType.Location = New System.Drawing.Point(82, 113)
        Me.lbDriveType.Name = "lbDriveType"
        Me.lbDriveType.Size = New System.Drawing.Size(53, 13)
        Me.lbDriveType.TabIndex = 21
        Me.lbDriveType.Text = "Unknown"
        '
        'tbSourcePath
        '
        Me.tbSourcePath.Location = New System.Drawing.Point(84, 49)
        Me.tbSourcePath.Name = "tbSourcePath"
        Me.tbSourcePath.Size = New System.Drawing.Size(224, 20)
        Me.tbSourcePath.TabIndex = 6
        '
        'tbTargetPath
        '
        Me.tbTargetPath.Location = New System.Drawing.Point(84, 87)
        Me.tbTargetPath.Name = "tbTargetPath"
        Me.tbTargetPath.Size = New System.Drawing.Size(224, 20)
        Me.tbTargetPath.TabIndex = 8
        '
        'btBrowseSource
        '
        Me.btBrowseSource.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btBrowseSource.Location = New System.Drawing.Point(314, 49)
        Me.btBrowseSource.Name = "btBrowseSource"
        Me.btBrowseSource.Size = New System.Drawing.Size(75, 23)
        Me.btBrowseSource.TabIndex = 10
        Me.btBrowseSource.Text = "Browse"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Target"
        '
        'btBrowseTarget
        '
        Me.btBrowseTarget.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btBrowseTarget.Location = New System.Drawing.Point(314, 85)
        Me.btBrowseTarget.Name = "btBrowseTarget"
        Me.btBrowseTarget.Size = New System.Drawing.Size(75, 23)
        Me.btBrowseTarget.TabIndex = 11
        Me.btBrowseTarget.Text = "Browse"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Target Type"
        '
        'ptnSourceTargetAdv1
        '
        Me.ptnSourceTargetAdv1.BackColor = System.Drawing.Color.White
        Me.ptnSourceTargetAdv1.Controls.Add(Me.cbOnlyCopyIfNewer)
        Me.ptnSourceTargetAdv1.Controls.Add(Me.cbValidateTarget)
        Me.ptnSourceTargetAdv1.Controls.Add(Me.cbPreserveDirStruct)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnSourceTargetAdv1, True)
        Me.ptnSourceTargetAdv1.Location = New System.Drawing.Point(3, 572)
        Me.ptnSourceTargetAdv1.Name = "ptnSourceTargetAdv1"
        Me.ptnSourceTargetAdv1.Size = New System.Drawing.Size(420, 101)
        Me.ptnSourceTargetAdv1.TabIndex = 6
        '
        'cbOnlyCopyIfNewer
        '
        Me.cbOnlyCopyIfNewer.AutoSize = True
        Me.cbOnlyCopyIfNewer.Location = New System.Drawing.Point(80, 41)
        Me.cbOnlyCopyIfNewer.Name = "cbOnlyCopyIfNewer"
        Me.cbOnlyCopyIfNewer.Size = New System.Drawing.Size(115, 17)
        Me.cbOnlyCopyIfNewer.TabIndex = 29
        Me.cbOnlyCopyIfNewer.Text = "Verify change date"
        Me.ttConfigValidator.SetToolTip(Me.cbOnlyCopyIfNewer, "Copy source only if it is newer than target (for faster ""copy all"")")
        Me.cbOnlyCopyIfNewer.UseVisualStyleBackColor = True
        '
        'cbValidateTarget
        '
        Me.cbValidateTarget.AutoSize = True
        Me.cbValidateTarget.Checked = True
        Me.cbValidateTarget.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbValidateTarget.Location = New System.Drawing.Point(80, 21)
        Me.cbValidateTarget.Name = "cbValidateTarget"
        Me.cbValidateTarget.Size = New System.Drawing.Size(98, 17)
        Me.cbValidateTarget.TabIndex = 28
        Me.cbValidateTarget.Text = "Validate Target"
        Me.ttConfigValidator.SetToolTip(Me.cbValidateTarget, "Make sure that the target is actually the one you want. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For example, b" & _
                "e sure that it is your USB Memory key that is attached and not the one of a col" & _
                "league or friend.")
        Me.cbValidateTarget.UseVisualStyleBackColor = True
        '
        'cbPreserveDirStruct
        '
        Me.cbPreserveDirStruct.AutoSize = True
        Me.cbPreserveDirStruct.Location = New System.Drawing.Point(80, 61)
        Me.cbPreserveDirStruct.Name = "cbPreserveDirStruct"
        Me.cbPreserveDirStruct.Size = New System.Drawing.Size(155, 17)
        Me.cbPreserveDirStruct.TabIndex = 30
        Me.cbPreserveDirStruct.Text = "Preserve directory structure"
        Me.ttConfigValidator.SetToolTip(Me.cbPreserveDirStruct, resources.GetString("cbPreserveDirStruct.ToolTip"))
        Me.cbPreserveDirStruct.UseVisualStyleBackColor = True
        '
        'ptnFileVersioning
        '
        Me.ptnFileVersioning.BackColor = System.Drawing.Color.White
        Me.ptnFileVersioning.Controls.Add(Me.Label8)
        Me.ptnFileVersioning.Controls.Add(Me.tbNrOfVersions)
        Me.ptnFileVersioning.Controls.Add(Me.Label4)
        Me.ptnFileVersioning.Controls.Add(Me.cbDoVersioning)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnFileVersioning, True)
        Me.ptnFileVersioning.Location = New System.Drawing.Point(3, 679)
        Me.ptnFileVersioning.Name = "ptnFileVersioning"
        Me.ptnFileVersioning.Size = New System.Drawing.Size(420, 106)
        Me.ptnFileVersioning.TabIndex = 26
        Me.ptnFileVersioning.Tag = "Specify the file versioning settings"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(198, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 16)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "versions"
        '
        'tbNrOfVersions
        '
        Me.tbNrOfVersions.Location = New System.Drawing.Point(142, 67)
        Me.tbNrOfVersions.Name = "tbNrOfVersions"
        Me.tbNrOfVersions.Size = New System.Drawing.Size(50, 20)
        Me.tbNrOfVersions.TabIndex = 33
        Me.tbNrOfVersions.Text = "3"
        Me.tbNrOfVersions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(104, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Keep "
        '
        'cbDoVersioning
        '
        Me.cbDoVersioning.AutoSize = True
        Me.cbDoVersioning.Location = New System.Drawing.Point(82, 44)
        Me.cbDoVersioning.Name = "cbDoVersioning"
        Me.cbDoVersioning.Size = New System.Drawing.Size(110, 17)
        Me.cbDoVersioning.TabIndex = 27
        Me.cbDoVersioning.Text = "Enable versioning"
        Me.cbDoVersioning.UseVisualStyleBackColor = True
        '
        'ptnRemoteAccess
        '
        Me.ptnRemoteAccess.BackColor = System.Drawing.Color.White
        Me.ptnRemoteAccess.Controls.Add(Me.tbRemotePassword)
        Me.ptnRemoteAccess.Controls.Add(Me.Label14)
        Me.ptnRemoteAccess.Controls.Add(Me.tbRemoteUser)
        Me.ptnRemoteAccess.Controls.Add(Me.Label16)
        Me.ptnRemoteAccess.Controls.Add(Me.tbRemotePort)
        Me.ptnRemoteAccess.Controls.Add(Me.tbRemoteAddress)
        Me.ptnRemoteAccess.Controls.Add(Me.Label17)
        Me.ptnRemoteAccess.Controls.Add(Me.Label15)
        Me.ptnRemoteAccess.Controls.Add(Me.btRemoteTest)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnRemoteAccess, True)
        Me.ptnRemoteAccess.Location = New System.Drawing.Point(3, 791)
        Me.ptnRemoteAccess.Name = "ptnRemoteAccess"
        Me.ptnRemoteAccess.Size = New System.Drawing.Size(420, 162)
        Me.ptnRemoteAccess.TabIndex = 30
        Me.ptnRemoteAccess.Tag = "Specify the ftp account settings"
        '
        'tbRemotePassword
        '
        Me.tbRemotePassword.Location = New System.Drawing.Point(82, 132)
        Me.tbRemotePassword.Name = "tbRemotePassword"
        Me.tbRemotePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbRemotePassword.Size = New System.Drawing.Size(224, 20)
        Me.tbRemotePassword.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(12, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 16)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Address"
        '
        'tbRemoteUser
        '
        Me.tbRemoteUser.Location = New System.Drawing.Point(82, 106)
        Me.tbRemoteUser.Name = "tbRemoteUser"
        Me.tbRemoteUser.Size = New System.Drawing.Size(224, 20)
        Me.tbRemoteUser.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(12, 135)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Password"
        '
        'tbRemotePort
        '
        Me.tbRemotePort.Location = New System.Drawing.Point(82, 80)
        Me.tbRemotePort.Name = "tbRemotePort"
        Me.tbRemotePort.Size = New System.Drawing.Size(50, 20)
        Me.tbRemotePort.TabIndex = 6
        Me.tbRemotePort.Text = "21"
        '
        'tbRemoteAddress
        '
        Me.tbRemoteAddress.Location = New System.Drawing.Point(82, 51)
        Me.tbRemoteAddress.Name = "tbRemoteAddress"
        Me.tbRemoteAddress.Size = New System.Drawing.Size(224, 20)
        Me.tbRemoteAddress.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(12, 83)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 16)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Port"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(12, 109)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "User"
        '
        'btRemoteTest
        '
        Me.btRemoteTest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btRemoteTest.Location = New System.Drawing.Point(312, 49)
        Me.btRemoteTest.Name = "btRemoteTest"
        Me.btRemoteTest.Size = New System.Drawing.Size(75, 23)
        Me.btRemoteTest.TabIndex = 11
        Me.btRemoteTest.Text = "&Test"
        '
        'ptnRemoteAccessAdv1
        '
        Me.ptnRemoteAccessAdv1.BackColor = System.Drawing.Color.White
        Me.ptnRemoteAccessAdv1.Controls.Add(Me.cbKeepAlive)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnRemoteAccessAdv1, True)
        Me.ptnRemoteAccessAdv1.Location = New System.Drawing.Point(3, 959)
        Me.ptnRemoteAccessAdv1.Name = "ptnRemoteAccessAdv1"
        Me.ptnRemoteAccessAdv1.Size = New System.Drawing.Size(420, 22)
        Me.ptnRemoteAccessAdv1.TabIndex = 34
        '
        'cbKeepAlive
        '
        Me.cbKeepAlive.AutoSize = True
        Me.cbKeepAlive.Location = New System.Drawing.Point(82, 3)
        Me.cbKeepAlive.Name = "cbKeepAlive"
        Me.cbKeepAlive.Size = New System.Drawing.Size(77, 17)
        Me.cbKeepAlive.TabIndex = 28
        Me.cbKeepAlive.Text = "Keep Alive"
        Me.cbKeepAlive.UseVisualStyleBackColor = True
        '
        'ptnFilters
        '
        Me.ptnFilters.BackColor = System.Drawing.Color.White
        Me.ptnFilters.Controls.Add(Me.FilterConfigurator1)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnFilters, True)
        Me.ptnFilters.Location = New System.Drawing.Point(3, 987)
        Me.ptnFilters.Name = "ptnFilters"
        Me.ptnFilters.Size = New System.Drawing.Size(420, 300)
        Me.ptnFilters.TabIndex = 35
        Me.ptnFilters.Tag = "Specify the filters for this task"
        '
        'FilterConfigurator1
        '
        Me.FilterConfigurator1.BackColor = System.Drawing.Color.White
        Me.FilterConfigurator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterConfigurator1.Location = New System.Drawing.Point(0, 0)
        Me.FilterConfigurator1.Name = "FilterConfigurator1"
        Me.FilterConfigurator1.Size = New System.Drawing.Size(420, 300)
        Me.FilterConfigurator1.sourcePath = Nothing
        Me.FilterConfigurator1.TabIndex = 1
        Me.FilterConfigurator1.Tag = "Specify the task filters"
        Me.FilterConfigurator1.taskName = Nothing
        '
        'ptnScheduling
        '
        Me.ptnScheduling.BackColor = System.Drawing.Color.White
        Me.ptnScheduling.Controls.Add(Me.tbBufferDelay)
        Me.ptnScheduling.Controls.Add(Me.lBacklogDelay1)
        Me.ptnScheduling.Controls.Add(Me.Label19)
        Me.ptnScheduling.Controls.Add(Me.cbBuffered)
        Me.ptnScheduling.Controls.Add(Me.TabControl1)
        Me.ptnScheduling.Controls.Add(Me.cbStartup)
        Me.ptnScheduling.Controls.Add(Me.lStartup)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnScheduling, True)
        Me.ptnScheduling.Location = New System.Drawing.Point(3, 1293)
        Me.ptnScheduling.Name = "ptnScheduling"
        Me.ptnScheduling.Size = New System.Drawing.Size(420, 309)
        Me.ptnScheduling.TabIndex = 36
        Me.ptnScheduling.Tag = "Specify the schedule option"
        '
        'tbBufferDelay
        '
        Me.tbBufferDelay.Location = New System.Drawing.Point(142, 94)
        Me.tbBufferDelay.Name = "tbBufferDelay"
        Me.tbBufferDelay.Size = New System.Drawing.Size(50, 20)
        Me.tbBufferDelay.TabIndex = 36
        Me.tbBufferDelay.Text = "3"
        Me.tbBufferDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lBacklogDelay1
        '
        Me.lBacklogDelay1.BackColor = System.Drawing.Color.Transparent
        Me.lBacklogDelay1.Location = New System.Drawing.Point(114, 97)
        Me.lBacklogDelay1.Name = "lBacklogDelay1"
        Me.lBacklogDelay1.Size = New System.Drawing.Size(24, 16)
        Me.lBacklogDelay1.TabIndex = 34
        Me.lBacklogDelay1.Text = "for"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(198, 97)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 16)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "seconds"
        '
        'cbBuffered
        '
        Me.cbBuffered.AutoSize = True
        Me.cbBuffered.Location = New System.Drawing.Point(95, 77)
        Me.cbBuffered.Name = "cbBuffered"
        Me.cbBuffered.Size = New System.Drawing.Size(110, 17)
        Me.cbBuffered.TabIndex = 33
        Me.cbBuffered.Text = "Delay the backup"
        Me.cbBuffered.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(30, 137)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(357, 135)
        Me.TabControl1.TabIndex = 37
        Me.TabControl1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(349, 109)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(349, 109)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ComboBox3)
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(340, 190)
        Me.Panel2.TabIndex = 0
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.ComboBox3.Location = New System.Drawing.Point(258, 19)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(47, 21)
        Me.ComboBox3.TabIndex = 2
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24"})
        Me.ComboBox2.Location = New System.Drawing.Point(199, 19)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(47, 21)
        Me.ComboBox2.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(245, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "h"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(182, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "at"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(30, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(21, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "On"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday", "any day", "week days", "weekend days"})
        Me.ComboBox1.Location = New System.Drawing.Point(58, 19)
        Me.ComboBox1.MaxDropDownItems = 10
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(58, 49)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Changed only"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(58, 72)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "All files"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lvShedules)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(349, 109)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lvShedules
        '
        Me.lvShedules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chday, Me.chhour, Me.chType})
        Me.lvShedules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvShedules.FullRowSelect = True
        Me.lvShedules.Location = New System.Drawing.Point(3, 3)
        Me.lvShedules.Name = "lvShedules"
        Me.lvShedules.Size = New System.Drawing.Size(343, 103)
        Me.lvShedules.TabIndex = 0
        Me.lvShedules.UseCompatibleStateImageBehavior = False
        Me.lvShedules.View = System.Windows.Forms.View.Details
        '
        'chday
        '
        Me.chday.Text = "Day"
        Me.chday.Width = 120
        '
        'chhour
        '
        Me.chhour.Text = "Hour"
        '
        'chType
        '
        Me.chType.Text = "Type"
        '
        'cbStartup
        '
        Me.cbStartup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStartup.Items.AddRange(New Object() {"Automatic", "Manual", "Backlog Only"})
        Me.cbStartup.Location = New System.Drawing.Point(95, 33)
        Me.cbStartup.Name = "cbStartup"
        Me.cbStartup.Size = New System.Drawing.Size(125, 21)
        Me.cbStartup.TabIndex = 6
        '
        'lStartup
        '
        Me.lStartup.BackColor = System.Drawing.Color.Transparent
        Me.lStartup.Location = New System.Drawing.Point(37, 36)
        Me.lStartup.Name = "lStartup"
        Me.lStartup.Size = New System.Drawing.Size(56, 18)
        Me.lStartup.TabIndex = 7
        Me.lStartup.Text = "Startup"
        '
        'ptnFileMonitor
        '
        Me.ptnFileMonitor.BackColor = System.Drawing.Color.White
        Me.ptnFileMonitor.Controls.Add(Me.cbfLastWrite)
        Me.ptnFileMonitor.Controls.Add(Me.cbfFileSize)
        Me.ptnFileMonitor.Controls.Add(Me.cbfAttributes)
        Me.ptnFileMonitor.Controls.Add(Me.cbfDirName)
        Me.ptnFileMonitor.Controls.Add(Me.cbfFileName)
        Me.ptnFileMonitor.Controls.Add(Me.Label23)
        Me.ptnFileMonitor.Controls.Add(Me.Label22)
        Me.ptnFileMonitor.Controls.Add(Me.cbProcessDeleteEvents)
        Me.ptnFileMonitor.Controls.Add(Me.cbProcessChangeEvents)
        Me.ptnFileMonitor.Controls.Add(Me.cbProcessCreateEvents)
        Me.ptnFileMonitor.Controls.Add(Me.Label7)
        Me.ptnFileMonitor.Controls.Add(Me.cbBufferSize)
        Me.ptnFileMonitor.Controls.Add(Me.Label5)
        Me.ptnFileMonitor.Controls.Add(Me.tbBackupDelay)
        Me.ptnFileMonitor.Controls.Add(Me.Label6)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnFileMonitor, True)
        Me.ptnFileMonitor.Location = New System.Drawing.Point(3, 1608)
        Me.ptnFileMonitor.Name = "ptnFileMonitor"
        Me.ptnFileMonitor.Size = New System.Drawing.Size(420, 232)
        Me.ptnFileMonitor.TabIndex = 37
        Me.ptnFileMonitor.Tag = "Specify the monitoring settings"
        '
        'cbfLastWrite
        '
        Me.cbfLastWrite.AutoSize = True
        Me.cbfLastWrite.Location = New System.Drawing.Point(214, 142)
        Me.cbfLastWrite.Name = "cbfLastWrite"
        Me.cbfLastWrite.Size = New System.Drawing.Size(74, 17)
        Me.cbfLastWrite.TabIndex = 33
        Me.cbfLastWrite.Text = "Last Write"
        Me.cbfLastWrite.UseVisualStyleBackColor = True
        Me.cbfLastWrite.Visible = False
        '
        'cbfFileSize
        '
        Me.cbfFileSize.AutoSize = True
        Me.cbfFileSize.Location = New System.Drawing.Point(214, 96)
        Me.cbfFileSize.Name = "cbfFileSize"
        Me.cbfFileSize.Size = New System.Drawing.Size(65, 17)
        Me.cbfFileSize.TabIndex = 33
        Me.cbfFileSize.Text = "File Size"
        Me.cbfFileSize.UseVisualStyleBackColor = True
        '
        'cbfAttributes
        '
        Me.cbfAttributes.AutoSize = True
        Me.cbfAttributes.Location = New System.Drawing.Point(214, 119)
        Me.cbfAttributes.Name = "cbfAttributes"
        Me.cbfAttributes.Size = New System.Drawing.Size(70, 17)
        Me.cbfAttributes.TabIndex = 33
        Me.cbfAttributes.Text = "Attributes"
        Me.cbfAttributes.UseVisualStyleBackColor = True
        '
        'cbfDirName
        '
        Me.cbfDirName.AutoSize = True
        Me.cbfDirName.Location = New System.Drawing.Point(214, 73)
        Me.cbfDirName.Name = "cbfDirName"
        Me.cbfDirName.Size = New System.Drawing.Size(99, 17)
        Me.cbfDirName.TabIndex = 33
        Me.cbfDirName.Text = "Directory Name"
        Me.cbfDirName.UseVisualStyleBackColor = True
        '
        'cbfFileName
        '
        Me.cbfFileName.AutoSize = True
        Me.cbfFileName.Location = New System.Drawing.Point(214, 50)
        Me.cbfFileName.Name = "cbfFileName"
        Me.cbfFileName.Size = New System.Drawing.Size(73, 17)
        Me.cbfFileName.TabIndex = 33
        Me.cbfFileName.Text = "File Name"
        Me.cbfFileName.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(22, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(56, 13)
        Me.Label23.TabIndex = 32
        Me.Label23.Text = "Process:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(206, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(185, 13)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "In case of change, respond on:"
        '
        'cbProcessDeleteEvents
        '
        Me.cbProcessDeleteEvents.AutoSize = True
        Me.cbProcessDeleteEvents.Location = New System.Drawing.Point(30, 96)
        Me.cbProcessDeleteEvents.Name = "cbProcessDeleteEvents"
        Me.cbProcessDeleteEvents.Size = New System.Drawing.Size(93, 17)
        Me.cbProcessDeleteEvents.TabIndex = 30
        Me.cbProcessDeleteEvents.Text = "Delete Events"
        Me.cbProcessDeleteEvents.UseVisualStyleBackColor = True
        '
        'cbProcessChangeEvents
        '
        Me.cbProcessChangeEvents.AutoSize = True
        Me.cbProcessChangeEvents.Location = New System.Drawing.Point(30, 73)
        Me.cbProcessChangeEvents.Name = "cbProcessChangeEvents"
        Me.cbProcessChangeEvents.Size = New System.Drawing.Size(99, 17)
        Me.cbProcessChangeEvents.TabIndex = 29
        Me.cbProcessChangeEvents.Text = "Change Events"
        Me.cbProcessChangeEvents.UseVisualStyleBackColor = True
        '
        'cbProcessCreateEvents
        '
        Me.cbProcessCreateEvents.AutoSize = True
        Me.cbProcessCreateEvents.Location = New System.Drawing.Point(30, 50)
        Me.cbProcessCreateEvents.Name = "cbProcessCreateEvents"
        Me.cbProcessCreateEvents.Size = New System.Drawing.Size(93, 17)
        Me.cbProcessCreateEvents.TabIndex = 28
        Me.cbProcessCreateEvents.Text = "Create Events"
        Me.cbProcessCreateEvents.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(27, 179)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 18)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Buffersize"
        Me.Label7.Visible = False
        '
        'cbBufferSize
        '
        Me.cbBufferSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBufferSize.ForeColor = System.Drawing.Color.Gray
        Me.cbBufferSize.FormattingEnabled = True
        Me.cbBufferSize.Items.AddRange(New Object() {"16 kB", "32 kB", "64 kB", "128 kB", "256 kB"})
        Me.cbBufferSize.Location = New System.Drawing.Point(120, 176)
        Me.cbBufferSize.Name = "cbBufferSize"
        Me.cbBufferSize.Size = New System.Drawing.Size(87, 21)
        Me.cbBufferSize.TabIndex = 24
        Me.cbBufferSize.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(27, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 16)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Backup Delay"
        Me.Label5.Visible = False
        '
        'tbBackupDelay
        '
        Me.tbBackupDelay.ForeColor = System.Drawing.Color.Gray
        Me.tbBackupDelay.Location = New System.Drawing.Point(120, 132)
        Me.tbBackupDelay.Name = "tbBackupDelay"
        Me.tbBackupDelay.Size = New System.Drawing.Size(50, 20)
        Me.tbBackupDelay.TabIndex = 27
        Me.tbBackupDelay.Text = "3"
        Me.tbBackupDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbBackupDelay.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(176, 135)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 16)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "seconds"
        Me.Label6.Visible = False
        '
        'ptnTaskStatus
        '
        Me.ptnTaskStatus.BackColor = System.Drawing.Color.White
        Me.ptnTaskStatus.Controls.Add(Me.TableLayoutPanel1)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnTaskStatus, True)
        Me.ptnTaskStatus.Location = New System.Drawing.Point(3, 1846)
        Me.ptnTaskStatus.Name = "ptnTaskStatus"
        Me.ptnTaskStatus.Size = New System.Drawing.Size(420, 294)
        Me.ptnTaskStatus.TabIndex = 38
        Me.ptnTaskStatus.Tag = "Your task definition contains errors or warnings"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 294)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.tvErrors, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(414, 288)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'tvErrors
        '
        Me.tvErrors.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvErrors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvErrors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvErrors.Location = New System.Drawing.Point(3, 3)
        Me.tvErrors.Name = "tvErrors"
        TreeNode19.Name = "Node0"
        TreeNode19.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode19.StateImageIndex = 0
        TreeNode19.Text = "Errors (0)"
        TreeNode20.ForeColor = System.Drawing.Color.Black
        TreeNode20.Name = "Node2"
        TreeNode20.Text = "Target does not exist"
        TreeNode21.Name = "Node3"
        TreeNode21.Text = "Startup mode = manual"
        TreeNode22.Name = "Node1"
        TreeNode22.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode22.StateImageIndex = 1
        TreeNode22.Text = "Warnings (2)"
        Me.tvErrors.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode19, TreeNode22})
        Me.tvErrors.ShowRootLines = False
        Me.tvErrors.Size = New System.Drawing.Size(248, 282)
        Me.tvErrors.StateImageList = Me.ilTaskStatusImages
        Me.tvErrors.TabIndex = 3
        '
        'ilTaskStatusImages
        '
        Me.ilTaskStatusImages.ImageStream = CType(resources.GetObject("ilTaskStatusImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilTaskStatusImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ilTaskStatusImages.Images.SetKeyName(0, "Error.ico")
        Me.ilTaskStatusImages.Images.SetKeyName(1, "Warning.ico")
        Me.ilTaskStatusImages.Images.SetKeyName(2, "Help.ico")
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbTaskStatus)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(257, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(154, 282)
        Me.Panel3.TabIndex = 4
        '
        'lbTaskStatus
        '
        Me.lbTaskStatus.ForeColor = System.Drawing.Color.Maroon
        Me.lbTaskStatus.Location = New System.Drawing.Point(7, 42)
        Me.lbTaskStatus.Name = "lbTaskStatus"
        Me.lbTaskStatus.Size = New System.Drawing.Size(138, 239)
        Me.lbTaskStatus.TabIndex = 6
        Me.lbTaskStatus.Text = resources.GetString("lbTaskStatus.Text")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Task Status:"
        '
        'ptnGroupSetter
        '
        Me.ptnGroupSetter.BackColor = System.Drawing.Color.White
        Me.ptnGroupSetter.Controls.Add(Me.Label13)
        Me.ptnGroupSetter.Controls.Add(Me.tbNewGroup)
        Me.ptnGroupSetter.Controls.Add(Me.lbGroupNames)
        Me.ptnGroupSetter.Controls.Add(Me.Label12)
        Me.taskFlowPanel.SetFlowBreak(Me.ptnGroupSetter, True)
        Me.ptnGroupSetter.Location = New System.Drawing.Point(3, 2146)
        Me.ptnGroupSetter.Name = "ptnGroupSetter"
        Me.ptnGroupSetter.Size = New System.Drawing.Size(420, 201)
        Me.ptnGroupSetter.TabIndex = 39
        Me.ptnGroupSetter.Tag = "Specify the group to which this task belongs"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Maroon
        Me.Label13.Location = New System.Drawing.Point(233, 41)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(181, 52)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Choose a group for your task." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you want to add a new group then " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "click the ""Manage groups"" button."
        '
        'tbNewGroup
        '
        Me.tbNewGroup.Location = New System.Drawing.Point(236, 117)
        Me.tbNewGroup.Name = "tbNewGroup"
        Me.tbNewGroup.Size = New System.Drawing.Size(93, 23)
        Me.tbNewGroup.TabIndex = 15
        Me.tbNewGroup.Text = "Manage groups"
        Me.tbNewGroup.UseVisualStyleBackColor = True
        '
        'lbGroupNames
        '
        Me.lbGroupNames.FormattingEnabled = True
        Me.lbGroupNames.Location = New System.Drawing.Point(72, 41)
        Me.lbGroupNames.Name = "lbGroupNames"
        Me.lbGroupNames.Size = New System.Drawing.Size(135, 134)
        Me.lbGroupNames.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(12, 41)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Group"
        '
        'ilCheckBoxes
        '
        Me.ilCheckBoxes.ImageStream = CType(resources.GetObject("ilCheckBoxes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilCheckBoxes.TransparentColor = System.Drawing.Color.Transparent
        Me.ilCheckBoxes.Images.SetKeyName(0, "Checked16.bmp")
        Me.ilCheckBoxes.Images.SetKeyName(1, "Unchecked16.bmp")
        '
        'cmsIncludeMasks
        '
        Me.cmsIncludeMasks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddMaskToolStripMenuItem, Me.EditMaskToolStripMenuItem, Me.DeleteMaskToolStripMenuItem})
        Me.cmsIncludeMasks.Name = "cmsIncludeMasks"
        Me.cmsIncludeMasks.Size = New System.Drawing.Size(139, 70)
        '
        'AddMaskToolStripMenuItem
        '
        Me.AddMaskToolStripMenuItem.Name = "AddMaskToolStripMenuItem"
        Me.AddMaskToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.AddMaskToolStripMenuItem.Text = "Add mask"
        '
        'EditMaskToolStripMenuItem
        '
        Me.EditMaskToolStripMenuItem.Name = "EditMaskToolStripMenuItem"
        Me.EditMaskToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.EditMaskToolStripMenuItem.Text = "Edit mask"
        '
        'DeleteMaskToolStripMenuItem
        '
        Me.DeleteMaskToolStripMenuItem.Name = "DeleteMaskToolStripMenuItem"
        Me.DeleteMaskToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.DeleteMaskToolStripMenuItem.Text = "Delete mask"
        '
        'ColorWithAlpha3
        '
        Me.ColorWithAlpha3.Alpha = 255
        Me.ColorWithAlpha3.Color = System.Drawing.SystemColors.Control
        Me.ColorWithAlpha3.Parent = Nothing
        '
        'ColorWithAlpha4
        '
        Me.ColorWithAlpha4.Alpha = 255
        Me.ColorWithAlpha4.Color = System.Drawing.SystemColors.Control
        Me.ColorWithAlpha4.Parent = Nothing
        '
        'ColorWithAlpha1
        '
        Me.ColorWithAlpha1.Alpha = 255
        Me.ColorWithAlpha1.Color = System.Drawing.SystemColors.ControlLightLight
        Me.ColorWithAlpha1.Parent = Nothing
        '
        'ColorWithAlpha2
        '
        Me.ColorWithAlpha2.Alpha = 255
        Me.ColorWithAlpha2.Color = System.Drawing.SystemColors.Control
        Me.ColorWithAlpha2.Parent = Nothing
        '
        'ilAutoHelp
        '
        Me.ilAutoHelp.ImageStream = CType(resources.GetObject("ilAutoHelp.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilAutoHelp.TransparentColor = System.Drawing.Color.Transparent
        Me.ilAutoHelp.Images.SetKeyName(0, "2.ico")
        Me.ilAutoHelp.Images.SetKeyName(1, "Help.ico")
        '
        'ttConfigValidator
        '
        Me.ttConfigValidator.AutoPopDelay = 50000
        Me.ttConfigValidator.InitialDelay = 500
        Me.ttConfigValidator.IsBalloon = True
        Me.ttConfigValidator.ReshowDelay = 100
        Me.ttConfigValidator.ShowAlways = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(7, 29)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(23, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "+"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PageHeader5
        '
        Me.PageHeader5.BackColor = System.Drawing.Color.Transparent
        Me.PageHeader5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PageHeader5.image = Nothing
        Me.PageHeader5.Location = New System.Drawing.Point(0, 0)
        Me.PageHeader5.Margin = New System.Windows.Forms.Padding(0)
        Me.PageHeader5.Name = "PageHeader5"
        Me.PageHeader5.Padding = New System.Windows.Forms.Padding(2)
        Me.PageHeader5.Size = New System.Drawing.Size(440, 28)
        Me.PageHeader5.TabIndex = 1
        Me.PageHeader5.title = "Label"
        '
        'TreeView2
        '
        Me.TreeView2.LineColor = System.Drawing.Color.Empty
        Me.TreeView2.Location = New System.Drawing.Point(36, 29)
        Me.TreeView2.Name = "TreeView2"
        Node45.Name = "Node3"
        Node45.Text = "[+] *.*"
        Node44.Name = "Node4"
        Node44.Text = "[ - ] *.tmp; *.bak"
        Node43.Name = "Node5"
        Node43.Text = "Node5"
        Node46.Name = "Node1"
        Node46.Text = "doc"
        Node48.Name = "Root"
        Node48.Text = "\"
        Node48.ToolTipText = "c:\backup"
        Me.TreeView2.Nodes.AddRange(New System.Windows.Forms.TreeNode() {Node48})
        Me.TreeView2.ShowNodeToolTips = True
        Me.TreeView2.Size = New System.Drawing.Size(174, 210)
        Me.TreeView2.TabIndex = 0
        '
        'ilStateImages
        '
        Me.ilStateImages.ImageStream = CType(resources.GetObject("ilStateImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilStateImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ilStateImages.Images.SetKeyName(0, "Unchecked16.bmp")
        Me.ilStateImages.Images.SetKeyName(1, "Checked16.bmp")
        Me.ilStateImages.Images.SetKeyName(2, "Checked16Gray.bmp")
        '
        'ilTaskMenu
        '
        Me.ilTaskMenu.ImageStream = CType(resources.GetObject("ilTaskMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilTaskMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.ilTaskMenu.Images.SetKeyName(0, "Help.ico")
        Me.ilTaskMenu.Images.SetKeyName(1, "Tools.ico")
        '
        'bgwDriveTypeDetector
        '
        Me.bgwDriveTypeDetector.WorkerSupportsCancellation = True
        '
        'TaskConfigurator
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel10)
        Me.Name = "TaskConfigurator"
        Me.Size = New System.Drawing.Size(900, 976)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.taskFlowPanel.ResumeLayout(False)
        Me.ptnTaskType.ResumeLayout(False)
        Me.ptnTaskType.PerformLayout()
        Me.ptnTaskName.ResumeLayout(False)
        Me.ptnTaskName.PerformLayout()
        Me.ptnSourceTarget.ResumeLayout(False)
        Me.ptnSourceTarget.PerformLayout()
        Me.ptnSourceTargetAdv1.ResumeLayout(False)
        Me.ptnSourceTargetAdv1.PerformLayout()
        Me.ptnFileVersioning.ResumeLayout(False)
        Me.ptnFileVersioning.PerformLayout()
        Me.ptnRemoteAccess.ResumeLayout(False)
        Me.ptnRemoteAccess.PerformLayout()
        Me.ptnRemoteAccessAdv1.ResumeLayout(False)
        Me.ptnRemoteAccessAdv1.PerformLayout()
        Me.ptnFilters.ResumeLayout(False)
        Me.ptnScheduling.ResumeLayout(False)
        Me.ptnScheduling.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.ptnFileMonitor.ResumeLayout(False)
        Me.ptnFileMonitor.PerformLayout()
        Me.ptnTaskStatus.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ptnGroupSetter.ResumeLayout(False)
        Me.ptnGroupSetter.PerformLayout()
        Me.cmsIncludeMasks.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
