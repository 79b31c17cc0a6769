' Drives the section-based task editor: it rebuilds the options tree for the chosen skill mode,
' maps tree nodes to panels through a "pt" name prefix, and shows one panel at a time in
' taskFlowPanel. activateSection is the central step, since it updates gActiveSection, the
' Save/Next button and the tree selection together. In Create mode, nextRequiredPanel turns the
' Save button into a Next button that walks a fixed order of panels. Once that order runs out,
' btSave_Click saves the task, loads or reloads it in the task manager and closes the tab. If the
' save fails, it switches to the task status panel instead.
Imports Solnenor.App

Partial Public Class TaskConfigurator
    Inherits WorkSpace
    Public Enum ValidateMode
        type
        navigate
        save
    End Enum

    ''' <summary>
    ''' Adds a node with an empty caption and image index 999 at the end of each group, so it must
    ''' run after the section nodes are added; the remote group gets one only when the selected type
    ''' is "FTP".
    ''' </summary>
    Private Sub addSpacerNodes()
        gGeneral.Nodes.Add("nSpacerGeneral", "", 999, 999)
        gFiles.Nodes.Add("nSpacerFiled", "", 999, 999)
        If gSelectedType = "FTP" Then
            gRemote.Nodes.Add("nSpacerRemote", "", 999, 999)
        End If
        gAdditional.Nodes.Add("nSpacerAdditional", "", 999, 999)

    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree inside BeginUpdate/EndUpdate so the clear and re-add is drawn once.
    ''' Expert differs from Novice by adding the advanced nodes and activating the task type panel
    ''' without a reload; any other mode leaves everything unchanged.
    ''' </summary>
    Private Sub setTaskView(ByVal aSkillMode As App.SkillModes)
        If aSkillMode = SkillModes.Novice Then
            tvOptionsTree.BeginUpdate()
            tvOptionsTree.Nodes.Clear()
            addRootTaskNodes()
            addStandardTaskNodes()
            addSpacerNodes()

            tvOptionsTree.ExpandAll()
            tvOptionsTree.EndUpdate()

            gTaskViewModeBasic = True
            gTaskEditMode = aSkillMode
            setTaskMode(aSkillMode)
        ElseIf aSkillMode = SkillModes.Expert Then
            tvOptionsTree.BeginUpdate()
            tvOptionsTree.Nodes.Clear()
            addRootTaskNodes()
            addStandardTaskNodes()
            addAdvancedTaskNodes()
            addSpacerNodes()
            activateSection(Me.ptnTaskType, False)
            tvOptionsTree.ExpandAll()
            tvOptionsTree.EndUpdate()

            gTaskViewModeBasic = False
            gTaskEditMode = aSkillMode
            setTaskMode(aSkillMode)
        End If
    End Sub

    ''' <summary>
    ''' Maps the skill mode to the combo box caption shown to the user: Expert to "Advanced" and
    ''' Novice to "Standard".
    ''' </summary>
    Private Sub setTaskMode(ByVal aSkillMode As App.SkillModes)
        If aSkillMode = SkillModes.Expert Then
            cbTaskMode.Text = "Advanced"
        ElseIf aSkillMode = SkillModes.Novice Then
            cbTaskMode.Text = "Standard"
        End If
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WorkSpaceManager.getInstance.CloseTask(gConfig)
    End Sub

    ''' <summary>
    ''' Returns the panel the Next button should lead to, or Nothing when the button should read
    ''' Save. The step is chosen from gActiveSection. Outside Create mode it is always Nothing.
    ''' </summary>
    Private Function nextRequiredPanel(ByVal aCurrentPanel As Panel) As Panel

        If Me.gMode = initMode.Create Then

            ' Standard order traced: TaskType → TaskName → SourceTarget, then RemoteAccess only
            ' for FTP, where no further step follows.
            If gActiveSection Is ptnTaskType Then
                Return ptnTaskName
            ElseIf gActiveSection Is ptnTaskName Then
                Return ptnSourceTarget
            ElseIf gTaskEditMode = SkillModes.Expert Then
                If gActiveSection Is ptnSourceTarget Then
                    Return ptnFilters
                ElseIf gActiveSection Is ptnFilters Then
                    Return ptnFileVersioning
                ElseIf gActiveSection Is ptnFileVersioning Then
                    If gSelectedType = "FTP" Then
                        Return ptnRemoteAccess
                    Else
                        Return ptnGroupSetter
                    End If
                ElseIf gActiveSection Is ptnFileMonitor Then
                    If gSelectedType = "FTP" Then
                        Return ptnRemoteAccess
                    Else
                        Return ptnGroupSetter
                    End If
                ElseIf gActiveSection Is ptnRemoteAccess Then
                    Return ptnGroupSetter
                End If
            ElseIf gActiveSection Is ptnSourceTarget And gSelectedType = "FTP" Then
                Return ptnRemoteAccess
            End If
        End If

        Return Nothing

    End Function

    Private Sub activateSection(ByVal aPanel As Panel, ByVal aReload As Boolean)
        If aPanel IsNot Nothing Then
            Dim lStoredNode As System.Windows.Forms.TreeNode
            Dim lSectionName As String
            Dim lInitializingStatus As Boolean
            Try
                'block events if called from code
                lInitializingStatus = gInitializing
                gInitializing = True

                ' Must come before nextRequiredPanel below, because it sets gActiveSection, which
                ' is what nextRequiredPanel reads.
                HideAllPanelsBut(aPanel)

                'reset the save button
                If aPanel Is ptnTaskStatus Then
                    ' Errors block saving. Warnings allow "Save Anyway", which is widened to 100
                    ' and moved to Cancel.Left - 125, so its right edge stays 25 px left of
                    ' Cancel, as with the normal 75 px button at Cancel.Left - 100.
                    If gErrorNode.Nodes.Count > 0 Then
                        btSave.Enabled = False
                        btSave.Text = "&Save"
                        btSave.Width = 75
                        btSave.Left = btCancel.Left - 100
                    ElseIf gWarningNode.Nodes.Count > 0 Then
                        btSave.Enabled = True
                        btSave.Text = "Save &Anyway"
                        btSave.Width = 100
                        btSave.Left = btCancel.Left - 125
                    Else
                        btSave.Enabled = True
                        btSave.Text = "&Save"
                        btSave.Width = 75
                        btSave.Left = btCancel.Left - 100
                    End If
                Else
                    btSave.Enabled = True
                    If nextRequiredPanel(aPanel) IsNot Nothing Then
                        btSave.Enabled = True
                        btSave.Text = "&Next"
                    Else
                        btSave.Text = "&Save"
                    End If
                End If


                aPanel.Width = taskFlowPanel.Width
                aPanel.Margin = gEmptyMargin
                ' Drops the "pt" prefix so the panel name matches its tree node key, e.g.
                ' ptnTaskType → nTaskType. This is the inverse of the lookup in
                ' tvOptionsTree_AfterSelect.
                lSectionName = aPanel.Name.Substring(2)

                lStoredNode = Nothing
                ' Searches each group in turn and keeps the first match. TreeNodeCollection's key
                ' indexer returns Nothing when the key is absent, so the search falls through to
                ' the next group.
                If gGeneral IsNot Nothing And lStoredNode Is Nothing Then lStoredNode = gGeneral.Nodes(lSectionName)
                If gFiles IsNot Nothing And lStoredNode Is Nothing Then lStoredNode = gFiles.Nodes(lSectionName)
                If gRemote IsNot Nothing And lStoredNode Is Nothing Then lStoredNode = gRemote.Nodes(lSectionName)
                If gAdditional IsNot Nothing And lStoredNode Is Nothing Then lStoredNode = gAdditional.Nodes(lSectionName)
                If gTaskStatus IsNot Nothing And lStoredNode Is Nothing Then
                    ' Validation is re-run only for a section found under the status group, and
                    ' only when a reload was requested.
                    If aReload Then verifyTask(ValidateMode.save)
                    lStoredNode = gTaskStatus.Nodes(lSectionName)
                End If

                'select the related node
                tvOptionsTree.SelectedNode = lStoredNode

                If aPanel.Tag IsNot Nothing Then
                    phTaskSection.title = aPanel.Tag.ToString
                End If
            Catch ex As Exception
                NotificationManager.NotifyError(Me.Name, "Could not activate section " & aPanel.Name & ": " & ex.Message, False)
            Finally
                'reevaluate the initialisation status
                gInitializing = lInitializingStatus
            End Try
        End If
    End Sub

    Private Sub HideAllPanelsBut(ByVal aPanel As Panel)
        ' In Expert mode, any panel whose name begins with the chosen panel's name is also shown,
        ' so a panel named as the chosen one plus a suffix appears alongside it.
        For Each lPanel As Panel In taskFlowPanel.Controls
            If lPanel.Name = aPanel.Name Then
                gActiveSection = lPanel
                lPanel.Visible = True
            ElseIf gTaskEditMode = SkillModes.Expert And lPanel.Name.StartsWith(aPanel.Name) Then
                lPanel.Visible = True
            Else
                lPanel.Visible = False
            End If
        Next
    End Sub

    Private Sub tsbType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideAllPanelsBut(ptnTaskType)
    End Sub

    Private Sub tsbTaskName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideAllPanelsBut(ptnTaskName)
    End Sub

    Private Sub tsbRemoteSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideAllPanelsBut(ptnRemoteAccess)
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        ' Either advances the wizard, reloading the target section, or saves. Saving passes True
        ' only when the status panel is already showing.
        Dim lNextPanel As Panel = nextRequiredPanel(gActiveSection)
        If lNextPanel IsNot Nothing Then
            activateSection(lNextPanel, True)
        Else
            If ptnTaskStatus.Visible = True Then
                If save(True) = True Then
                    If Me.gMode = initMode.Create Then
                        ' A newly created task is loaded from its config file. An existing one is
                        ' reloaded from gConfig. In both cases the tab is then closed by its
                        ' parent's name.
                        WorkSpaceManager.getInstance.taskManager.loadTask(getConfigFile(gConfig.Name), False)
                    Else
                        WorkSpaceManager.getInstance.taskManager.reloadTask(gConfig)
                    End If
                    WorkSpaceManager.getInstance.CloseTask(Me.Parent.Name)
                End If
            Else
                If save(False) Then
                    If Me.gMode = initMode.Create Then
                        WorkSpaceManager.getInstance.taskManager.loadTask(getConfigFile(gConfig.Name), False)
                    Else
                        WorkSpaceManager.getInstance.taskManager.reloadTask(gConfig)
                    End If
                    WorkSpaceManager.getInstance.CloseTask(Me.Parent.Name)
                Else
                    ' A failed save adds the status node if needed and switches to the status
                    ' panel.
                    showTaskStatusNode()
                    activateSection(ptnTaskStatus, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates the status group only once, and later calls do nothing. Its child key "nTaskStatus"
    ''' maps to ptnTaskStatus through the "pt" prefix.
    ''' </summary>
    Public Sub showTaskStatusNode()
        If gTaskStatus Is Nothing Then
            gTaskStatus = tvOptionsTree.Nodes.Add("nTaskStatusHead", "Task status   ", 0, 0)
            gTaskStatus.NodeFont = gParentNodeFont

            Dim lStatusNode As System.Windows.Forms.TreeNode = gTaskStatus.Nodes.Add("nTaskStatus", "Errors & Warnings", 10, 10)
            lStatusNode.EnsureVisible()
        End If
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        WorkSpaceManager.getInstance.CloseTask(Me.Parent.Name)
    End Sub

    Private Sub tvOptionsTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvOptionsTree.AfterSelect
        If tvOptionsTree.SelectedNode Is Nothing Then Exit Sub

        Dim lNodeName As String = tvOptionsTree.SelectedNode.Name
        ' A node opens a panel only if taskFlowPanel holds a control named "pt" plus the node key.
        ' Group and spacer nodes without a matching panel are ignored.
        Dim lPanel As Panel = taskFlowPanel.Controls.Item("pt" & lNodeName)
        If lPanel IsNot Nothing Then
            activateSection(lPanel, False)
        End If
    End Sub

    Private Sub cbTaskMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTaskMode.SelectedIndexChanged
        setTaskView(stringToSkillMode(cbTaskMode.Text))
    End Sub

    Private Sub tbNewGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbNewGroup.Click
        WorkSpaceManager.getInstance.EditGroups()
    End Sub

    Private Sub bgwDriveTypeDetector_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwDriveTypeDetector.DoWork
        ' Clears the flag before detecting. If redoDetection is true again when the worker
        ' completes, detection runs once more.
        redoDetection = False
        displayDriveTypeByWorker()
    End Sub

    Private Sub bgwDriveTypeDetector_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwDriveTypeDetector.RunWorkerCompleted
        If redoDetection Then
            bgwDriveTypeDetector.RunWorkerAsync()
        End If
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
    End Sub

    Private Sub lEvaluate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lEvaluate.LinkClicked
        Dim lIOResource As New IOResource
        lIOResource.basePath = tbTargetPath.Text
        MsgBox(lIOResource.basePath)
    End Sub

End Class
