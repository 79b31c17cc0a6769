''' <summary>
''' Shows the details of one backup task in a workspace: a tree on the left picks which panel of
''' flpSections is visible, and each panel is filled from gConfig (task settings), gFcm (recently
''' copied files) or the task's backlog folder. A tree node and its panel are linked only by name,
''' panel name being "sp" plus node key, so choosing a node, calling initialize or pressing reload
''' all go through activateSection and the loader matching the visible panel. config and fcm must be
''' assigned before the control loads and before initialize, since the load handler and the loaders
''' read them without checks.
''' </summary>
Public Class TaskInfo
    Inherits WorkSpace

    Dim gLoading As Boolean = True
    Dim gNeedsRestart As Boolean = False

#Region "Base"

    Private gActiveSection As Panel = Nothing
    ''' <summary>
    ''' Left at its default value, so an activated panel gets no margin inside the flow panel.
    ''' </summary>
    Private Shared gEmptyMargin As Padding
    Private gParentNodeFont As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
    Private gSettings As TreeNode = Nothing
    Private gUpdate As TreeNode = Nothing
    Private gRestore As TreeNode = Nothing

    Private gConfig As TaskConfiguration = Nothing

    'Object containing recently files copied 
    Private gFcm As FileChangeMonitorV2 = Nothing

    Public Property config() As TaskConfiguration
        Get
            Return gConfig
        End Get
        Set(ByVal value As TaskConfiguration)
            gConfig = value
        End Set
    End Property

    Public Property fcm() As FileChangeMonitorV2
        Get
            Return gFcm
        End Get
        Set(ByVal value As FileChangeMonitorV2)
            gFcm = value
        End Set
    End Property

    Private Sub MainSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The restore view is given the monitor's configuration and the restore button it
        ' controls, so gFcm must already be set here.
        FileRestorer1.config = gFcm.config
        FileRestorer1.restoreButton = btRestore
    End Sub

    ''' <summary>
    ''' The tree is rebuilt before a section is activated, because activateSection looks up the
    ''' selected node in gSettings and gRestore, which buildTree fills. Any mode other than Restore
    ''' opens the Basic panel.
    ''' </summary>
    Public Overrides Function initialize(ByVal initMode As WorkSpace.initMode) As Boolean
        buildTree()

        If initMode = WorkSpace.initMode.Restore Then
            activateSection(spnRestore)
            loadRestoreSearchPage()
            phSettingsSection.showReload()
        Else
            activateSection(spnBasic)
            loadBasicInfo()
            phSettingsSection.showReload()
        End If

        Return True
    End Function


    ''' <summary>
    ''' The panel activated last decides what is reloaded; an unknown name reloads nothing.
    ''' </summary>
    Private Sub doReload() Handles phSettingsSection.doReload
        If gActivePanel.Name = "spnBacklog" Then
            loadBacklogList()
        ElseIf gActivePanel.Name = "spnBackupHistory" Then
            loadBackupHistory()
        ElseIf gActivePanel.Name = "spnBasic" Then
            loadBasicInfo()
        ElseIf gActivePanel.Name = "spnRestore" Then
            loadRestoreSearchPage()
        End If
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        WorkSpaceManager.getInstance.CloseTaskInfo(gConfig)
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WorkSpaceManager.getInstance.CloseSettings()
    End Sub

#End Region

#Region "Tree handling"

    ''' <summary>
    ''' BeginUpdate and EndUpdate keep the tree from repainting once per added node.
    ''' </summary>
    Private Sub buildTree()
        Me.flpSections.BackColor = Color.White

        Me.tvSettings.BeginUpdate()
        Me.tvSettings.Nodes.Clear()

        'First add the root tree nodes
        addRootTaskNodes()

        'Then the tree nodes
        addStandardTaskNodes()

        'Finally add the spacer nodes
        addSpacerNodes()

        Me.tvSettings.ExpandAll()

        Me.tvSettings.EndUpdate()
    End Sub

    Private Sub addRootTaskNodes()
        gSettings = Me.tvSettings.Nodes.Add("nInfo", "Task Info", 0, 0)
        gSettings.NodeFont = gParentNodeFont

        ' The Restore branch exists only when restoring is allowed, so gRestore stays Nothing
        ' otherwise and lookups in it are skipped.
        If App.canRestore Then
            gRestore = Me.tvSettings.Nodes.Add("nRestore", "Restore", 0, 0)
            gRestore.NodeFont = gParentNodeFont
        End If
    End Sub

    Private Sub addStandardTaskNodes()
        gSettings.Nodes.Add("nBasic", "Basic", 1, 1)
        gSettings.Nodes.Add("nBacklog", "Backlog", 2, 2)
        gSettings.Nodes.Add("nBackupHistory", "Backup History", 3, 3)
        If App.canRestore Then gRestore.Nodes.Add("nRestore", "Restore files", 4, 4)
    End Sub

    Private Sub addSpacerNodes()
        gSettings.Nodes.Add("nSpacerGeneral", "", 999, 999)
    End Sub
#End Region

#Region "Show and hide sections"

    ''' <summary>
    ''' Every child of flpSections is treated as a Panel, and panels are matched by Name rather than
    ''' by reference.
    ''' </summary>
    Private Sub HideAllPanelsBut(ByVal aPanel As Panel)
        Dim lPanel As Panel

        For Each lPanel In Me.flpSections.Controls
            If lPanel.Name = aPanel.Name Then
                Me.gActiveSection = lPanel
                lPanel.Visible = True
            Else
                lPanel.Visible = False
            End If
        Next
    End Sub

    Private Sub activateSection(ByVal aPanel As Panel)
        If aPanel Is Nothing Then Exit Sub

        HideAllPanelsBut(aPanel)
        aPanel.Width = Me.flpSections.Width
        aPanel.Margin = gEmptyMargin

        ' Dropping the "sp" prefix yields the node key, e.g. "spnBasic" becomes "nBasic".
        Dim lNodeName As String = aPanel.Name.Substring(2)

        Dim lNode As TreeNode = Nothing

        ' The Basic, Backlog and Backup History keys are found under gSettings. For "nRestore",
        ' gSettings.Nodes("nRestore") gives Nothing, so the second lookup finds the "Restore
        ' files" child under gRestore.
        If Not gSettings Is Nothing And lNode Is Nothing Then lNode = gSettings.Nodes(lNodeName)
        If Not gRestore Is Nothing And lNode Is Nothing Then lNode = gRestore.Nodes(lNodeName)

        Me.tvSettings.SelectedNode = lNode


        ' The panel's Tag, when set, becomes the header title.
        If aPanel.Tag IsNot Nothing Then
            phSettingsSection.title = aPanel.Tag.ToString
        End If

        sectionActivated(aPanel)

        gActivePanel = aPanel
    End Sub

    ''' <summary>
    ''' Read by doReload to decide which section to refresh.
    ''' </summary>
    Private gActivePanel As Panel = Nothing
    Private Sub sectionActivated(ByVal aPanel As Panel)
        If aPanel.Name = "spnBasic" Then
            loadBasicInfo()
        ElseIf aPanel.Name = "spnBacklog" Then
            loadBacklogList()
        ElseIf aPanel.Name = "spnBackupHistory" Then
            loadBackupHistory()
        ElseIf aPanel.Name = "spnRestore" Then
            loadRestoreSearchPage()
        End If
    End Sub
#End Region

#Region "Events"
    Private Sub tvSettings_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvSettings.AfterSelect
        If tvSettings.SelectedNode Is Nothing Then Exit Sub
        Dim lTab As String = tvSettings.SelectedNode.Name

        ' The inverse of activateSection's mapping: node "nBacklog" selects panel "spnBacklog".
        ' Nodes without a panel, such as the spacer, leave the current section as it is.
        Dim lC As Panel = CType(flpSections.Controls("sp" & lTab), Panel)
        If Not lC Is Nothing Then
            activateSection(lC)
        End If
    End Sub

#End Region

#Region "Specialized loading functions"

    Private Sub loadRestoreSearchPage()
        FileRestorer1.loadRecentFiles(gFcm.getLastFilesCopied())
        FileRestorer1.showSearchPage(gFcm.config)
    End Sub

    ''' <summary>
    ''' The restore button belongs only to the restore view, so each other loader hides it.
    ''' </summary>
    Private Sub loadBasicInfo()
        btRestore.Visible = False

        lbTaskName.Text = gConfig.Name

        If gConfig.Description Is Nothing Or gConfig.Description = "" Then
            lbDescription.Text = "[ no description ]"
        Else
            lbDescription.Text = gConfig.Description
        End If

        ' Produces the type, a dash and the lower-cased edit mode name, e.g. "<type> - expert".
        lbType.Text = gConfig.Type & " - " & gConfig.editMode.ToString.ToLowerInvariant

        lbSource.Text = gConfig.SourcePath
        lbTarget.Text = gConfig.TargetPath

        ' The preserve-directories row is shown only for tasks edited in Expert mode.
        If gConfig.editMode = App.SkillModes.Expert Then
            If gConfig.PreserveDirStruct Then
                lbPreserveDirs.Text = "Yes"
            Else
                lbPreserveDirs.Text = "No"
            End If

            lbPresDirText.Visible = True
            lbPreserveDirs.Visible = True
        Else
            lbPresDirText.Visible = False
            lbPreserveDirs.Visible = False
        End If
    End Sub

    Private Sub loadBackupHistory()
        btRestore.Visible = False

        lbCopyHistory.BeginUpdate()
        lbCopyHistory.Items.Clear()


        ' Inserting at index 0 reverses the order: files returned as a, b, c appear as c, b, a, so
        ' the last one returned is on top.
        If gFcm Is Nothing Then
            lbCopyHistory.Items.Insert(0, "No data available!")
        Else
            Dim lHasFiles As Boolean = False
            For Each lFileName As String In gFcm.getLastFilesCopied
                lbCopyHistory.Items.Insert(0, lFileName)
                lHasFiles = True
            Next

            If Not lHasFiles Then lbCopyHistory.Items.Insert(0, "No files have been backupped since startup!")
        End If

        lbCopyHistory.EndUpdate()
    End Sub

    Private Sub loadBacklogList()
        BacklogListLoader()
    End Sub

    ''' <summary>
    ''' Checked on every file of the backlog loop, so a load that pumps messages can be stopped by
    ''' another load that starts and finishes during that pumping.
    ''' </summary>
    Private gAbortBacklogLoading As Boolean = False
    Private Sub BacklogListLoader()
        btRestore.Visible = False

        gAbortBacklogLoading = False
        lvBackLog.Items.Clear()

        tbBacklogReasons.Text = "Loading backlog list..."
        ' Lets the placeholder text paint before the possibly slow file scan.
        Application.DoEvents()

        Dim lFiles() As String
        Dim lCount As Integer = 0

        lFiles = IO.Directory.GetFiles(App.getBackLogPath(gConfig.Name), App.getBackLogFilter)

        ' Messages are pumped after every 50th file, e.g. after files 50 and 100 of 120, keeping
        ' the window responsive without pumping on each file.
        For Each lF As String In lFiles
            lCount += 1
            If lCount = 50 Then
                lCount = 0
                Application.DoEvents()
            End If

            If gAbortBacklogLoading Then Exit For

            Dim lBacklogFile As New BackLogFile

            ' Files that fail to load are skipped without a list entry. The full file path is
            ' passed as the lookup key, and the same path is what the item's Tag keeps.
            If lBacklogFile.loadBackLogByHash(gConfig.Name, lF) Then
                Dim lItem As ListViewItem = Me.lvBackLog.Items.Add(lBacklogFile.backloggedFile)
                lItem.Tag = lF                  'This item contains the key in the bl database
            End If
        Next

        ' The message depends on the number of files found, not on how many loaded, so a folder of
        ' unreadable files still shows the "select a file" text.
        If lFiles.Length > 0 Then
            tbBacklogReasons.Text = "Select a backlog file to see the backlog reasons or rightclick on the list for options."
        Else
            tbBacklogReasons.Text = "There are currently no backlog files for this task."
        End If
        ' A load that this one interrupted, still pumping messages in its loop, stops when it
        ' goes on, so it adds no files a second time.
        gAbortBacklogLoading = True
    End Sub

    Private Sub lvBackLog_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvBackLog.SelectedIndexChanged
        If Me.lvBackLog.SelectedItems.Count = 0 Then Exit Sub

        ' The Tag set by BacklogListLoader is read back here to reload that one backlog file and
        ' show its reasons.
        Dim lHash As String = lvBackLog.SelectedItems(0).Tag.ToString
        Dim lBacklogFile As New BackLogFile

        If lBacklogFile.loadBackLogByHash(gConfig.Name, lHash) Then
            ' Bare carriage returns are widened to CR LF so the text box breaks lines, and Trim
            ' drops leading and trailing blank space.
            tbBacklogReasons.Text = lBacklogFile.reasons.Replace(vbCr, vbCrLf).Trim
        Else
            tbBacklogReasons.Text = "Could not read backlog file!"
        End If


    End Sub

    Private Sub pgTaskProperties_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        e.Cancel = True
    End Sub

#End Region

    Private Sub tsmiProcessBacklogNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiProcessBacklogNow.Click
        ' Acts on the task manager's currently selected task, not on gConfig.
        WorkSpaceManager.getInstance.gTaskManager.selectedTask.ProcessBacklogManual()
    End Sub

    Private Sub tsmiCleanupBacklog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCleanupBacklog.Click
        WorkSpaceManager.getInstance.gTaskManager.selectedTask.CleanupBacklog()

        ' The list is rebuilt so entries removed by the cleanup disappear.
        loadBacklogList()
    End Sub

    Private Sub RefreshListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshListToolStripMenuItem.Click
        loadBacklogList()
    End Sub

    Private Sub btSCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Leaving the results shows the restore button again, and starting a new search hides it.
        btRestore.Visible = True

        FileRestorer1.cancelResults()
    End Sub

    Private Sub btNewSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        btRestore.Visible = False
        FileRestorer1.showSearchPage(gFcm.config)
    End Sub

    Private Sub btRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRestore.Click
        FileRestorer1.restore()
    End Sub

    Private Sub DetailsOnThisBacklogFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsOnThisBacklogFileToolStripMenuItem.Click
        If Me.lvBackLog.SelectedItems.Count > 0 Then
            ' The Tag holds the backlog file path stored by BacklogListLoader; only the first
            ' selected item is shown.
            Dim lHash As String = Me.lvBackLog.SelectedItems(0).Tag

            MsgBox(lHash)
        End If
    End Sub
End Class
