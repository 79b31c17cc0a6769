''' <summary>
''' A user control that pairs a folder tree (DirTree1) with two lists showing the include and
''' exclude masks of the selected folder. loadFilters or loadDefaultFilters builds one root node
''' from sourcePath, has the tree add child folders and attach stored or default masks, and then
''' selects the root. Selecting a node fills both lists through loadNodeFilters. Links, keys, label
''' edits and menu presets change masks through the private add and delete helpers, which act on the
''' selected DirTreeNode and set the load state to CUSTOM. Row Tags tell stored masks apart from
''' rows being added and from placeholder text rows.
''' </summary>
Public Class FilterConfigurator
    
    ''' <summary>
    ''' Tag for a row that was just added and is not yet stored on the node. The label-edit and
    ''' delete handlers compare against this string value, so it must not be a plausible mask.
    ''' </summary>
    Private Shared gNewMaskItem As String = "<%SOLNENOR!::[$NEW]%>"
    ''' <summary>
    ''' Tag for placeholder rows such as "Same masks as parent.", which are not masks.
    ''' BeforeLabelEdit blocks editing them, and the delete and preset handlers skip them.
    ''' </summary>
    Private Shared gVirtualMaskItem As String = "<%SOLNENOR!::[$VIRTUAL]%>"
    Private gTaskName As String = Nothing
    Private gSourcePath As String = Nothing
    Private gLastLoadedPath As String = Nothing
    ''' <summary>
    ''' Holds "CUSTOM" or "DEFAULT". The subdirectory checkbox uses it to choose which loader to
    ''' rerun, and every mask change sets it to CUSTOM.
    ''' </summary>
    Private gLastLoadState As String = Nothing
    ''' <summary>
    ''' Set only at the end of initialize, so setting the checkbox inside initialize does not
    ''' trigger a reload from CheckedChanged.
    ''' </summary>
    Private initialized As Boolean = False

    ''' <summary>
    ''' Splits Panel15's height between the two lists with a 5-pixel gap each. For a height of 300,
    ''' each list gets Math.Round(150) - 5 = 145. The exclude links are moved to line up with the
    ''' resized exclude list.
    ''' </summary>
    Public Sub initialize(ByVal aIncludeSubdirectories As Boolean)
        Me.lvDirIncMasks.Height = Math.Round(Me.Panel15.Height / 2) - 5
        Me.lvDirExcMasks.Height = Math.Round(Me.Panel15.Height / 2) - 5
        Me.llAddExcludeMask.Top = Me.lvDirExcMasks.Top
        Me.llDelExcludeMask.Top = Me.llAddExcludeMask.Top
        Me.cbIncludeSubdirectories.Checked = aIncludeSubdirectories
        initialized = True
    End Sub

    Public Sub unload()
        Me.DirTree1.unload()
    End Sub

    ''' <summary>
    ''' True once the tree has been filled. Both loaders skip rebuilding while this is set unless
    ''' they are forced.
    ''' </summary>
    Public ReadOnly Property loaded() As Boolean
        Get
            Return Me.DirTree1.loaded
        End Get
    End Property

    ''' <summary>
    ''' The source path with trailing separators trimmed, as stored by the last successful load. It
    ''' is Nothing before any load.
    ''' </summary>
    Public ReadOnly Property lastLoadedPath() As String
        Get
            Return gLastLoadedPath
        End Get
    End Property

    Public ReadOnly Property lastLoadState() As String
        Get
            Return gLastLoadState
        End Get
    End Property

    Public Property taskName() As String
        Get
            Return gTaskName
        End Get
        Set(ByVal value As String)
            gTaskName = value
        End Set
    End Property

    Public Property sourcePath() As String
        Get
            Return gSourcePath
        End Get
        Set(ByVal Value As String)
            gSourcePath = Value
        End Set
    End Property

    Public Sub saveFilters(ByVal aTaskName As String)
        Me.DirTree1.saveFilters(aTaskName)
    End Sub

    Public Sub saveDefaultFilters(ByVal aTaskName As String, ByVal aDefaultMask As String, ByVal overWrite As Boolean)
        ' Called on the DirTree type rather than on DirTree1, so it does not depend on the tree
        ' shown in this control.
        DirTree.saveDefaultFilters(aTaskName, aDefaultMask, overWrite)
    End Sub

    ''' <summary>
    ''' Does nothing when no folder is selected or the mask is empty. In VB, Nothing = "" is True,
    ''' so a cancelled edit's Nothing label is skipped too. Any exception from the node, for example
    ''' over a duplicate when aWarnOnExists is set, is shown as a warning under the task name. The
    ''' state becomes CUSTOM even when nothing was added.
    ''' </summary>
    Private Sub addExcludeMask(ByVal lMask As String, ByVal aWarnOnExists As Boolean)
        If Me.DirTree1.SelectedNode IsNot Nothing Then
            If Not lMask = "" Then
                Dim lSelectedNode As DirTreeNode = Me.DirTree1.SelectedNode
                Try
                    lSelectedNode.addExcludeMask(lMask, aWarnOnExists)
                Catch ex As Exception
                    NotificationManager.NotifyWarning(gTaskName, ex.Message, False)
                End Try
            End If
        End If
        gLastLoadState = "CUSTOM"
    End Sub

    ''' <summary>
    ''' Mirror of addExcludeMask for the include list of the selected node, with the same empty-mask
    ''' skip and warning handling.
    ''' </summary>
    Private Sub addIncludeMask(ByVal lMask As String, ByVal aWarnOnExists As Boolean)
        If Me.DirTree1.SelectedNode IsNot Nothing Then
            If Not lMask = "" Then
                Dim lSelectedNode As DirTreeNode = Me.DirTree1.SelectedNode
                Try
                    lSelectedNode.addIncludeMask(lMask, aWarnOnExists)
                Catch ex As Exception
                    NotificationManager.NotifyWarning(gTaskName, ex.Message, False)
                End Try
            End If
        End If
        gLastLoadState = "CUSTOM"
    End Sub

    ''' <summary>
    ''' Unlike the add helpers, this does not check for an empty mask. Whatever the node raises, for
    ''' example when the mask is missing and aWarnOnNotFound is set, becomes a warning.
    ''' </summary>
    Private Sub delIncludeMask(ByVal lMask As String, ByVal aWarnOnNotFound As Boolean)
        If Me.DirTree1.SelectedNode IsNot Nothing Then
            Dim lSelectedNode As DirTreeNode = Me.DirTree1.SelectedNode
            Try
                lSelectedNode.delIncludeMask(lMask, aWarnOnNotFound)
            Catch ex As Exception
                NotificationManager.NotifyWarning(gTaskName, ex.Message, False)
            End Try
        End If
        gLastLoadState = "CUSTOM"
    End Sub

    ''' <summary>
    ''' Mirror of delIncludeMask for exclude masks. The state is marked CUSTOM even when no node is
    ''' selected.
    ''' </summary>
    Private Sub delExcludeMask(ByVal lMask As String, ByVal aWarnOnNotFound As Boolean)
        If Me.DirTree1.SelectedNode IsNot Nothing Then
            Dim lSelectedNode As DirTreeNode = Me.DirTree1.SelectedNode
            Try
                lSelectedNode.delExcludeMask(lMask, aWarnOnNotFound)
            Catch ex As Exception
                NotificationManager.NotifyWarning(gTaskName, ex.Message, False)
            End Try
        End If
        gLastLoadState = "CUSTOM"
    End Sub

    ''' <summary>
    ''' Rows without a Tag, such as the "Folder is not accessible." notice, and placeholder rows
    ''' cannot be edited. New rows and stored masks can be edited.
    ''' </summary>
    Private Sub lvDirIncMasks_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvDirIncMasks.BeforeLabelEdit
        Dim lItem As ListViewItem = Me.lvDirIncMasks.Items(e.Item)
        If lItem.Tag Is Nothing Then
            e.CancelEdit = True
            Exit Sub
        End If
        Dim lTag As String = lItem.Tag.ToString
        If lTag = gVirtualMaskItem Then
            e.CancelEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Renaming a stored mask is done as delete old plus add new. A Nothing label means the edit
    ''' produced no new text, and the node is left unchanged. Otherwise the row's Tag becomes the
    ''' stored mask, so a later rename or delete acts on it.
    ''' </summary>
    Private Sub lvDirIncMasks_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvDirIncMasks.AfterLabelEdit
        Dim lItem As ListViewItem = Me.lvDirIncMasks.Items(e.Item)
        ' Placeholder rows are never stored, so a finished edit on one is ignored.
        If lItem.Tag.ToString = gVirtualMaskItem Then
            Exit Sub
        ElseIf lItem.Tag.ToString = gNewMaskItem Then
            ' A new row is stored directly. If the edit was cancelled, e.Label is Nothing and
            ' addIncludeMask skips it.
            addIncludeMask(e.Label, True)
        ElseIf e.Label IsNot Nothing Then
            delIncludeMask(lItem.Tag.ToString, True)
            addIncludeMask(e.Label, True)
        End If
        ' Nothing compares equal to "" here, so a cancelled edit keeps the old Tag. A cancelled
        ' new row therefore keeps the new-row marker, and deleting it later only removes the list
        ' row.
        If e.Label <> "" Then lItem.Tag = e.Label
    End Sub

    Private Sub lvDirExcMasks_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvDirExcMasks.BeforeLabelEdit
        Dim lItem As ListViewItem = Me.lvDirExcMasks.Items(e.Item)
        If lItem.Tag Is Nothing Then
            e.CancelEdit = True
            Exit Sub
        End If
        Dim lTag As String = lItem.Tag.ToString
        If lTag = gVirtualMaskItem Then
            e.CancelEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the include handler. A rename deletes the old exclude mask from the selected
    ''' node and adds the new text, and the Tag follows the new label.
    ''' </summary>
    Private Sub lvDirExcMasks_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvDirExcMasks.AfterLabelEdit
        Dim lItem As ListViewItem = Me.lvDirExcMasks.Items(e.Item)
        If lItem.Tag.ToString = gVirtualMaskItem Then
            Exit Sub
        ElseIf lItem.Tag.ToString = gNewMaskItem Then
            addExcludeMask(e.Label, True)
        ElseIf e.Label IsNot Nothing Then
            delExcludeMask(lItem.Tag.ToString, True)
            addExcludeMask(e.Label, True)
        End If
        If e.Label <> "" Then lItem.Tag = e.Label
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from sourcePath with the masks stored for taskName. It returns early when
    ''' the tree is already loaded and aForce is False.
    ''' </summary>
    Public Sub loadFilters(ByVal aForce As Boolean)
        ' In VB, = Nothing is also True for an empty string, so an empty path or task name throws
        ' as well.
        If gSourcePath = Nothing Then Throw New Exception("SourcePath not set!")
        If gTaskName = Nothing Then Throw New Exception("TaskName not set!")

        If Me.DirTree1.loaded And Not aForce Then Exit Sub

        Dim lSourcePath As String
        Dim lDirData As DirData
        Dim lRootNode As DirTreeNode

        ' BeginUpdate stops repainting while the nodes are cleared and rebuilt. It is paired with
        ' EndUpdate below.
        Me.DirTree1.BeginUpdate()
        Me.DirTree1.Nodes.Clear()

        ' Trailing separators are trimmed, so with a backslash separator "C:\Data\" becomes
        ' "C:\Data". The trimmed form is what lastLoadedPath reports.
        lSourcePath = gSourcePath.TrimEnd(App.getPathSeperator)
        lDirData = New DirData(lSourcePath)
        lRootNode = New DirTreeNode(lDirData.label)
        lRootNode.NodeFont = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        lRootNode.dirData = lDirData

        Me.DirTree1.Nodes.Add(lRootNode)

        ' The checkbox decides whether child folders are prepared. The stored filters are loaded
        ' after the nodes exist, with the same flag.
        Me.DirTree1.prepareDirectory(lRootNode, Me.cbIncludeSubdirectories.Checked)
        Me.DirTree1.loadFilters(gTaskName, Me.cbIncludeSubdirectories.Checked)

        ' Expanded once prepareDirectory has added the children.
        lRootNode.Expand()
        lRootNode.EnsureVisible()
        Me.DirTree1.EndUpdate()

        Me.DirTree1.Select()
        Me.DirTree1.Focus()

        ' Selecting the root raises AfterSelect, which fills both mask lists for it.
        Me.DirTree1.SelectedNode = lRootNode
        gLastLoadedPath = lSourcePath
        gLastLoadState = "CUSTOM"
    End Sub

    ''' <summary>
    ''' Same tree build as loadFilters, except that aDefaultMask is applied instead of masks stored
    ''' for the task. This loader does not check sourcePath or taskName first.
    ''' </summary>
    Public Sub loadDefaultFilters(ByVal aForce As Boolean, ByVal aDefaultMask As String)
        If Me.DirTree1.loaded And Not aForce Then Exit Sub

        Dim lSourcePath As String
        Dim lDirData As DirData
        Dim lRootNode As DirTreeNode

        Me.DirTree1.BeginUpdate()
        Me.DirTree1.Nodes.Clear()

        lSourcePath = gSourcePath.TrimEnd(App.getPathSeperator)
        lDirData = New DirData(lSourcePath)
        ' Falls back to the untrimmed source path when DirData yields no label, so the root never
        ' shows empty text.
        If lDirData.label Is Nothing Or lDirData.label = "" Then lDirData.label = gSourcePath
        lRootNode = New DirTreeNode(lDirData.label)
        lRootNode.NodeFont = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        lRootNode.dirData = lDirData
        lRootNode.StateImageIndex = 0

        Me.DirTree1.Nodes.Add(lRootNode)

        Me.DirTree1.prepareDirectory(lRootNode, Me.cbIncludeSubdirectories.Checked)
        Me.DirTree1.loadDefaultFilters(aDefaultMask)

        lRootNode.Expand()
        lRootNode.EnsureVisible()
        Me.DirTree1.SelectedNode = lRootNode
        ' Fills the lists explicitly while updates are still suspended, in addition to the
        ' AfterSelect call triggered by the selection.
        loadNodeFilters(lRootNode)
        Me.DirTree1.EndUpdate()

        Me.DirTree1.Select()
        Me.DirTree1.Focus()

        gLastLoadedPath = lSourcePath
        ' DEFAULT makes a later checkbox toggle reload with defaults instead of stored masks.
        gLastLoadState = "DEFAULT"
    End Sub

    Private Sub DirTree1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles DirTree1.AfterSelect
        loadNodeFilters(e.Node)
    End Sub

    ''' <summary>
    ''' Fills both lists for a node. It shows a disabled notice for an inaccessible folder, leaves
    ''' everything untouched when the node has no dirData, and otherwise shows the masks or a
    ''' placeholder.
    ''' </summary>
    Private Sub loadNodeFilters(ByVal aNode As TreeNode)
        If aNode Is Nothing Then Exit Sub
        ' The plain assignment relies on every node in the tree being a DirTreeNode.
        Dim lDirTreeNode As DirTreeNode = aNode

        ' An existing but inaccessible folder gets notice rows without Tags, disabled lists and
        ' hidden add and delete links, so it cannot be edited.
        If lDirTreeNode.available And Not lDirTreeNode.accessible Then
            lvDirIncMasks.Items.Clear()
            lvDirExcMasks.Items.Clear()

            Dim lExcNoAccessItem As ListViewItem
            Dim lIncNoAccessItem As ListViewItem
            lIncNoAccessItem = lvDirIncMasks.Items.Add("Folder is not accessible.", 5)
            lIncNoAccessItem.ForeColor = Color.DimGray
            lIncNoAccessItem.Group = lvDirIncMasks.Groups(0)
            lExcNoAccessItem = lvDirExcMasks.Items.Add("Folder is not accessible.", 5)
            lExcNoAccessItem.ForeColor = Color.DimGray
            lExcNoAccessItem.Group = lvDirExcMasks.Groups(0)
            lvDirIncMasks.Enabled = False
            lvDirExcMasks.Enabled = False
            llAddIncludeMask.Visible = False
            llAddExcludeMask.Visible = False
            llDelIncludeMask.Visible = False
            llDelExcludeMask.Visible = False
            Exit Sub
        ElseIf lDirTreeNode.dirData Is Nothing Then
            Exit Sub
        Else
            ' Re-enables the lists and links that a previous inaccessible node may have disabled
            ' or hidden.
            lvDirIncMasks.Enabled = True
            lvDirExcMasks.Enabled = True
            llAddIncludeMask.Visible = True
            llAddExcludeMask.Visible = True
            llDelIncludeMask.Visible = True
            llDelExcludeMask.Visible = True
        End If

        Dim lIncludeMask As String
        Dim lExcludeMask As String
        Dim lMaskItem As ListViewItem
        Dim lMaskItemEx As ListViewItem
        Dim lNoMaskItem As ListViewItem
        Me.lvDirIncMasks.BeginUpdate()
        Me.lvDirIncMasks.Items.Clear()
        Me.lvDirExcMasks.BeginUpdate()
        Me.lvDirExcMasks.Items.Clear()

        If lDirTreeNode.hasIncludeMasks Then
            For Each lIncludeMask In lDirTreeNode.includeMasks
                lMaskItem = Me.lvDirIncMasks.Items.Add(lIncludeMask, 0)
                lMaskItem.Group = Me.lvDirIncMasks.Groups(0)
                lMaskItem.Tag = lIncludeMask
            Next
        ElseIf lDirTreeNode.Level > 0 Then
            lMaskItemEx = Me.lvDirIncMasks.Items.Add("Same masks as parent.", 0)
            lMaskItemEx.ForeColor = Color.DimGray
            lMaskItemEx.Group = Me.lvDirIncMasks.Groups(0)
            lMaskItemEx.Tag = gVirtualMaskItem
        Else
            lNoMaskItem = Me.lvDirIncMasks.Items.Add("Nothing will be included.", 0)
            lNoMaskItem.ForeColor = Color.DimGray
            lNoMaskItem.Group = Me.lvDirIncMasks.Groups(0)
            lNoMaskItem.Tag = gVirtualMaskItem
        End If

        ' The exclude list follows the same three cases, built with the shared placeholder
        ' helpers.
        If lDirTreeNode.hasExcludeMasks Then
            For Each lExcludeMask In lDirTreeNode.excludeMasks
                lMaskItem = Me.lvDirExcMasks.Items.Add(lExcludeMask, 0)
                lMaskItem.Group = Me.lvDirExcMasks.Groups(0)
                lMaskItem.Tag = lExcludeMask
            Next
        ElseIf lDirTreeNode.Level > 0 Then
            addSameAsParentMask(Me.lvDirExcMasks)
        Else
            addNothingWillBeExcludedMask(Me.lvDirExcMasks)
        End If

        Me.lvDirIncMasks.EndUpdate()
        Me.lvDirExcMasks.EndUpdate()
    End Sub

    ''' <summary>
    ''' Adds a grey placeholder row to the first group, tagged virtual so it cannot be edited or
    ''' deleted.
    ''' </summary>
    Private Function addSameAsParentMask(ByVal aLvMaskBox As ListView) As ListViewItem
        Dim lMaskItem As ListViewItem
        lMaskItem = aLvMaskBox.Items.Add("Same masks as parent.", 0)
        lMaskItem.ForeColor = Color.DimGray
        lMaskItem.Group = aLvMaskBox.Groups(0)
        lMaskItem.Tag = gVirtualMaskItem
        Return lMaskItem
    End Function

    Private Function addNothingWillBeExcludedMask(ByVal aLvMaskBox As ListView) As ListViewItem
        Dim lMaskItem As ListViewItem
        lMaskItem = aLvMaskBox.Items.Add("Nothing will be excluded.", 0)
        lMaskItem.ForeColor = Color.DimGray
        lMaskItem.Group = aLvMaskBox.Groups(0)
        lMaskItem.Tag = gVirtualMaskItem
        Return lMaskItem
    End Function

    Private Function addNothingWillBeIncludedMask(ByVal aLvMaskBox As ListView) As ListViewItem
        Dim lMaskItem As ListViewItem
        lMaskItem = aLvMaskBox.Items.Add("Nothing will be included.", 0)
        lMaskItem.ForeColor = Color.DimGray
        lMaskItem.Group = aLvMaskBox.Groups(0)
        lMaskItem.Tag = gVirtualMaskItem
        Return lMaskItem
    End Function

    Private Sub llAddIncludeMask_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llAddIncludeMask.LinkClicked
        addIncludeMask()
    End Sub
    ''' <summary>
    ''' Removes placeholder rows so the list holds only real entries, then adds a "new mask" row and
    ''' opens its label for editing. The text is stored only when AfterLabelEdit commits it.
    ''' </summary>
    Private Sub addIncludeMask()
        Dim lMaskItem As ListViewItem
        For Each lMaskItem In Me.lvDirIncMasks.Items
            If Not lMaskItem.Tag Is Nothing Then
                If lMaskItem.Tag.ToString = gVirtualMaskItem Then Me.lvDirIncMasks.Items.Remove(lMaskItem)
            End If
        Next
        lMaskItem = Me.lvDirIncMasks.Items.Add("new mask", 0)
        lMaskItem.Group = Me.lvDirIncMasks.Groups(0)
        lMaskItem.Tag = gNewMaskItem
        ' BeforeLabelEdit allows this edit because the Tag is the new-row marker.
        lMaskItem.BeginEdit()
    End Sub

    Private Sub llAddExcludeMask_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llAddExcludeMask.LinkClicked
        addExcludeMask()
    End Sub
    ''' <summary>
    ''' Exclude-list counterpart of the include add. The typed text reaches the selected node
    ''' through lvDirExcMasks_AfterLabelEdit.
    ''' </summary>
    Private Sub addExcludeMask()
        Dim lMaskItem As ListViewItem
        For Each lMaskItem In Me.lvDirExcMasks.Items
            If Not lMaskItem.Tag Is Nothing Then
                If lMaskItem.Tag.ToString = gVirtualMaskItem Then Me.lvDirExcMasks.Items.Remove(lMaskItem)
            End If
        Next
        lMaskItem = Me.lvDirExcMasks.Items.Add("new mask", 0)
        lMaskItem.Group = Me.lvDirExcMasks.Groups(0)
        lMaskItem.Tag = gNewMaskItem
        lMaskItem.BeginEdit()
    End Sub

    Private Sub llDelIncludeMask_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDelIncludeMask.LinkClicked
        deleteIncludeMask()
    End Sub
    ''' <summary>
    ''' Placeholder rows and rows without a Tag are skipped. A new row not yet stored is only
    ''' removed from the list. When the list ends up empty and a tree node is selected, a
    ''' placeholder matching the node level comes back.
    ''' </summary>
    Private Sub deleteIncludeMask()
        Dim lMaskItem As ListViewItem
        If Me.lvDirIncMasks.SelectedItems.Count > 0 Then
            For Each lMaskItem In Me.lvDirIncMasks.SelectedItems
                If lMaskItem.Tag IsNot Nothing AndAlso Not lMaskItem.Tag.ToString = gVirtualMaskItem Then
                    If Not lMaskItem.Tag.ToString = gNewMaskItem Then
                        delIncludeMask(lMaskItem.Tag.ToString, True)
                    End If
                    lMaskItem.Remove()
                End If
            Next
        End If
        If Me.lvDirIncMasks.Items.Count = 0 AndAlso Me.DirTree1.SelectedNode IsNot Nothing Then
            If Me.DirTree1.SelectedNode.Level > 0 Then
                addSameAsParentMask(Me.lvDirIncMasks)
            Else
                addNothingWillBeIncludedMask(Me.lvDirIncMasks)
            End If
        End If
    End Sub

    Private Sub llDelExcludeMask_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDelExcludeMask.LinkClicked
        deleteExcludeMask()
    End Sub
    ''' <summary>
    ''' Same rules as deleteIncludeMask. Stored exclude masks are deleted from the node, unsaved new
    ''' rows are only removed, and an emptied list gets a placeholder matching the selected node's
    ''' level.
    ''' </summary>
    Private Sub deleteExcludeMask()
        Dim lMaskItem As ListViewItem
        If Me.lvDirExcMasks.SelectedItems.Count > 0 Then
            For Each lMaskItem In Me.lvDirExcMasks.SelectedItems
                If lMaskItem.Tag IsNot Nothing AndAlso Not lMaskItem.Tag.ToString = gVirtualMaskItem Then
                    If Not lMaskItem.Tag.ToString = gNewMaskItem Then
                        delExcludeMask(lMaskItem.Tag.ToString, True)
                    End If
                    lMaskItem.Remove()
                End If
            Next
        End If
        If Me.lvDirExcMasks.Items.Count = 0 AndAlso Me.DirTree1.SelectedNode IsNot Nothing Then
            If Me.DirTree1.SelectedNode.Level > 0 Then
                addSameAsParentMask(Me.lvDirExcMasks)
            Else
                addNothingWillBeExcludedMask(Me.lvDirExcMasks)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Right-clicking selects the node under the pointer, so context-menu actions target it. On
    ''' empty space GetNodeAt returns Nothing, which clears the selection.
    ''' </summary>
    Private Sub DirTree1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DirTree1.MouseDown
        If e.Button = MouseButtons.Right Then
            Me.DirTree1.SelectedNode = Me.DirTree1.GetNodeAt(e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Include-all preset. It removes every stored include mask of the selected folder, drops a
    ''' "*.*" exclude and adds "*.*" as the only include. Warnings are off so missing or existing
    ''' entries stay silent, and the lists are then rebuilt.
    ''' </summary>
    Private Sub AllToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem1.Click
        Dim lMaskItem As ListViewItem
        For Each lMaskItem In Me.lvDirIncMasks.Items
            If lMaskItem.Tag IsNot Nothing AndAlso Not lMaskItem.Tag.ToString = gVirtualMaskItem Then
                If Not lMaskItem.Tag.ToString = gNewMaskItem Then
                    delIncludeMask(lMaskItem.Tag.ToString, True)
                End If
                lMaskItem.Remove()
            End If
        Next
        delExcludeMask("*.*", False)
        addIncludeMask("*.*", False)
        loadNodeFilters(Me.DirTree1.SelectedNode)
    End Sub

    ''' <summary>
    ''' Exclude-all preset, the opposite of the include-all handler. Stored exclude masks are
    ''' removed, a "*.*" include is dropped, and "*.*" is added as an exclude.
    ''' </summary>
    Private Sub AllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem.Click
        Dim lMaskItem As ListViewItem
        For Each lMaskItem In Me.lvDirExcMasks.Items
            If lMaskItem.Tag IsNot Nothing AndAlso Not lMaskItem.Tag.ToString = gVirtualMaskItem Then
                If Not lMaskItem.Tag.ToString = gNewMaskItem Then
                    delExcludeMask(lMaskItem.Tag.ToString, True)
                End If
                lMaskItem.Remove()
            End If
        Next
        delIncludeMask("*.*", False)
        addExcludeMask("*.*", False)
        loadNodeFilters(Me.DirTree1.SelectedNode)
    End Sub

    ''' <summary>
    ''' Adds the two temporary-file patterns without duplicate warnings, then refreshes the lists to
    ''' show them.
    ''' </summary>
    Private Sub AllTemporaryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllTemporaryToolStripMenuItem.Click
        addExcludeMask("*.tmp", False)
        addExcludeMask("*.~*", False)
        loadNodeFilters(Me.DirTree1.SelectedNode)
    End Sub

    ''' <summary>
    ''' Adjusts the preset menu to the selected folder. A folder that is not available keeps the
    ''' menu with its name but disables the include and exclude presets. An accessible folder
    ''' enables everything. An available but inaccessible folder disables the whole menu. With no
    ''' selection, the menu keeps its previous state.
    ''' </summary>
    Private Sub cmsMaskWizards_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsMaskWizards.Opening
        Dim lDirTreeNode As DirTreeNode = Me.DirTree1.SelectedNode
        If lDirTreeNode IsNot Nothing Then
            If Not lDirTreeNode.available Then
                Me.cmsMaskWizards.Enabled = True
                Me.IncludeAllFilesToolStripMenuItem.Text = "Include files for """ & lDirTreeNode.Text & """"
                Me.ExcludeAllFilesToolStripMenuItem.Text = "Exclude files from """ & lDirTreeNode.Text & """"
                Me.RemoveAllMasksToolStripMenuItem.Text = "Remove all masks from """ & lDirTreeNode.Text & """"
                Me.IncludeAllFilesToolStripMenuItem.Enabled = False
                Me.ExcludeAllFilesToolStripMenuItem.Enabled = False
            ElseIf lDirTreeNode.accessible Then
                Me.cmsMaskWizards.Enabled = True
                Me.IncludeAllFilesToolStripMenuItem.Text = "Include files for """ & lDirTreeNode.Text & """"
                Me.ExcludeAllFilesToolStripMenuItem.Text = "Exclude files from """ & lDirTreeNode.Text & """"
                Me.RemoveAllMasksToolStripMenuItem.Text = "Remove all masks from """ & lDirTreeNode.Text & """"
                Me.IncludeAllFilesToolStripMenuItem.Enabled = True
                Me.ExcludeAllFilesToolStripMenuItem.Enabled = True
            Else
                Me.IncludeAllFilesToolStripMenuItem.Text = "Include files"
                Me.ExcludeAllFilesToolStripMenuItem.Text = "Exclude files"
                Me.RemoveAllMasksToolStripMenuItem.Text = "Remove all masks"
                Me.cmsMaskWizards.Enabled = False
                Me.IncludeAllFilesToolStripMenuItem.Enabled = True
                Me.ExcludeAllFilesToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears every mask of the selected folder through the node, then redraws the lists from the
    ''' node's new state.
    ''' </summary>
    Private Sub RemoveAllMasksToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveAllMasksToolStripMenuItem.Click
        Dim lDirTreeNode As DirTreeNode = Me.DirTree1.SelectedNode
        If lDirTreeNode IsNot Nothing Then
            lDirTreeNode.removeAllMasks()
            loadNodeFilters(lDirTreeNode)
        End If
    End Sub

    ''' <summary>
    ''' Insert starts a new include row, and Delete removes the selected rows through the same paths
    ''' as the links.
    ''' </summary>
    Private Sub lvDirIncMasks_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvDirIncMasks.KeyUp
        If e.KeyCode = Keys.Insert Then
            addIncludeMask()
        ElseIf e.KeyCode = Keys.Delete Then
            deleteIncludeMask()
        End If
    End Sub

    Private Sub lvDirExcMasks_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvDirExcMasks.KeyUp
        If e.KeyCode = Keys.Insert Then
            addExcludeMask()
        ElseIf e.KeyCode = Keys.Delete Then
            deleteExcludeMask()
        End If
    End Sub

    ''' <summary>
    ''' The Shift+Insert test must come first. Otherwise the plain Insert branch would also catch
    ''' Shift+Insert and add an include row.
    ''' </summary>
    Private Sub DirTree1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DirTree1.KeyUp
        If e.KeyCode = Keys.Insert And e.Modifiers = Keys.Shift Then
            addExcludeMask()
        ElseIf e.KeyCode = Keys.Insert Then
            addIncludeMask()
        End If
    End Sub

    Private Sub llWizIncl_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWizIncl.LinkClicked
        ' Opens the preset menu just below and right of the link, offset 4 pixels on each axis.
        Me.cmsMaskWizards.Show(Me.llWizIncl, 4, 4)
    End Sub

    ''' <summary>
    ''' Document preset. It replaces a "*.*" include with four document extensions, silently
    ''' skipping ones already present or absent.
    ''' </summary>
    Private Sub DocuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocuToolStripMenuItem.Click
        delIncludeMask("*.*", False)
        addIncludeMask("*.doc", False)
        addIncludeMask("*.docx", False)
        addIncludeMask("*.rtf", False)
        addIncludeMask("*.txt", False)
        loadNodeFilters(Me.DirTree1.SelectedNode)
    End Sub

    ''' <summary>
    ''' Image preset. Like the document preset, it swaps a "*.*" include for four image extensions.
    ''' </summary>
    Private Sub ImagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImagesToolStripMenuItem.Click
        delIncludeMask("*.*", False)
        addIncludeMask("*.jpg", False)
        addIncludeMask("*.gif", False)
        addIncludeMask("*.bmp", False)
        addIncludeMask("*.png", False)
        loadNodeFilters(Me.DirTree1.SelectedNode)
    End Sub

    ''' <summary>
    ''' Toggling subdirectories forces a full rebuild of the tree. A custom load reloads the masks
    ''' stored for the task, and a default load is redone with "*.*", whatever mask was used before.
    ''' The initialized flag blocks this during initialize.
    ''' </summary>
    Private Sub cbIncludeSubdirectories_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbIncludeSubdirectories.CheckedChanged
        If initialized Then
            If gLastLoadState = "CUSTOM" Then
                loadFilters(True)
            Else
                loadDefaultFilters(True, "*.*")
            End If
        End If
    End Sub
End Class
