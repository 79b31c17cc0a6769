<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskGroupManager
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
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Task Groups", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaskGroupManager))
        Me.lvGroups = New System.Windows.Forms.ListView()
        Me.chGroupName = New System.Windows.Forms.ColumnHeader()
        Me.chGroupDesc = New System.Windows.Forms.ColumnHeader()
        Me.btApplyChanges = New System.Windows.Forms.Button()
        Me.tbGroupName = New System.Windows.Forms.TextBox()
        Me.tbDescription = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PageHeader1 = New Solnenor.pageHeader()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbNewTask = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEditTask = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteTask = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.pAddEditGroup = New System.Windows.Forms.Panel()
        Me.btDeleteGroup = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pAddEditGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvGroups
        '
        Me.lvGroups.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvGroups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chGroupName, Me.chGroupDesc})
        Me.lvGroups.ForeColor = System.Drawing.Color.Navy
        Me.lvGroups.FullRowSelect = True
        Me.lvGroups.GridLines = True
        ListViewGroup2.Header = "Task Groups"
        ListViewGroup2.Name = "lvgTaskGroups"
        Me.lvGroups.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup2})
        Me.lvGroups.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvGroups.HideSelection = False
        ListViewItem2.Group = ListViewGroup2
        Me.lvGroups.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem2})
        Me.lvGroups.Location = New System.Drawing.Point(11, 9)
        Me.lvGroups.Margin = New System.Windows.Forms.Padding(0)
        Me.lvGroups.MultiSelect = False
        Me.lvGroups.Name = "lvGroups"
        Me.lvGroups.Size = New System.Drawing.Size(397, 287)
        Me.lvGroups.TabIndex = 6
        Me.lvGroups.UseCompatibleStateImageBehavior = False
        Me.lvGroups.View = System.Windows.Forms.View.Details
        '
        'chGroupName
        '
        Me.chGroupName.Width = 120
        '
        'chGroupDesc
        '
        Me.chGroupDesc.Width = 260
        '
        'btApplyChanges
        '
        Me.btApplyChanges.Location = New System.Drawing.Point(16, 123)
        Me.btApplyChanges.Name = "btApplyChanges"
        Me.btApplyChanges.Size = New System.Drawing.Size(75, 23)
        Me.btApplyChanges.TabIndex = 7
        Me.btApplyChanges.Text = "&Save"
        Me.btApplyChanges.UseVisualStyleBackColor = True
        '
        'tbGroupName
        '
        Me.tbGroupName.Location = New System.Drawing.Point(16, 23)
        Me.tbGroupName.Name = "tbGroupName"
        Me.tbGroupName.Size = New System.Drawing.Size(172, 20)
        Me.tbGroupName.TabIndex = 9
        '
        'tbDescription
        '
        Me.tbDescription.Location = New System.Drawing.Point(16, 81)
        Me.tbDescription.Name = "tbDescription"
        Me.tbDescription.Size = New System.Drawing.Size(172, 20)
        Me.tbDescription.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Group Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Description"
        '
        'PageHeader1
        '
        Me.PageHeader1.BackColor = System.Drawing.Color.Transparent
        Me.PageHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PageHeader1.image = Nothing
        Me.PageHeader1.Location = New System.Drawing.Point(0, 0)
        Me.PageHeader1.Margin = New System.Windows.Forms.Padding(0)
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Padding = New System.Windows.Forms.Padding(2, 0, 2, 1)
        Me.PageHeader1.Size = New System.Drawing.Size(776, 28)
        Me.PageHeader1.TabIndex = 13
        Me.PageHeader1.title = "Task Group Manager"
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(113, 123)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 14
        Me.btCancel.Text = "&Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.53093!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 86.46907!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 28)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(776, 536)
        Me.TableLayoutPanel1.TabIndex = 15
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.White
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripLabel3, Me.ToolStripLabel1, Me.tsbNewTask, Me.ToolStripSeparator5, Me.tsbEditTask, Me.tsbDeleteTask})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(105, 536)
        Me.ToolStrip2.TabIndex = 18
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(103, 13)
        Me.ToolStripLabel2.Text = "                     "
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLabel3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(103, 13)
        Me.ToolStripLabel3.Text = "Group"
        Me.ToolStripLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Tahoma", 3.0!)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(103, 5)
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'tsbNewTask
        '
        Me.tsbNewTask.Image = CType(resources.GetObject("tsbNewTask.Image"), System.Drawing.Image)
        Me.tsbNewTask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNewTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewTask.Name = "tsbNewTask"
        Me.tsbNewTask.Size = New System.Drawing.Size(103, 20)
        Me.tsbNewTask.Text = "        &New"
        Me.tsbNewTask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNewTask.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbNewTask.ToolTipText = "Create a new task"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(103, 6)
        '
        'tsbEditTask
        '
        Me.tsbEditTask.Image = CType(resources.GetObject("tsbEditTask.Image"), System.Drawing.Image)
        Me.tsbEditTask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbEditTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditTask.Name = "tsbEditTask"
        Me.tsbEditTask.Size = New System.Drawing.Size(103, 20)
        Me.tsbEditTask.Text = "        &Edit"
        Me.tsbEditTask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbEditTask.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbEditTask.ToolTipText = "Edit an existing group's description."
        '
        'tsbDeleteTask
        '
        Me.tsbDeleteTask.Image = CType(resources.GetObject("tsbDeleteTask.Image"), System.Drawing.Image)
        Me.tsbDeleteTask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbDeleteTask.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDeleteTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteTask.Name = "tsbDeleteTask"
        Me.tsbDeleteTask.Size = New System.Drawing.Size(103, 20)
        Me.tsbDeleteTask.Text = "        &Delete"
        Me.tsbDeleteTask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbDeleteTask.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbDeleteTask.ToolTipText = "Delete a group. All tasks assigned to this group will be reassigned to the defau" & _
            "lt group ""My Tasks""."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.pAddEditGroup)
        Me.Panel1.Controls.Add(Me.lvGroups)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(105, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(671, 536)
        Me.Panel1.TabIndex = 19
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(318, 299)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "&Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'pAddEditGroup
        '
        Me.pAddEditGroup.Controls.Add(Me.btDeleteGroup)
        Me.pAddEditGroup.Controls.Add(Me.tbGroupName)
        Me.pAddEditGroup.Controls.Add(Me.Label1)
        Me.pAddEditGroup.Controls.Add(Me.btCancel)
        Me.pAddEditGroup.Controls.Add(Me.tbDescription)
        Me.pAddEditGroup.Controls.Add(Me.btApplyChanges)
        Me.pAddEditGroup.Controls.Add(Me.Label2)
        Me.pAddEditGroup.Location = New System.Drawing.Point(411, 20)
        Me.pAddEditGroup.Name = "pAddEditGroup"
        Me.pAddEditGroup.Size = New System.Drawing.Size(206, 164)
        Me.pAddEditGroup.TabIndex = 15
        '
        'btDeleteGroup
        '
        Me.btDeleteGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDeleteGroup.ForeColor = System.Drawing.Color.Red
        Me.btDeleteGroup.Location = New System.Drawing.Point(16, 123)
        Me.btDeleteGroup.Name = "btDeleteGroup"
        Me.btDeleteGroup.Size = New System.Drawing.Size(75, 23)
        Me.btDeleteGroup.TabIndex = 15
        Me.btDeleteGroup.Text = "Delete"
        Me.btDeleteGroup.UseVisualStyleBackColor = True
        '
        'TaskGroupManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.PageHeader1)
        Me.Name = "TaskGroupManager"
        Me.Size = New System.Drawing.Size(776, 564)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pAddEditGroup.ResumeLayout(False)
        Me.pAddEditGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvGroups As System.Windows.Forms.ListView
    Friend WithEvents chGroupName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chGroupDesc As System.Windows.Forms.ColumnHeader
    Friend WithEvents btApplyChanges As System.Windows.Forms.Button
    Friend WithEvents tbGroupName As System.Windows.Forms.TextBox
    Friend WithEvents tbDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PageHeader1 As Solnenor.pageHeader
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbNewTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbEditTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pAddEditGroup As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btDeleteGroup As System.Windows.Forms.Button


End Class
