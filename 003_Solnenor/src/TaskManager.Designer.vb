<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskManager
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

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColorWithAlpha1 As BlueActivity.Controls.ColorWithAlpha
    Friend WithEvents ColorWithAlpha2 As BlueActivity.Controls.ColorWithAlpha
    Friend WithEvents tVisual As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNewTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEditTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents ilTaskStatus As System.Windows.Forms.ImageList
    Friend WithEvents cMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsmiValidate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiCopyAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BacklogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiProcessNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiCleanupBacklog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbStartTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStopTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTaskInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRestore As System.Windows.Forms.ToolStripButton
    Friend WithEvents pMenuBack As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenSourceFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenTargetFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pTaskPanelBackPlane As System.Windows.Forms.Panel
    Friend WithEvents pTaskPanel As System.Windows.Forms.Panel
    Friend WithEvents lvTasks As System.Windows.Forms.ListView
    Friend WithEvents chTaskName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents chQueued As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBacklog As System.Windows.Forms.ColumnHeader
    Friend WithEvents cbImages As System.Windows.Forms.ColumnHeader
    Friend WithEvents ilStateImages As System.Windows.Forms.ImageList
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaskManager))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ColorWithAlpha1 = New BlueActivity.Controls.ColorWithAlpha
        Me.ColorWithAlpha2 = New BlueActivity.Controls.ColorWithAlpha
        Me.tVisual = New System.Windows.Forms.Timer(Me.components)
        Me.ilStateImages = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.pTaskPanelBackPlane = New System.Windows.Forms.Panel
        Me.pTaskPanel = New System.Windows.Forms.Panel
        Me.lvTasks = New System.Windows.Forms.ListView
        Me.cbImages = New System.Windows.Forms.ColumnHeader
        Me.chTaskName = New System.Windows.Forms.ColumnHeader
        Me.chStatus = New System.Windows.Forms.ColumnHeader
        Me.chQueued = New System.Windows.Forms.ColumnHeader
        Me.chBacklog = New System.Windows.Forms.ColumnHeader
        Me.cMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiStop = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiValidate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiCopyAll = New System.Windows.Forms.ToolStripMenuItem
        Me.BacklogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiProcessNow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiCleanupBacklog = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenSourceFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenTargetFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ilTaskStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.pMenuBack = New System.Windows.Forms.Panel
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.tsbNewTask = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbEditTask = New System.Windows.Forms.ToolStripButton
        Me.tsbDeleteTask = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbStartTask = New System.Windows.Forms.ToolStripButton
        Me.tsbStopTask = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbTaskInfo = New System.Windows.Forms.ToolStripButton
        Me.tsbRestore = New System.Windows.Forms.ToolStripButton
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.pTaskPanelBackPlane.SuspendLayout()
        Me.pTaskPanel.SuspendLayout()
        Me.cMenu.SuspendLayout()
        Me.pMenuBack.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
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
        'tVisual
        '
        Me.tVisual.Enabled = True
        Me.tVisual.Interval = 1000
        Me.tVisual.Tag = "used to refrech details when page visual"
        '
        'ilStateImages
        '
        Me.ilStateImages.ImageStream = CType(resources.GetObject("ilStateImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilStateImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ilStateImages.Images.SetKeyName(0, "Unchecked16.bmp")
        Me.ilStateImages.Images.SetKeyName(1, "Checked16.bmp")
        Me.ilStateImages.Images.SetKeyName(2, "Checked16Gray.bmp")
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.pMenuBack, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(781, 300)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.pTaskPanelBackPlane, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(110, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(671, 300)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'pTaskPanelBackPlane
        '
        Me.pTaskPanelBackPlane.Controls.Add(Me.pTaskPanel)
        Me.pTaskPanelBackPlane.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pTaskPanelBackPlane.Location = New System.Drawing.Point(3, 3)
        Me.pTaskPanelBackPlane.Name = "pTaskPanelBackPlane"
        Me.pTaskPanelBackPlane.Size = New System.Drawing.Size(665, 294)
        Me.pTaskPanelBackPlane.TabIndex = 0
        '
        'pTaskPanel
        '
        Me.pTaskPanel.AutoScroll = True
        Me.pTaskPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pTaskPanel.Controls.Add(Me.lvTasks)
        Me.pTaskPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pTaskPanel.Location = New System.Drawing.Point(0, 0)
        Me.pTaskPanel.Name = "pTaskPanel"
        Me.pTaskPanel.Size = New System.Drawing.Size(665, 294)
        Me.pTaskPanel.TabIndex = 5
        '
        'lvTasks
        '
        Me.lvTasks.AllowDrop = True
        Me.lvTasks.BackColor = System.Drawing.Color.White
        Me.lvTasks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvTasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cbImages, Me.chTaskName, Me.chStatus, Me.chQueued, Me.chBacklog})
        Me.lvTasks.ContextMenuStrip = Me.cMenu
        Me.lvTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTasks.ForeColor = System.Drawing.Color.Black
        Me.lvTasks.FullRowSelect = True
        Me.lvTasks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvTasks.HideSelection = False
        Me.lvTasks.Location = New System.Drawing.Point(0, 0)
        Me.lvTasks.MultiSelect = False
        Me.lvTasks.Name = "lvTasks"
        Me.lvTasks.ShowItemToolTips = True
        Me.lvTasks.Size = New System.Drawing.Size(665, 294)
        Me.lvTasks.SmallImageList = Me.ilTaskStatus
        Me.lvTasks.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvTasks.TabIndex = 1
        Me.lvTasks.UseCompatibleStateImageBehavior = False
        Me.lvTasks.View = System.Windows.Forms.View.Details
        '
        'cbImages
        '
        Me.cbImages.Text = " "
        Me.cbImages.Width = 20
        '
        'chTaskName
        '
        Me.chTaskName.Text = "Task name"
        Me.chTaskName.Width = 133
        '
        'chStatus
        '
        Me.chStatus.Text = "Status"
        Me.chStatus.Width = 140
        '
        'chQueued
        '
        Me.chQueued.Text = "Queued"
        Me.chQueued.Width = 80
        '
        'chBacklog
        '
        Me.chBacklog.Text = "Backlogged"
        Me.chBacklog.Width = 120
        '
        'cMenu
        '
        Me.cMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiStop, Me.ToolStripSeparator1, Me.tsmiEdit, Me.tsmiValidate, Me.ToolStripSeparator2, Me.tsmiCopyAll, Me.BacklogToolStripMenuItem, Me.ToolStripSeparator7, Me.OpenSourceFolderToolStripMenuItem, Me.OpenTargetFolderToolStripMenuItem})
        Me.cMenu.Name = "ContextMenuStrip1"
        Me.cMenu.Size = New System.Drawing.Size(176, 198)
        '
        'tsmiStop
        '
        Me.tsmiStop.Name = "tsmiStop"
        Me.tsmiStop.Size = New System.Drawing.Size(175, 22)
        Me.tsmiStop.Text = "Stop"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(172, 6)
        '
        'tsmiEdit
        '
        Me.tsmiEdit.Name = "tsmiEdit"
        Me.tsmiEdit.Size = New System.Drawing.Size(175, 22)
        Me.tsmiEdit.Text = "Edit Task"
        '
        'tsmiValidate
        '
        Me.tsmiValidate.Name = "tsmiValidate"
        Me.tsmiValidate.Size = New System.Drawing.Size(175, 22)
        Me.tsmiValidate.Text = "Validate Target"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(172, 6)
        '
        'tsmiCopyAll
        '
        Me.tsmiCopyAll.Name = "tsmiCopyAll"
        Me.tsmiCopyAll.Size = New System.Drawing.Size(175, 22)
        Me.tsmiCopyAll.Text = "Copy all"
        '
        'BacklogToolStripMenuItem
        '
        Me.BacklogToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiProcessNow, Me.ToolStripSeparator3, Me.tsmiCleanupBacklog})
        Me.BacklogToolStripMenuItem.Name = "BacklogToolStripMenuItem"
        Me.BacklogToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.BacklogToolStripMenuItem.Text = "Backlog"
        '
        'tsmiProcessNow
        '
        Me.tsmiProcessNow.Name = "tsmiProcessNow"
        Me.tsmiProcessNow.Size = New System.Drawing.Size(185, 22)
        Me.tsmiProcessNow.Text = "Process Backlog now"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(182, 6)
        '
        'tsmiCleanupBacklog
        '
        Me.tsmiCleanupBacklog.Name = "tsmiCleanupBacklog"
        Me.tsmiCleanupBacklog.Size = New System.Drawing.Size(185, 22)
        Me.tsmiCleanupBacklog.Text = "Cleanup Backlog"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(172, 6)
        '
        'OpenSourceFolderToolStripMenuItem
        '
        Me.OpenSourceFolderToolStripMenuItem.Name = "OpenSourceFolderToolStripMenuItem"
        Me.OpenSourceFolderToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.OpenSourceFolderToolStripMenuItem.Text = "Open source folder"
        '
        'OpenTargetFolderToolStripMenuItem
        '
        Me.OpenTargetFolderToolStripMenuItem.Name = "OpenTargetFolderToolStripMenuItem"
        Me.OpenTargetFolderToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.OpenTargetFolderToolStripMenuItem.Text = "Open target folder"
        '
        'ilTaskStatus
        '
        Me.ilTaskStatus.ImageStream = CType(resources.GetObject("ilTaskStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilTaskStatus.TransparentColor = System.Drawing.Color.Transparent
        Me.ilTaskStatus.Images.SetKeyName(0, "Task.ico")
        Me.ilTaskStatus.Images.SetKeyName(1, "Warning")
        Me.ilTaskStatus.Images.SetKeyName(2, "Stopped.png")
        Me.ilTaskStatus.Images.SetKeyName(3, "Warning")
        Me.ilTaskStatus.Images.SetKeyName(4, "connect")
        '
        'pMenuBack
        '
        Me.pMenuBack.BackColor = System.Drawing.Color.White
        Me.pMenuBack.Controls.Add(Me.ToolStrip2)
        Me.pMenuBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pMenuBack.Location = New System.Drawing.Point(0, 0)
        Me.pMenuBack.Margin = New System.Windows.Forms.Padding(0)
        Me.pMenuBack.Name = "pMenuBack"
        Me.pMenuBack.Padding = New System.Windows.Forms.Padding(0, 0, 30, 0)
        Me.pMenuBack.Size = New System.Drawing.Size(110, 300)
        Me.pMenuBack.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.White
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripLabel3, Me.ToolStripLabel1, Me.tsbNewTask, Me.ToolStripSeparator5, Me.tsbEditTask, Me.tsbDeleteTask, Me.ToolStripSeparator4, Me.tsbStartTask, Me.tsbStopTask, Me.ToolStripSeparator6, Me.tsbTaskInfo, Me.tsbRestore})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(80, 300)
        Me.ToolStrip2.TabIndex = 17
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(78, 15)
        Me.ToolStripLabel2.Text = "                     "
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLabel3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(78, 13)
        Me.ToolStripLabel3.Text = "Task"
        Me.ToolStripLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Tahoma", 3.0!)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(78, 5)
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'tsbNewTask
        '
        Me.tsbNewTask.Image = CType(resources.GetObject("tsbNewTask.Image"), System.Drawing.Image)
        Me.tsbNewTask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNewTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewTask.Name = "tsbNewTask"
        Me.tsbNewTask.Size = New System.Drawing.Size(78, 20)
        Me.tsbNewTask.Text = "        &New"
        Me.tsbNewTask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNewTask.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbNewTask.ToolTipText = "Create a new task"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(78, 6)
        '
        'tsbEditTask
        '
        Me.tsbEditTask.Image = CType(resources.GetObject("tsbEditTask.Image"), System.Drawing.Image)
        Me.tsbEditTask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbEditTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditTask.Name = "tsbEditTask"
        Me.tsbEditTask.Size = New System.Drawing.Size(78, 20)
        Me.tsbEditTask.Text = "        &Edit"
        Me.tsbEditTask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbEditTask.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbEditTask.ToolTipText = "Edit the task"
        '
        'tsbDeleteTask
        '
        Me.tsbDeleteTask.Image = CType(resources.GetObject("tsbDeleteTask.Image"), System.Drawing.Image)
        Me.tsbDeleteTask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbDeleteTask.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDeleteTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteTask.Name = "tsbDeleteTask"
        Me.tsbDeleteTask.Size = New System.Drawing.Size(78, 20)
        Me.tsbDeleteTask.Text = "        &Delete"
        Me.tsbDeleteTask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbDeleteTask.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbDeleteTask.ToolTipText = "Delete the task"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(78, 6)
        '
        'tsbStartTask
        '
        Me.tsbStartTask.Image = CType(resources.GetObject("tsbStartTask.Image"), System.Drawing.Image)
        Me.tsbStartTask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbStartTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStartTask.Name = "tsbStartTask"
        Me.tsbStartTask.Size = New System.Drawing.Size(78, 20)
        Me.tsbStartTask.Text = "       &Start"
        Me.tsbStartTask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbStartTask.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbStartTask.ToolTipText = "Start the task"
        '
        'tsbStopTask
        '
        Me.tsbStopTask.Image = CType(resources.GetObject("tsbStopTask.Image"), System.Drawing.Image)
        Me.tsbStopTask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbStopTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStopTask.Name = "tsbStopTask"
        Me.tsbStopTask.Size = New System.Drawing.Size(78, 20)
        Me.tsbStopTask.Text = "        St&op"
        Me.tsbStopTask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbStopTask.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbStopTask.ToolTipText = "Stop the task"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(78, 6)
        '
        'tsbTaskInfo
        '
        Me.tsbTaskInfo.Image = CType(resources.GetObject("tsbTaskInfo.Image"), System.Drawing.Image)
        Me.tsbTaskInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbTaskInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTaskInfo.Name = "tsbTaskInfo"
        Me.tsbTaskInfo.Size = New System.Drawing.Size(78, 20)
        Me.tsbTaskInfo.Text = "        &Info"
        Me.tsbTaskInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbTaskInfo.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbTaskInfo.ToolTipText = " Info"
        '
        'tsbRestore
        '
        Me.tsbRestore.Image = My.Resources.Resources.help
        Me.tsbRestore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbRestore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRestore.Name = "tsbRestore"
        Me.tsbRestore.Size = New System.Drawing.Size(78, 20)
        Me.tsbRestore.Text = "        &Restore"
        Me.tsbRestore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbRestore.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbRestore.ToolTipText = "Restore a file"
        '
        'TaskManager
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Name = "TaskManager"
        Me.Size = New System.Drawing.Size(781, 300)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.pTaskPanelBackPlane.ResumeLayout(False)
        Me.pTaskPanel.ResumeLayout(False)
        Me.cMenu.ResumeLayout(False)
        Me.pMenuBack.ResumeLayout(False)
        Me.pMenuBack.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
