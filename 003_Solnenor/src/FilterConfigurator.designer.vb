<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterConfigurator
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
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Directory structure", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Dummy")
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Exclude masks", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Same masks as parent."}, "Folder.ico", System.Drawing.Color.DimGray, System.Drawing.Color.Empty, Nothing)
        Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Include masks", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("*.tmp", "FolderFilter2.ico")
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("*.tst", "FolderFilter2.ico")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterConfigurator))
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.llWizIncl = New System.Windows.Forms.LinkLabel
        Me.cmsMaskWizards = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.IncludeAllFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DocuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExcludeAllFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllTemporaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveAllMasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ilFilterImages = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.DirTree1 = New Solnenor.DirTree
        Me.ilDirImages = New System.Windows.Forms.ImageList(Me.components)
        Me.cbIncludeSubdirectories = New System.Windows.Forms.CheckBox
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.llDelExcludeMask = New System.Windows.Forms.LinkLabel
        Me.llAddExcludeMask = New System.Windows.Forms.LinkLabel
        Me.lvDirExcMasks = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.llDelIncludeMask = New System.Windows.Forms.LinkLabel
        Me.llAddIncludeMask = New System.Windows.Forms.LinkLabel
        Me.lvDirIncMasks = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.HelperToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel13.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.cmsMaskWizards.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.SystemColors.Window
        Me.Panel13.Controls.Add(Me.SplitContainer1)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(613, 398)
        Me.Panel13.TabIndex = 1
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.llWizIncl)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel9)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(4, 7, 0, 0)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel15)
        Me.SplitContainer1.Size = New System.Drawing.Size(613, 398)
        Me.SplitContainer1.SplitterDistance = 317
        Me.SplitContainer1.TabIndex = 0
        '
        'llWizIncl
        '
        Me.llWizIncl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llWizIncl.AutoSize = True
        Me.llWizIncl.ContextMenuStrip = Me.cmsMaskWizards
        Me.llWizIncl.ImageIndex = 6
        Me.llWizIncl.ImageList = Me.ilFilterImages
        Me.llWizIncl.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.llWizIncl.Location = New System.Drawing.Point(262, 13)
        Me.llWizIncl.Name = "llWizIncl"
        Me.llWizIncl.Size = New System.Drawing.Size(28, 13)
        Me.llWizIncl.TabIndex = 8
        Me.llWizIncl.TabStop = True
        Me.llWizIncl.Text = "       "
        Me.HelperToolTip.SetToolTip(Me.llWizIncl, "Use wizard to manage masks")
        '
        'cmsMaskWizards
        '
        Me.cmsMaskWizards.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IncludeAllFilesToolStripMenuItem, Me.ExcludeAllFilesToolStripMenuItem, Me.RemoveAllMasksToolStripMenuItem})
        Me.cmsMaskWizards.Name = "cmsMaskWizards"
        Me.cmsMaskWizards.Size = New System.Drawing.Size(169, 70)
        '
        'IncludeAllFilesToolStripMenuItem
        '
        Me.IncludeAllFilesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllToolStripMenuItem1, Me.DocuToolStripMenuItem, Me.ImagesToolStripMenuItem})
        Me.IncludeAllFilesToolStripMenuItem.Name = "IncludeAllFilesToolStripMenuItem"
        Me.IncludeAllFilesToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.IncludeAllFilesToolStripMenuItem.Text = "Include files"
        '
        'AllToolStripMenuItem1
        '
        Me.AllToolStripMenuItem1.Name = "AllToolStripMenuItem1"
        Me.AllToolStripMenuItem1.Size = New System.Drawing.Size(135, 22)
        Me.AllToolStripMenuItem1.Text = "All"
        '
        'DocuToolStripMenuItem
        '
        Me.DocuToolStripMenuItem.Name = "DocuToolStripMenuItem"
        Me.DocuToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.DocuToolStripMenuItem.Text = "Documents"
        '
        'ImagesToolStripMenuItem
        '
        Me.ImagesToolStripMenuItem.Name = "ImagesToolStripMenuItem"
        Me.ImagesToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.ImagesToolStripMenuItem.Text = "Images"
        '
        'ExcludeAllFilesToolStripMenuItem
        '
        Me.ExcludeAllFilesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllToolStripMenuItem, Me.AllTemporaryToolStripMenuItem})
        Me.ExcludeAllFilesToolStripMenuItem.Name = "ExcludeAllFilesToolStripMenuItem"
        Me.ExcludeAllFilesToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ExcludeAllFilesToolStripMenuItem.Text = "Exclude files"
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.AllToolStripMenuItem.Text = "All"
        '
        'AllTemporaryToolStripMenuItem
        '
        Me.AllTemporaryToolStripMenuItem.Name = "AllTemporaryToolStripMenuItem"
        Me.AllTemporaryToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.AllTemporaryToolStripMenuItem.Text = "All temporary"
        '
        'RemoveAllMasksToolStripMenuItem
        '
        Me.RemoveAllMasksToolStripMenuItem.Name = "RemoveAllMasksToolStripMenuItem"
        Me.RemoveAllMasksToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.RemoveAllMasksToolStripMenuItem.Text = "Remove all masks"
        '
        'ilFilterImages
        '
        Me.ilFilterImages.ImageStream = CType(resources.GetObject("ilFilterImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilFilterImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ilFilterImages.Images.SetKeyName(0, "FileFilter.ico")
        Me.ilFilterImages.Images.SetKeyName(1, "FilesFilter.ico")
        Me.ilFilterImages.Images.SetKeyName(2, "FilesAll.ico")
        Me.ilFilterImages.Images.SetKeyName(3, "AddFilter.ico")
        Me.ilFilterImages.Images.SetKeyName(4, "DelFilter.ico")
        Me.ilFilterImages.Images.SetKeyName(5, "warning.ico")
        Me.ilFilterImages.Images.SetKeyName(6, "WizFilter.ico")
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.ListView1, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.DirTree1, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.cbIncludeSubdirectories, 0, 2)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(4, 7)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 3
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(313, 391)
        Me.TableLayoutPanel9.TabIndex = 3
        '
        'ListView1
        '
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Top
        ListViewGroup1.Header = "Directory structure"
        ListViewGroup1.Name = "ListViewGroup1"
        Me.ListView1.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1})
        ListViewItem1.Group = ListViewGroup1
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListView1.Location = New System.Drawing.Point(3, 3)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Scrollable = False
        Me.ListView1.Size = New System.Drawing.Size(307, 19)
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'DirTree1
        '
        Me.DirTree1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DirTree1.ContextMenuStrip = Me.cmsMaskWizards
        Me.DirTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DirTree1.HideSelection = False
        Me.DirTree1.ImageIndex = 0
        Me.DirTree1.ImageList = Me.ilDirImages
        Me.DirTree1.Location = New System.Drawing.Point(3, 28)
        Me.DirTree1.Name = "DirTree1"
        Me.DirTree1.SelectedImageIndex = 0
        Me.DirTree1.ShowNodeToolTips = True
        Me.DirTree1.ShowRootLines = False
        Me.DirTree1.Size = New System.Drawing.Size(307, 335)
        Me.DirTree1.TabIndex = 0
        '
        'ilDirImages
        '
        Me.ilDirImages.ImageStream = CType(resources.GetObject("ilDirImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilDirImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ilDirImages.Images.SetKeyName(0, "Folder.ico")
        Me.ilDirImages.Images.SetKeyName(1, "FolderFilter2.ico")
        Me.ilDirImages.Images.SetKeyName(2, "FolderNoAccess.ico")
        Me.ilDirImages.Images.SetKeyName(3, "FolderNotFound.ico")
        '
        'cbIncludeSubdirectories
        '
        Me.cbIncludeSubdirectories.AutoSize = True
        Me.cbIncludeSubdirectories.Checked = True
        Me.cbIncludeSubdirectories.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbIncludeSubdirectories.Location = New System.Drawing.Point(10, 369)
        Me.cbIncludeSubdirectories.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.cbIncludeSubdirectories.Name = "cbIncludeSubdirectories"
        Me.cbIncludeSubdirectories.Size = New System.Drawing.Size(131, 17)
        Me.cbIncludeSubdirectories.TabIndex = 4
        Me.cbIncludeSubdirectories.Text = "Include Subdirectories"
        Me.cbIncludeSubdirectories.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.llDelExcludeMask)
        Me.Panel15.Controls.Add(Me.llAddExcludeMask)
        Me.Panel15.Controls.Add(Me.lvDirExcMasks)
        Me.Panel15.Controls.Add(Me.llDelIncludeMask)
        Me.Panel15.Controls.Add(Me.llAddIncludeMask)
        Me.Panel15.Controls.Add(Me.lvDirIncMasks)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(0, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.Panel15.Size = New System.Drawing.Size(292, 398)
        Me.Panel15.TabIndex = 10
        '
        'llDelExcludeMask
        '
        Me.llDelExcludeMask.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llDelExcludeMask.AutoSize = True
        Me.llDelExcludeMask.ImageIndex = 4
        Me.llDelExcludeMask.ImageList = Me.ilFilterImages
        Me.llDelExcludeMask.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.llDelExcludeMask.Location = New System.Drawing.Point(242, 189)
        Me.llDelExcludeMask.Name = "llDelExcludeMask"
        Me.llDelExcludeMask.Size = New System.Drawing.Size(28, 13)
        Me.llDelExcludeMask.TabIndex = 6
        Me.llDelExcludeMask.TabStop = True
        Me.llDelExcludeMask.Text = "       "
        Me.HelperToolTip.SetToolTip(Me.llDelExcludeMask, "Delete the selected mask (DEL)")
        '
        'llAddExcludeMask
        '
        Me.llAddExcludeMask.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llAddExcludeMask.AutoSize = True
        Me.llAddExcludeMask.ImageIndex = 3
        Me.llAddExcludeMask.ImageList = Me.ilFilterImages
        Me.llAddExcludeMask.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.llAddExcludeMask.Location = New System.Drawing.Point(217, 189)
        Me.llAddExcludeMask.Name = "llAddExcludeMask"
        Me.llAddExcludeMask.Size = New System.Drawing.Size(28, 13)
        Me.llAddExcludeMask.TabIndex = 4
        Me.llAddExcludeMask.TabStop = True
        Me.llAddExcludeMask.Text = "       "
        Me.HelperToolTip.SetToolTip(Me.llAddExcludeMask, "Create a new mask (INS)")
        '
        'lvDirExcMasks
        '
        Me.lvDirExcMasks.BackColor = System.Drawing.Color.White
        Me.lvDirExcMasks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvDirExcMasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lvDirExcMasks.Dock = System.Windows.Forms.DockStyle.Bottom
        ListViewGroup2.Header = "Exclude masks"
        ListViewGroup2.Name = "lvgExclude"
        Me.lvDirExcMasks.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup2})
        Me.lvDirExcMasks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvDirExcMasks.HideSelection = False
        ListViewItem9.Group = ListViewGroup2
        ListViewItem9.StateImageIndex = 0
        Me.lvDirExcMasks.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem9})
        Me.lvDirExcMasks.LabelEdit = True
        Me.lvDirExcMasks.LargeImageList = Me.ilFilterImages
        Me.lvDirExcMasks.Location = New System.Drawing.Point(0, 186)
        Me.lvDirExcMasks.MultiSelect = False
        Me.lvDirExcMasks.Name = "lvDirExcMasks"
        Me.lvDirExcMasks.ShowItemToolTips = True
        Me.lvDirExcMasks.Size = New System.Drawing.Size(292, 212)
        Me.lvDirExcMasks.SmallImageList = Me.ilFilterImages
        Me.lvDirExcMasks.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvDirExcMasks.TabIndex = 7
        Me.lvDirExcMasks.UseCompatibleStateImageBehavior = False
        Me.lvDirExcMasks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Mask"
        Me.ColumnHeader2.Width = 180
        '
        'llDelIncludeMask
        '
        Me.llDelIncludeMask.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llDelIncludeMask.AutoSize = True
        Me.llDelIncludeMask.ImageIndex = 4
        Me.llDelIncludeMask.ImageList = Me.ilFilterImages
        Me.llDelIncludeMask.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.llDelIncludeMask.Location = New System.Drawing.Point(242, 14)
        Me.llDelIncludeMask.Name = "llDelIncludeMask"
        Me.llDelIncludeMask.Size = New System.Drawing.Size(28, 13)
        Me.llDelIncludeMask.TabIndex = 5
        Me.llDelIncludeMask.TabStop = True
        Me.llDelIncludeMask.Text = "       "
        Me.HelperToolTip.SetToolTip(Me.llDelIncludeMask, "Delete the selected mask (DEL)")
        '
        'llAddIncludeMask
        '
        Me.llAddIncludeMask.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llAddIncludeMask.AutoSize = True
        Me.llAddIncludeMask.ImageIndex = 3
        Me.llAddIncludeMask.ImageList = Me.ilFilterImages
        Me.llAddIncludeMask.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.llAddIncludeMask.Location = New System.Drawing.Point(217, 14)
        Me.llAddIncludeMask.Name = "llAddIncludeMask"
        Me.llAddIncludeMask.Size = New System.Drawing.Size(28, 13)
        Me.llAddIncludeMask.TabIndex = 3
        Me.llAddIncludeMask.TabStop = True
        Me.llAddIncludeMask.Text = "       "
        Me.HelperToolTip.SetToolTip(Me.llAddIncludeMask, "Create a new mask (INS)")
        '
        'lvDirIncMasks
        '
        Me.lvDirIncMasks.BackColor = System.Drawing.Color.White
        Me.lvDirIncMasks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvDirIncMasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvDirIncMasks.Dock = System.Windows.Forms.DockStyle.Top
        ListViewGroup3.Header = "Include masks"
        ListViewGroup3.Name = "lvgInclude"
        Me.lvDirIncMasks.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup3})
        Me.lvDirIncMasks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvDirIncMasks.HideSelection = False
        ListViewItem2.Group = ListViewGroup3
        ListViewItem2.StateImageIndex = 0
        ListViewItem5.Group = ListViewGroup3
        ListViewItem5.StateImageIndex = 0
        Me.lvDirIncMasks.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem2, ListViewItem5})
        Me.lvDirIncMasks.LabelEdit = True
        Me.lvDirIncMasks.LargeImageList = Me.ilFilterImages
        Me.lvDirIncMasks.Location = New System.Drawing.Point(0, 10)
        Me.lvDirIncMasks.MultiSelect = False
        Me.lvDirIncMasks.Name = "lvDirIncMasks"
        Me.lvDirIncMasks.ShowItemToolTips = True
        Me.lvDirIncMasks.Size = New System.Drawing.Size(292, 177)
        Me.lvDirIncMasks.SmallImageList = Me.ilFilterImages
        Me.lvDirIncMasks.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvDirIncMasks.TabIndex = 1
        Me.lvDirIncMasks.UseCompatibleStateImageBehavior = False
        Me.lvDirIncMasks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Mask"
        Me.ColumnHeader1.Width = 180
        '
        'FilterConfigurator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel13)
        Me.Name = "FilterConfigurator"
        Me.Size = New System.Drawing.Size(613, 398)
        Me.Panel13.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.cmsMaskWizards.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents DirTree1 As Solnenor.DirTree
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents llDelExcludeMask As System.Windows.Forms.LinkLabel
    Friend WithEvents llDelIncludeMask As System.Windows.Forms.LinkLabel
    Friend WithEvents llAddExcludeMask As System.Windows.Forms.LinkLabel
    Friend WithEvents llAddIncludeMask As System.Windows.Forms.LinkLabel
    Friend WithEvents lvDirIncMasks As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ilDirImages As System.Windows.Forms.ImageList
    Friend WithEvents ilFilterImages As System.Windows.Forms.ImageList
    Friend WithEvents lvDirExcMasks As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents HelperToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents cmsMaskWizards As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents IncludeAllFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcludeAllFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllTemporaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAllMasksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents llWizIncl As System.Windows.Forms.LinkLabel
    Friend WithEvents DocuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbIncludeSubdirectories As System.Windows.Forms.CheckBox

End Class
