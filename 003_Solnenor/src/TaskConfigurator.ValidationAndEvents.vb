' Checks the task settings typed into this configuration form and lists each problem as an error
' or warning node in the status tree, together with a status message. It also handles the form's
' events: text and selection changes rerun verifyTask, the task type chosen in lvTypes switches
' the view, and drive-type detection runs through a BackgroundWorker. gErrorNode, gWarningNode,
' gSelectedType and gReloadFilter are shared between the validator and the handlers. The options
' tree is built in order: addRootTaskNodes creates the parent nodes that addStandardTaskNodes and
' addAdvancedTaskNodes then fill.
Imports System.IO

Partial Public Class TaskConfigurator
    Inherits WorkSpace

#Region "Validator"
    ''' <summary>
    ''' Returns True when no error was added; warnings never make it fail. aValidateMode controls
    ''' how strict the check is, since many checks only run at or above a given level. Each problem
    ''' is added through addValidationError or addValidationWarning, so the tree, the header counts
    ''' and lbTaskStatus all come from one pass.
    ''' </summary>
    Public Function verifyTask(ByVal aValidateMode As ValidateMode) As Boolean
        Dim hasErrors As Boolean = False
        Dim hasWarnings As Boolean = False

        'reset error/warning node
        gErrorNode.Nodes.Clear()
        ' The headers are reset here because the add methods only rewrite them when a node is
        ' added, so a pass with no problems still shows the correct zero counts.
        gErrorNode.Text = "Errors (0)"
        gWarningNode.Nodes.Clear()
        gWarningNode.Text = "Warnings (0)"

        'check filters
        If FilterConfigurator1.DirTree1.notAvailableDirs.Count > 0 Then
            ' Only unreachable directories that carry masks are listed, but hasWarnings is set
            ' whenever any directory is unreachable.
            For Each dtn As DirTreeNode In FilterConfigurator1.DirTree1.notAvailableDirs
                ' Passing the DirTreeNode itself lets tvErrors_AfterSelect select that directory
                ' when the user clicks the warning.
                If dtn.hasMasks Then addValidationWarning(dtn, ptnFilters, "Filter path does not exist: " & dtn.getPath())
            Next
            ' An unreachable filter directory is a warning, not an error.
            hasWarnings = True
        End If

        'check if we are initializing
        If gInitializing Then Return Not (hasErrors)

        'check task type selection
        If gSelectedType = "" Then
            ' Because the name checks below are ElseIf branches, a task with no type gets no name
            ' errors in the same pass.
            addValidationError(lvTypes, ptnTaskType, "Please specify the type for this task.")
            hasErrors = True

        'check name
        ElseIf mode = initMode.Create Then
            'We are creating a new task
            If tbTaskName.Text = "" And aValidateMode >= TaskConfigurator.ValidateMode.navigate Then
                'name can not be empty
                addValidationError(tbTaskName, ptnTaskName, "Please specify the name for this task.")
                hasErrors = True
            End If

            ' This duplicate-name check runs in every validate mode, unlike the empty-name check
            ' above, so it runs even on typing.
            If IO.File.Exists(App.getConfigFile(tbTaskName.Text)) Then
                'This file already exists 
                addValidationError(tbTaskName, ptnTaskName, "A task with this name already exists!")
                hasErrors = True
            End If

        ElseIf mode = initMode.Edit Then
            'We are in edit mode, check if the name is changed
            If tbTaskName.Text = "" And aValidateMode >= TaskConfigurator.ValidateMode.navigate Then
                'name can not be empty
                addValidationError(tbTaskName, ptnTaskName, "A task must have a name!")
                hasErrors = True
            End If

            'ohh, the name has changed, but is the new name not already used
            If tbTaskName.Text <> gConfig.Name And aValidateMode >= TaskConfigurator.ValidateMode.type And IO.File.Exists(App.getConfigFile(tbTaskName.Text)) Then
                'This file already exists 
                addValidationError(tbTaskName, ptnTaskName, "A task with this name already exists!")
                hasErrors = True
            End If
        Else
            ' Only Create and Edit are handled, so any other mode stops validation with an
            ' exception.
            Throw New Exception("Unsupported mode " & mode.ToString)
        End If

        'check source
        If tbSourcePath.Text = "" And aValidateMode >= TaskConfigurator.ValidateMode.save Then
            'source must be filled in
            addValidationError(tbSourcePath, ptnSourceTarget, "You must specify a source path!")
            hasErrors = True
        End If

        ' This runs in every mode; isValidPath accepts an empty string, so an empty source adds no
        ' error here.
        If Not isValidPath(tbSourcePath.Text) Then
            'source must be a correct path
            addValidationError(tbSourcePath, ptnSourceTarget, "The source path is not valid!") 'I18N
            hasErrors = True
        End If

        'check target
        If tbTargetPath.Text = "" And aValidateMode >= TaskConfigurator.ValidateMode.save Then
            'target must be filled in
            addValidationError(tbTargetPath, ptnSourceTarget, "You must specify a target path!")
            hasErrors = True
        End If

        If Not isValidPath(tbTargetPath.Text) Then
            'target must be a correct path
            addValidationError(tbTargetPath, ptnSourceTarget, "The target path is not valid!") 'I18N
            hasErrors = True
        End If

        'check if target = source
        If tbSourcePath.Text <> "" And tbTargetPath.Text = tbSourcePath.Text Then
            'target must not be equal to source
            addValidationError(tbTargetPath, ptnSourceTarget, "Target can not equal to source!") 'I18N
            hasErrors = True
        End If


        'check if target <> subdir of source
        If tbSourcePath.Text <> "" And InStr(App.formattedPath(tbTargetPath.Text), App.formattedPath(tbSourcePath.Text), CompareMethod.Text) > 0 Then
            'target must not be a subdirectory of source
            addValidationError(tbTargetPath, ptnSourceTarget, "Target can not be subdirectory of source!") 'I18N
            hasErrors = True
        End If

        'check backupDelay field
        Dim bdtest As Integer
        Try
            ' Dots and commas become "x" so that text like "2.5" or "1,000" makes CInt throw
            ' instead of being rounded or read with culture separators. Empty text also throws
            ' InvalidCastException, and a number too large for an Integer OverflowException.
            bdtest = CInt(tbBackupDelay.Text.Replace(".", "x").Replace(",", "x"))
        Catch e As Exception
            addValidationError(tbBackupDelay, ptnFileMonitor, "The backup delay must be an integer value!")
            hasErrors = True
        End Try

        'check Port value
        Dim pt As Integer
        Try
            ' Only checks that the port text is an integer. btRemoteTest_Click parses the same
            ' text again when testing the connection.
            pt = CInt(tbRemotePort.Text.Replace(".", "x").Replace(",", "x"))
        Catch e As Exception
            addValidationError(tbRemotePort, ptnRemoteAccess, "The remote port must be an integer value!") 'i18n
            hasErrors = True
        End Try

        'check bufferdelay field
        Dim bddtest As Integer
        Try
            ' Only checks the format; the range check follows in a separate Try block.
            bddtest = CInt(tbBufferDelay.Text.Replace(".", "x").Replace(",", "x"))
        Catch e As Exception
            addValidationError(tbBufferDelay, ptnSourceTargetAdv1, "The backlog delay must be an integer value!")
            hasErrors = True
        End Try

        'And can it be zero
        Try
            ' Example: "0" is rewritten to "1" with a warning, and the next check then also warns
            ' because 1 is under 10, so two warnings appear.
            If (CInt(tbBufferDelay.Text) < 1) Then
                tbBufferDelay.Text = "1"
                addValidationWarning(tbBufferDelay, ptnSourceTargetAdv1, "The backlog delay must be 1 second or more, the value has been set to 1!")
                hasWarnings = True
            End If

            'WARNING: too low value issue
            If (CInt(tbBufferDelay.Text) < 10) Then
                addValidationWarning(tbBufferDelay, ptnSourceTargetAdv1, "The backlog delay is less than 10 seconds, this might stress your system (recommended value = 30 seconds or more)!")
                hasWarnings = True
            End If

        Catch e As Exception
            addValidationError(tbBufferDelay, ptnSourceTargetAdv1, "The backlog delay must be an integer value!")
            hasErrors = True
        End Try

        'check numberOfVersions field
        Dim nvtest As Integer
        Try
            nvtest = CInt(tbNrOfVersions.Text.Replace(".", "x").Replace(",", "x"))
        Catch e As Exception
            addValidationError(tbNrOfVersions, ptnFileVersioning, "The number of versions must be an integer value!")
            hasErrors = True
        End Try

        'And can it be zero
        Try
            ' Negative values are clamped to 0 in the text box itself, so the corrected value is
            ' what gets saved.
            If (CInt(tbNrOfVersions.Text) < 0) Then
                tbNrOfVersions.Text = "0"
                addValidationWarning(tbNrOfVersions, ptnFileVersioning, "The number of versions must be 0 or more, the value has been set to 0!")
                hasWarnings = True
            End If
        Catch e As Exception
            addValidationError(tbNrOfVersions, ptnFileVersioning, "The number of versions must be an integer value!")
            hasErrors = True
        End Try

        'startup is set to manual
        If cbStartup.Text = TaskConfiguration.StartModes.Manual.ToString And aValidateMode >= TaskConfigurator.ValidateMode.navigate Then
            addValidationWarning(tbSourcePath, ptnScheduling, "Startup is set to manual!")
            hasWarnings = True
        End If

        'target is not validated for deviceType
        If Not cbValidateTarget.Checked And aValidateMode >= TaskConfigurator.ValidateMode.navigate And Not App.DriveTypes.Fixed.ToString.Equals(lbDriveType.Text) Then
            addValidationWarning(tbSourcePath, ptnSourceTarget, "Target validation is deactivated!")
            hasWarnings = True
        End If

        'check if target directory exists:
        If tbTargetPath.Text <> "" And IO.Directory.Exists(tbTargetPath.Text) = False And aValidateMode >= ValidateMode.navigate Then
            addValidationWarning(tbSourcePath, ptnSourceTarget, "The target path does not exist!")
            hasWarnings = True
        End If

        'check if source directory exists:
        If tbSourcePath.Text <> "" And IO.Directory.Exists(tbSourcePath.Text) = False And aValidateMode >= ValidateMode.navigate Then
            addValidationWarning(tbSourcePath, ptnSourceTarget, "The source path does not exist!")
            hasWarnings = True
        End If

        ' The status text follows the tree counts, not the hasErrors and hasWarnings flags.
        If gErrorNode.Nodes.Count > 0 Then
            lbTaskStatus.Text = "Your task contains errors!" & vbCrLf & vbCrLf & "Fix these errors before saving the task."
        ElseIf gWarningNode.Nodes.Count > 0 Then
            lbTaskStatus.Text = "Your task contains warnings!" & vbCrLf & vbCrLf & "Examine them carefully. You can save your task with these warnings, though they may affect the backup behaviour of this task!"
        Else
            lbTaskStatus.Text = "Your task is ready to be used!"
        End If

        Return Not (hasErrors)
    End Function

    ''' <summary>
    ''' Each message is added twice: as a "- message" line in gErrorList, and as a tree node. The
    ''' node's ErrorObject tag holds the panel and control that tvErrors_AfterSelect jumps to.
    ''' </summary>
    Private Sub addValidationError(ByVal aControl As Control, ByVal aPanel As Panel, ByVal message As String)
        If gErrorList = "" Then
            gErrorList = "- " & message
        Else
            gErrorList = gErrorList & vbCrLf & "- " & message
        End If

        Dim tn As New TreeNode(message)
        tn.NodeFont = gStatusNodeFont
        tn.ForeColor = Color.Blue
        tn.Tag = New ErrorObject(aPanel, aControl)
        gErrorNode.Nodes.Add(tn)

        ' The header count is rebuilt from the node count after each add, so it stays correct
        ' however many errors are added.
        gErrorNode.Text = "Errors (" & gErrorNode.Nodes.Count & ")"
        ' EnsureVisible expands the parent Errors node, so a new entry shows without the user
        ' opening it.
        tn.EnsureVisible()
    End Sub

    ''' <summary>
    ''' Works like addValidationError, but takes an Object instead of a Control, so a DirTreeNode
    ''' can be tagged and later selected in its own tree.
    ''' </summary>
    Private Sub addValidationWarning(ByVal aObject As Object, ByVal aPanel As Panel, ByVal message As String)
        If gWarningList = "" Then
            gWarningList = "- " & message
        Else
            gWarningList = gWarningList & vbCrLf & "- " & message
        End If

        Dim tn As New TreeNode(message)
        tn.NodeFont = gStatusNodeFont
        tn.ForeColor = Color.Blue
        tn.Tag = New ErrorObject(aPanel, aObject)
        gWarningNode.Nodes.Add(tn)

        gWarningNode.Text = "Warnings (" & gWarningNode.Nodes.Count & ")"
        tn.EnsureVisible()
    End Sub

    ''' <summary>
    ''' Rejects any character that IO.Path reports as invalid in a path, plus '?'. The '*' character
    ''' is not rejected here.
    ''' </summary>
    Private Function isValidPath(ByVal path As String) As Boolean
        For Each ic As Char In IO.Path.GetInvalidPathChars
            ' Empty text never matches, so an empty path counts as valid and emptiness is checked
            ' separately in verifyTask.
            If InStr(path, ic, CompareMethod.Text) > 0 Then Return False
        Next

        If InStr(path, "?", CompareMethod.Text) > 0 Then Return False

        Return True
    End Function

    Private Function isValidFilter(ByVal filter As String) As Boolean
        For Each ic As Char In Path.GetInvalidFileNameChars
            ' The wildcards '*' and '?' are skipped even though they are invalid in file names, so
            ' "*.txt" passes, while a filter with a character such as '|' fails.
            If Not CStr(ic) = "*" And Not CStr(ic) = "?" And InStr(filter, ic, CompareMethod.Text) > 0 Then Return False
        Next

        Return True
    End Function

    Public Function getLastError() As String
        ' Returns the stored gLastError text as it is.
        Return gLastError
    End Function

#End Region

#Region "Drive Type Detection"
    ''' <summary>
    ''' Reads tbTargetPath and sets cbValidateTarget directly. When called off the UI thread, the
    ''' whole method runs through Invoke, so the controls are only touched on the UI thread. Any
    ''' failure while reading the drive shows "Unknown".
    ''' </summary>
    Private Sub displayDriveTypeByWorker()
        ' Invoke re-enters this same method on the UI thread, and Exit Sub stops the worker-thread
        ' call from also touching the controls.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf displayDriveTypeByWorker))
            Exit Sub
        End If
        Dim dt As String = "Unknown"
        If tbTargetPath.Text <> "" Then
            ' FTP targets are not local drives, so no drive lookup is done and cbValidateTarget is
            ' left unchanged.
            If gSelectedType = "FTP" Then
                dt = "Ftp directory"
            Else
                Try
                    Dim d As App.DriveTypes = App.DriveType(IO.Path.GetPathRoot(tbTargetPath.Text))
                    dt = d.ToString

                    ' Validation is switched on for every drive type except Fixed. Setting Checked
                    ' raises cbValidateTarget_CheckedChanged, which, once gInitialized is set,
                    ' asks the user for confirmation when validation becomes unchecked.
                    cbValidateTarget.Checked = Not (d = App.DriveTypes.Fixed)
                Catch ex As Exception
                    dt = "Unknown"
                End Try
            End If
        Else
            dt = "Unknown"
        End If

        lbDriveType.Text = dt
    End Sub

    ''' <summary>
    ''' A busy BackgroundWorker throws if RunWorkerAsync is called again, so a running detection is
    ''' cancelled instead. redoDetection records that a newer request came in.
    ''' </summary>
    Private Sub displayDriveType()
        'Are we busy?
        If bgwDriveTypeDetector.IsBusy Then
            'Try to cancel
            bgwDriveTypeDetector.CancelAsync()
            redoDetection = True
        Else
            'Take a ride
            bgwDriveTypeDetector.RunWorkerAsync()
        End If
    End Sub

#End Region

#Region "Event handlers"

    ''' <summary>
    ''' Handles the name, source and target boxes. Any edit after initialization marks the filters
    ''' for reload and revalidates in type mode. Drive detection only starts when that validation
    ''' finds no errors.
    ''' </summary>
    Private Sub itemTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTaskName.TextChanged, tbTargetPath.TextChanged, tbSourcePath.TextChanged
        If gInitialized Then
            'Trigger a reload of the filters
            gReloadFilter = True

            FilterConfigurator1.taskName = tbTaskName.Text

            If verifyTask(TaskConfigurator.ValidateMode.type) Then
                displayDriveType()
            End If
        End If

        ' This runs even during initialization, so lEvaluate matches a target loaded with a "%"
        ' placeholder.
        lEvaluate.Visible = tbTargetPath.Text.Contains("%")
    End Sub

    ''' <summary>
    ''' The filters are only reconsidered when the source box loses focus, not on every keystroke.
    ''' </summary>
    Private Sub itemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSourcePath.Leave
        loadFilters()
    End Sub

    Private Sub loadFilters()
        ' Validation runs on every call, even when no filter reload is pending.
        verifyTask(TaskConfigurator.ValidateMode.navigate)

        If gReloadFilter Then
            Try
                gReloadFilter = False

                ' With no path loaded yet, default "*.*" filters are loaded for the current source
                ' before the comparison below.
                If FilterConfigurator1.lastLoadedPath Is Nothing Then
                    FilterConfigurator1.sourcePath = tbSourcePath.Text
                    FilterConfigurator1.loadDefaultFilters(True, "*.*")
                End If

                ' The same path with or without a trailing separator counts as unchanged, e.g.
                ' "C:\Data" and "C:\Data\", so nothing is reloaded.
                If tbSourcePath.Text = FilterConfigurator1.lastLoadedPath Or tbSourcePath.Text = FilterConfigurator1.lastLoadedPath & App.getPathSeperator() Then Exit Sub

                ' Filters still in the "DEFAULT" state are replaced without asking. User-edited
                ' filters are only reset after the user confirms.
                If Not (FilterConfigurator1.lastLoadState = "DEFAULT") Then
                    If MsgBox("By changing the source path the created filter settings will be reset, do you want to continue?", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                        FilterConfigurator1.sourcePath = tbSourcePath.Text
                        FilterConfigurator1.loadDefaultFilters(True, "*.*")
                    Else
                        ' Cancelling puts the previously loaded path back into the box, which
                        ' raises TextChanged and reruns itemTextChanged.
                        tbSourcePath.Text = FilterConfigurator1.lastLoadedPath
                    End If
                Else
                    FilterConfigurator1.sourcePath = tbSourcePath.Text
                    FilterConfigurator1.loadDefaultFilters(True, "*.*")
                End If

            Catch ex As Exception
                NotificationManager.NotifyError(tbTaskName.Text, "Could not reset filters, they may be invalid. See logfile for details.", False)
                ErrorHandler.GetInstance.WriteToErrorLog(ex.Message, ex, "Could not reset filters", True)
            Finally
                ' Finally also runs on the Exit Sub path above, so gReloadFilter is True again
                ' every time this block is left.
                gReloadFilter = True
            End Try
        End If
    End Sub

    Private Sub lvTypes_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTypes.ItemActivate
    End Sub

    ''' <summary>
    ''' This handler needs at least one item in lvTypes. If the last check is removed, the first
    ''' item is checked again, so some type always stays selected.
    ''' </summary>
    Private Sub lvTypes_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvTypes.ItemChecked
        If Not gInitializing Then
            Dim cic As Integer = 0
            If Not lvTypes.CheckedItems Is Nothing Then cic = lvTypes.CheckedItems.Count

            If cic = 0 Then
                lvTypes.Items.Item(0).Checked = True
                setTaskType(lvTypes.Items.Item(0).Tag.ToString, True)
            ElseIf e.Item.Checked Then
                ' Only checking an item switches the type. Unchecking one while another stays
                ' checked changes nothing here.
                setTaskType(e.Item.Tag.ToString, True)
            End If

            ' The view is rebuilt for the skill mode shown in cbTaskMode after each change, so the
            ' options tree matches the new type.
            setTaskView(App.stringToSkillMode(cbTaskMode.Text))
        End If
    End Sub

    ''' <summary>
    ''' Does the same as lvTypes_ItemChecked, but runs when the selection changes, so clicking an
    ''' item without ticking its box also goes through the type logic.
    ''' </summary>
    Private Sub lvTypes_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvTypes.ItemSelectionChanged
        If Not gInitializing Then
            Dim cic As Integer = 0
            If Not lvTypes.CheckedItems Is Nothing Then cic = lvTypes.CheckedItems.Count

            If cic = 0 Then
                lvTypes.Items.Item(0).Checked = True
                setTaskType(lvTypes.Items.Item(0).Tag.ToString, True)
            ElseIf e.Item.Checked Then
                setTaskType(e.Item.Tag.ToString, True)
            End If

            setTaskView(App.stringToSkillMode(cbTaskMode.Text))
        End If
    End Sub

    ''' <summary>
    ''' Selects the type stored in a loaded configuration and reports it if no list item carries
    ''' that type, or if gSelectedType is still empty afterwards.
    ''' </summary>
    Private Sub setTaskType(ByVal aConfig As TaskConfiguration, ByVal aWarnOnChange As Boolean)
        Dim selected As Boolean = False


        lvTypes.Focus()
        ' Focus is moved to lvTypes before and after selecting the type, and lvTypes is selected
        ' last.
        selected = setTaskType(aConfig.Type, aWarnOnChange)
        lvTypes.Focus()
        lvTypes.Select()

        If Not selected Then
            NotificationManager.NotifyError(aConfig.Name, "Unknown TaskType " & aConfig.Type, False)
        ElseIf gSelectedType = "" Then
            NotificationManager.NotifyError(aConfig.Name, "Task type " & aConfig.Type & " was not selected!!", False)
        End If
    End Sub

    ''' <summary>
    ''' When aWarnOnChange is set, setView may refuse the change, and the old gSelectedType is then
    ''' matched instead. Returns True when a list item's tag equals the type being matched.
    ''' </summary>
    Private Function setTaskType(ByVal aType As String, ByVal aWarnOnChange As Boolean) As Boolean
        If aWarnOnChange Then
            If Not setView(aType, gSelectedType) Then
                'Did not work, keep the old type selected
                aType = gSelectedType
            End If
        End If

        Dim selected As Boolean = False

        For i As Integer = 0 To lvTypes.Items.Count - 1
            If Not lvTypes.Items.Item(i) Is Nothing Then
                If lvTypes.Items.Item(i).Tag.ToString = aType Then
                    ' Checking an item raises ItemChecked again, and those handlers only act on
                    ' the checked item, so they settle on the same type.
                    lvTypes.Items.Item(i).Checked = True
                    gSelectedType = aType
                    selected = True
                Else
                    ' Every item with a different tag is unchecked, so only items whose tag
                    ' matches stay checked.
                    lvTypes.Items.Item(i).Checked = False
                End If
            End If
        Next

        Return selected
    End Function

    Private Function setView(ByVal pType As String, ByVal pOldType As String) As Boolean
        'I18N: 1
        'Passed -> check
        'A -> B

        'Check if there is a need to warn
        If pType <> pOldType And pOldType <> "" Then
            'type changed!
            If tbSourcePath.Text <> "" Or tbTaskName.Text <> "" Then
                'some kind of settings made, popup the warning
                If MsgBox("Changing the type might affect the settings of the task." & vbCrLf & vbCrLf & "Do you want to continue?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    ' Returning False here leaves gSelectedType unchanged, because the assignment
                    ' below has not run yet.
                    Return False
                End If
            End If
        End If

        'type changed, start the warned change
        gSelectedType = pType

        'Now change some default settings, because for some types, default settings do exist
        If pType = "GENERAL" Then
            viewAsGeneral()
        ElseIf pType = "FAVORITES" Then
            'sets the source path to the favorites folder
            If Not tbSourcePath.Text = [Environment].GetFolderPath([Environment].SpecialFolder.Favorites) Then tbSourcePath.Text = [Environment].GetFolderPath([Environment].SpecialFolder.Favorites)
            ' Example: picking FAVORITES with an empty name fills in "Favorites" and sets the
            ' source to the user's Favorites folder. Both assignments raise TextChanged and rerun
            ' validation.
            If tbTaskName.Text = "" Then tbTaskName.Text = "Favorites"
            viewAsFavorites()
        ElseIf pType = "SECURED_NW" Then
            viewAsSecuredNetwork()
        ElseIf pType = "FTP" Then
            viewAsFtp()
        Else
            NotificationManager.NotifyError(tbTaskName.Text, "No view defined for " & pType, False)
            ' An unknown type is reported and fails, although gSelectedType has already been set
            ' to it above.
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Makes the source editable again, since a previous Favorites view left it read-only, and then
    ''' checks only the GENERAL item.
    ''' </summary>
    Private Sub viewAsGeneral()
        tbSourcePath.ReadOnly = False
        btBrowseSource.Enabled = True

        'Select the correct type
        For Each lvi As ListViewItem In lvTypes.Items
            If Not lvi Is Nothing Then
                If lvi.Tag.ToString = "GENERAL" Then
                    lvi.Checked = True
                Else
                    lvi.Checked = False
                End If
            End If
        Next
    End Sub

    Private Sub viewAsFavorites()
        tbSourcePath.ReadOnly = True
        ' The source is locked because setView has already set it to the Favorites folder.
        ttConfigValidator.SetToolTip(tbSourcePath, "The source path can not be changed for a Favorites task.")
        btBrowseSource.Enabled = False

        'Select the correct type
        For Each lvi As ListViewItem In lvTypes.Items
            If Not lvi Is Nothing Then
                If lvi.Tag.ToString = "FAVORITES" Then
                    lvi.Checked = True
                Else
                    lvi.Checked = False
                End If
            End If
        Next
    End Sub

    Private Sub viewAsSecuredNetwork()
        tbSourcePath.ReadOnly = False
        btBrowseSource.Enabled = True

        ' This only shows a notification and still returns normally, so setView reports the change
        ' as successful.
        NotificationManager.NotifyError("TaskConfigurator", "Unsupported type!", False)
    End Sub

    ''' <summary>
    ''' Like viewAsGeneral, it makes the source editable and checks only the item tagged FTP.
    ''' </summary>
    Private Sub viewAsFtp()
        tbSourcePath.ReadOnly = False
        btBrowseSource.Enabled = True

        'Select the correct type
        For Each lvi As ListViewItem In lvTypes.Items
            If Not lvi Is Nothing Then
                If lvi.Tag.ToString = "FTP" Then
                    lvi.Checked = True
                Else
                    lvi.Checked = False
                End If
            End If
        Next
    End Sub

    Private Sub tbBackupDelay_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBackupDelay.TextChanged
        ' Revalidates on every keystroke in type mode, so a non-integer delay is reported at once.
        verifyTask(TaskConfigurator.ValidateMode.type)
    End Sub

    Private Sub cbValidateTarget_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbValidateTarget.CheckedChanged
        ' Changes made while the form loads, including the one made by displayDriveTypeByWorker,
        ' cause no prompt.
        If Not gInitialized Then Exit Sub

        If Not cbValidateTarget.Checked Then
            If MsgBox("You are about to deactivated Target Validation! " + vbCrLf + vbCrLf + "Deactivating Target Validation might cause" + vbCrLf + "files to be saved to unsecured devices!" + vbCrLf + vbCrLf + "Are you sure you want to deactivate the " + vbCrLf + "Target Validation mechanism for this task?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, App.getDisplayName & " - Security warning") = MsgBoxResult.No Then
                ' Setting Checked back to True raises this handler again, which then shows the
                ' "activated" notice.
                cbValidateTarget.Checked = True
            Else
                NotificationManager.NotifyWarning(tbTaskName.Text, "Target Validation mechanism deactivated!", False)
            End If
        Else
            NotificationManager.NotifyInfo(tbTaskName.Text, "Target Validation mechanism activated.", False)
        End If
    End Sub

    Private Sub llUsrPwd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub tvErrors_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvErrors.AfterSelect
        If tvErrors.SelectedNode IsNot Nothing Then
            ' Only entries tagged with an ErrorObject act as links. Nodes with other tags, or
            ' none, are ignored.
            If tvErrors.SelectedNode.Tag IsNot Nothing AndAlso TypeOf tvErrors.SelectedNode.Tag Is ErrorObject Then
                Dim errObj As ErrorObject = CType(tvErrors.SelectedNode.Tag, ErrorObject)

                ' Opens the panel recorded with the error, so the user is taken to the field that
                ' caused it.
                activateSection(errObj.panel, False)

                Try
                    ' For a filter warning, the directory node is also selected in its own tree.
                    ' Any failure while doing so is ignored and the user stays on the opened
                    ' panel.
                    If errObj.obj IsNot Nothing AndAlso TypeOf errObj.obj Is DirTreeNode Then
                        Dim dtn As DirTreeNode = CType(errObj.obj, DirTreeNode)
                        dtn.TreeView.SelectedNode = dtn
                        dtn.EnsureVisible()
                    End If
                Catch ex As Exception
                End Try

                ' Clearing the selection lets the same entry be clicked again to jump back.
                tvErrors.SelectedNode = Nothing
            End If
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The task list is only reloaded when save reports success.
        If save(True) Then
            WorkSpaceManager.getInstance.gTaskManager.loadTasks()
        End If
    End Sub

    Private Sub btRemoteTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btRemoteTest.Click
        Try
            ' CInt throws on a non-numeric port, and that error is shown as a failed test. The
            ' test only connects and disconnects.
            Dim ftp As New MyFTP.FTP(tbRemoteAddress.Text, CInt(tbRemotePort.Text), tbRemoteUser.Text, tbRemotePassword.Text)
            ftp.Connect()
            ftp.Disconnect()
            MsgBox("Connection test successful", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, App.getDisplayName & " - Connection test")
        Catch ex As Exception
            MsgBox("Connection test failed: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, App.getDisplayName & " - Connection test")
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBuffered.CheckedChanged
        ' The delay box can only be edited while buffering is checked.
        tbBufferDelay.Enabled = cbBuffered.Checked
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Does the same as Button5_Click but calls save with False, then also moves focus to
        ' tpTasks.
        If save(False) Then
            WorkSpaceManager.getInstance.gTaskManager.loadTasks()
            WorkSpaceManager.getInstance.tpTasks.Focus()
        End If
    End Sub

    Private Sub BasicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The menu items only switch the view between the Novice and Expert skill modes.
        setTaskView(App.SkillModes.Novice)
    End Sub

    Private Sub AdvancedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTaskView(App.SkillModes.Expert)
    End Sub

#End Region

#Region "skill mode methods"

    Private Sub addRootTaskNodes()
        ' Each parent node gets a key so later calls can add children to it. All parents share
        ' image index 0.
        gGeneral = tvOptionsTree.Nodes.Add("nGeneral", "General   ", 0, 0)
        gGeneral.NodeFont = gParentNodeFont

        gFiles = tvOptionsTree.Nodes.Add("nFiles", "Files   ", 0, 0)
        gFiles.NodeFont = gParentNodeFont

        If gSelectedType = "FTP" Then
            ' The Remote parent only exists for FTP tasks. addStandardTaskNodes uses the same
            ' gSelectedType check before adding to gRemote.
            gRemote = tvOptionsTree.Nodes.Add("nRemote", "Remote   ", 0, 0)
            gRemote.NodeFont = gParentNodeFont
        End If

        gAdditional = tvOptionsTree.Nodes.Add("nAdditional", "Additional   ", 0, 0)
        gAdditional.NodeFont = gParentNodeFont
    End Sub

    ''' <summary>
    ''' Must run after addRootTaskNodes, because it adds children to the gGeneral, gFiles, gRemote
    ''' and gAdditional nodes created there.
    ''' </summary>
    Private Sub addStandardTaskNodes()
        gGeneral.Nodes.Add("nTaskType", "Type  ", 1, 1).NodeFont = gChildNodeFont
        gGeneral.Nodes.Add("nTaskName", "Name  ", 2, 2).NodeFont = gChildNodeFont

        gFiles.Nodes.Add("nSourceTarget", "Locations  ", 3, 3).NodeFont = gChildNodeFont
        gFiles.Nodes.Add("nFilters", "Filters  ", 4, 4).NodeFont = gChildNodeFont

        If gSelectedType = "FTP" Then gRemote.Nodes.Add("nRemoteAccess", "Settings  ", 5, 5).NodeFont = gChildNodeFont

        gAdditional.Nodes.Add("nGroupSetter", "Group  ", 6, 6).NodeFont = gChildNodeFont
    End Sub

    ''' <summary>
    ''' Adds the extra versioning, monitoring and scheduling pages to the existing gFiles and
    ''' gAdditional parents. Their image indexes 7 to 9 follow the standard pages' 1 to 6.
    ''' </summary>
    Private Sub addAdvancedTaskNodes()
        gFiles.Nodes.Add("nFileVersioning", "File Versioning  ", 7, 7).NodeFont = gChildNodeFont
        gFiles.Nodes.Add("nFileMonitor", "File Monitoring  ", 8, 8).NodeFont = gChildNodeFont
        gAdditional.Nodes.Add("nScheduling", "Scheduling  ", 9, 9).NodeFont = gChildNodeFont
    End Sub

#End Region

End Class
