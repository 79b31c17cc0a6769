' Loads a task's settings into the configurator form and writes the form back into a
' TaskConfiguration. initialize resets the controls, then either fills in defaults for a new task
' or copies the selected task's configuration into them. save runs verifyTask, builds or updates
' gConfig and its target resource from the controls, and saves the configuration and filters. When
' a task is renamed, save also moves its backlog files and deletes the old task files. The
' controls are the state both directions share, and a matched pair of helpers turns the
' event-filter checkboxes into NotifyFilters bit flags and back.
Imports System.IO

Partial Public Class TaskConfigurator
    Inherits WorkSpace

#Region "Properties"
    ''' <summary>
    ''' Exposes gConfig, the configuration being edited; it is Nothing while a new task is being
    ''' created until save builds one.
    ''' </summary>
    Public Property config() As TaskConfiguration
        Get
            Return gConfig
        End Get
        Set(ByVal value As TaskConfiguration)
            gConfig = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes gMode; initialize sets it before anything else reads it, and save uses it to tell a
    ''' rename or a new task apart.
    ''' </summary>
    Public Property mode() As initMode
        Get
            Return gMode
        End Get
        Set(ByVal value As initMode)
            gMode = value
        End Set
    End Property
#End Region
    Public Function getTargetRoot() As String
        'if ejected due to backup-stop and the device the files need to go to is not present
        'then System.IO.Path.GetPathRoot(tbTargetPath.Text) returns nothing. This causes crashes
        'this function is a save and secure way to get the root of the target drive 
        'it returns an empty string if failed
        Try
            getTargetRoot = System.IO.Path.GetPathRoot(tbTargetPath.Text)
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the group list from TaskGroupManager and always appends the default group last, so
    ''' the list is never empty even with no user groups.
    ''' </summary>
    Public Sub initGroups()
        gTaskGroups = TaskGroupManager.getGroups()
        lbGroupNames.Items.Clear()
        For Each myGroup As TaskGroup In gTaskGroups
            lbGroupNames.Items.Add(myGroup)
        Next
        lbGroupNames.Items.Add(TaskGroupManager.DefaultGroup)
    End Sub
    ''' <summary>
    ''' Selects the list entry whose name equals gConfig.groupName; in Create mode gConfig is
    ''' Nothing at this point, so the loop selects nothing, and a name with no match also leaves the
    ''' selection untouched.
    ''' </summary>
    Public Sub loadGroups()
        initGroups()
        For i As Integer = 0 To lbGroupNames.Items.Count - 1
            If Not gConfig Is Nothing Then
                If Not gConfig.groupName Is Nothing Then
                    If CType(lbGroupNames.Items(i), TaskGroup).name = gConfig.groupName Then
                        lbGroupNames.SelectedIndex = i
                        Exit For
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Ticks each checkbox whose NotifyFilters bit is set in aFlags, e.g. FileName or Size (1 or 8)
    ''' ticks cbfFileName and cbfFileSize and clears the other three.
    ''' </summary>
    Private Sub initEventFilter(ByVal aFlags As Integer)
        cbfFileName.Checked = (aFlags And NotifyFilters.FileName) = NotifyFilters.FileName
        cbfDirName.Checked = (aFlags And NotifyFilters.DirectoryName) = NotifyFilters.DirectoryName
        cbfLastWrite.Checked = (aFlags And NotifyFilters.LastWrite) = NotifyFilters.LastWrite
        cbfFileSize.Checked = (aFlags And NotifyFilters.Size) = NotifyFilters.Size
        cbfAttributes.Checked = (aFlags And NotifyFilters.Attributes) = NotifyFilters.Attributes
    End Sub
    ''' <summary>
    ''' Builds the flag value back from the checkboxes; each NotifyFilters member used is a distinct
    ''' bit, so adding them equals a bitwise Or, e.g. FileName and LastWrite ticked gives 1 + 16 =
    ''' 17.
    ''' </summary>
    Private Function getEventFilter() As Integer
        getEventFilter = 0
        If cbfFileName.Checked Then
            getEventFilter = getEventFilter + NotifyFilters.FileName
        End If
        If cbfDirName.Checked Then
            getEventFilter = getEventFilter + NotifyFilters.DirectoryName
        End If
        If cbfLastWrite.Checked Then
            getEventFilter = getEventFilter + NotifyFilters.LastWrite
        End If
        If cbfFileSize.Checked Then
            getEventFilter = getEventFilter + NotifyFilters.Size
        End If
        If cbfAttributes.Checked Then
            getEventFilter = getEventFilter + NotifyFilters.Attributes
        End If
    End Function

    ''' <summary>
    ''' Returns False only when Edit mode finds no selected task; gInitializing stays True while the
    ''' controls are filled and is cleared on that early return as well as at the normal end.
    ''' </summary>
    Public Overrides Function initialize(ByVal aInitMode As WorkSpace.initMode) As Boolean
        Application.DoEvents()

        gInitializing = True
        tvOptionsTree.ExpandAll()

        taskFlowPanel.BackColor = Color.White
        taskFlowPanel.Dock = DockStyle.Fill

        'make sure there is only one error and warning node
        tvErrors.Nodes.Clear()

        FilterConfigurator1.unload()
        gErrorNode.NodeFont = gErrorNodeFont
        gErrorNode.StateImageIndex = 0
        ' The error node and the warning node are added back after the Clear, so the tree holds
        ' exactly these two roots that verifyTask fills.
        tvErrors.Nodes.Add(gErrorNode)
        gWarningNode.NodeFont = gWarningNodeFont
        gWarningNode.StateImageIndex = 1
        tvErrors.Nodes.Add(gWarningNode)

        ' These defaults apply to both modes; Create keeps most of them, while Edit overwrites
        ' them from the loaded configuration.
        cbKeepAlive.Checked = False
        cbDoVersioning.Checked = False
        tbNrOfVersions.Text = "0"
        cbBuffered.Checked = False
        tbBufferDelay.Enabled = False
        tbBufferDelay.Text = "30"
        cbProcessCreateEvents.Checked = True
        cbProcessChangeEvents.Checked = True
        cbProcessDeleteEvents.Checked = False

        Application.DoEvents()

        mode = aInitMode
        ' reset clears gSelectedType along with the name and path fields, which is why the task
        ' type must be chosen again below.
        reset()

        Application.DoEvents()
        If mode = initMode.Create Then
            FilterConfigurator1.initialize(True)
            setTaskView(App.skillMode)
            gConfig = Nothing                   'When adding a task, there is no config yet
            cbValidateTarget.Checked = True
            cbPreserveDirStruct.Checked = False
            cbOnlyCopyIfNewer.Checked = False
            tbBackupDelay.Text = "3"
            loadGroups()
            cbStartup.Text = TaskConfiguration.StartModes.Automatic.ToString
            cbBufferSize.Text = TaskConfiguration.defaultBufferSize & " kB"
            lvTypes.SelectedItems.Clear()
            Me.Tag = "New task"
            activateSection(ptnTaskType, True)
            lvTypes.Focus()
            ' An existing single checked type is kept; otherwise the first type in the list is
            ' checked and selected, so setTaskType always receives a type.
            If lvTypes.CheckedItems.Count = 1 Then
                setTaskType(lvTypes.CheckedItems(0).Tag.ToString, False)
            Else
                lvTypes.Items(0).Checked = True
                setTaskType(lvTypes.Items(0).Tag.ToString, False)
            End If
            ' The backlog delay default follows the type, which is known again only here, after reset.
            If gSelectedType = "FTP" Then
                tbBufferDelay.Text = "300"
            Else
                tbBufferDelay.Text = "30"
            End If
            FilterConfigurator1.cbIncludeSubdirectories.Checked = True
            ' The default filter: file name, directory name and file size.
            initEventFilter(TaskConfiguration.defaultEventFilter)
        ElseIf mode = initMode.Edit Then
            If WorkSpaceManager.getInstance.gTaskManager.selectedTask Is Nothing Then
                MsgBox("First select a task to edit.", MsgBoxStyle.Exclamation, App.getDisplayName)
                gInitializing = False
                Return False
            End If
            config = WorkSpaceManager.getInstance.gTaskManager.selectedTask.config
            ' Edit mode requires the selected task to carry a configuration; without one the form
            ' cannot be filled and an exception is raised.
            If gConfig Is Nothing Then Throw New Exception("If no config specified then mode must be Create, not " & initMode.Edit.ToString)
            Application.DoEvents()
            ' The configuration is loaded before any of its fields is read into the controls
            ' below.
            gConfig.loadConfig()

            FilterConfigurator1.initialize(gConfig.IncludeSubdirectories)
            setView(gConfig.Type, "")
            setTaskView(gConfig.editMode)

            setTaskType(gConfig, False)

            tbTaskName.Text = gConfig.Name
            tbDescription.Text = gConfig.Description
            tbSourcePath.Text = gConfig.SourcePath
            tbTargetPath.Text = gConfig.TargetPath
            tbRemoteAddress.Text = gConfig.target.remoteAddress
            tbRemoteUser.Text = gConfig.target.user
            tbRemotePassword.Text = gConfig.target.passWord
            tbRemotePort.Text = gConfig.target.port.ToString
            tbBufferDelay.Text = gConfig.BufferingDelay.ToString
            cbBuffered.Checked = gConfig.target.buffering
            cbValidateTarget.Checked = gConfig.MustValidateTarget
            cbPreserveDirStruct.Checked = gConfig.PreserveDirStruct
            cbOnlyCopyIfNewer.Checked = gConfig.onlyCopyIfNewer
            tbBackupDelay.Text = gConfig.BackupDelay
            ' Enum names use an underscore (Backlog_Only), shown with a space; save reverses this
            ' replacement when it reads cbStartup.
            cbStartup.Text = gConfig.StartMode.ToString.Replace("_", " ")
            cbBufferSize.Text = gConfig.BufferSize.ToString & " kB"
            Me.Text = "Task configuration - " & gConfig.Name
            Me.Tag = "Edit task"
            FilterConfigurator1.sourcePath = gConfig.SourcePath
            FilterConfigurator1.taskName = gConfig.Name
            FilterConfigurator1.loadFilters(True)
            FilterConfigurator1.cbIncludeSubdirectories.Checked = gConfig.IncludeSubdirectories
            cbKeepAlive.Checked = gConfig.target.keepAlive
            cbDoVersioning.Checked = gConfig.target.doVersioning
            tbNrOfVersions.Text = gConfig.target.nrOfVersions
            Application.DoEvents()
            loadGroups()
            cbProcessCreateEvents.Checked = gConfig.processCreateEvents
            cbProcessChangeEvents.Checked = gConfig.processChangeEvents
            cbProcessDeleteEvents.Checked = gConfig.processDeleteEvents
            initEventFilter(gConfig.eventFilter)

            Application.DoEvents()
            displayDriveType()
            ' The task is checked in navigate mode, and the status node is shown only when that
            ' check fails.
            If Not verifyTask(ValidateMode.navigate) Then showTaskStatusNode()

            activateSection(ptnTaskName, True)
        End If
        Application.DoEvents()
        gInitializing = False
        gInitialized = True
        Return True
    End Function
    Public Sub reset()
        lvTypes.SelectedItems.Clear()
        gSelectedType = ""
        tbTaskName.Text = ""
        tbDescription.Text = ""
        tbSourcePath.Text = ""
        tbTargetPath.Text = ""
        cbStartup.Text = TaskConfiguration.StartModes.Automatic.ToString
        tbBackupDelay.Text = "3"
    End Sub
    ''' <summary>
    ''' Returns False without changing gConfig when verification reports errors, or warnings that
    ''' aIgnoreWarnings does not allow; otherwise it writes the form into gConfig, saves it and
    ''' returns True.
    ''' </summary>
    Public Overrides Function save(ByVal aIgnoreWarnings As Boolean) As Boolean
        gErrorList = ""
        gWarningList = ""

        ' The target folder is created first so that verifyTask sees it; any failure here is
        ' ignored and the save goes on to verification.
        If Not Directory.Exists(tbTargetPath.Text) Then
            Try
                System.IO.Directory.CreateDirectory(tbTargetPath.Text)
            Catch ex As Exception

            End Try
        End If
        verifyTask(ValidateMode.save)

        If gErrorNode.Nodes.Count > 0 Or (gWarningNode.Nodes.Count > 0 And Not aIgnoreWarnings) Then
            Return False
        Else
            Dim newTaskValidation As Boolean = False
            Dim nameChange As Boolean = False
            Dim targetPathChange As Boolean = False
            Dim oldName As String = ""
            ' A new task gets its configuration file path from the name typed in the form.
            If gConfig Is Nothing Then gConfig = New TaskConfiguration(App.getConfigFile(tbTaskName.Text))
            ' A rename is recorded only in Edit mode, and the old name is kept so its files can be
            ' moved and deleted after the save.
            If gConfig.Name <> tbTaskName.Text And mode = initMode.Edit Then
                nameChange = True
                oldName = gConfig.Name
            End If
            gConfig.Name = tbTaskName.Text
            If gSelectedType = "" Then
                NotificationManager.NotifyError(gConfig.Name, "No task type selected!", False)
                Return False
            End If
            ' The target resource is created only once, from the task type: FTP gets an
            ' FtpResource, while GENERAL and FAVORITES get a NetResource.
            If gConfig.target Is Nothing Then
                If gSelectedType = "FTP" Then
                    gConfig.target = New Solnenor.FtpResource
                ElseIf gSelectedType = "GENERAL" Then
                    gConfig.target = New Solnenor.NetResource
                ElseIf gSelectedType = "FAVORITES" Then
                    gConfig.target = New Solnenor.NetResource
                Else
                    Throw New Exception("Unsupported type: " & gSelectedType)
                End If
            End If
            ' On a first save TargetPath is Nothing, so a new task always gets a fresh
            ' 24-character validation id, and later is offered a full copy; changing the path does
            ' the same.
            If gConfig.TargetPath Is Nothing Or gConfig.TargetPath <> App.formattedPath(tbTargetPath.Text) Then
                gConfig.target.validationId = App.makeRandomString(24)
                newTaskValidation = True
                targetPathChange = True
            End If
            If gConfig.target.validationId Is Nothing Or gConfig.target.validationId = "" Then
                'Exsisting task miss the validation id, create one for it
                gConfig.target.validationId = App.makeRandomString(24)
                targetPathChange = True
            End If
            gConfig.editMode = gTaskEditMode
            gConfig.Type = gSelectedType
            gConfig.Name = tbTaskName.Text
            gConfig.target.name = tbTaskName.Text
            gConfig.TargetPath = App.formattedPath(tbTargetPath.Text)
            gConfig.onlyCopyIfNewer = cbOnlyCopyIfNewer.Checked
            ' A ticked box makes the target need validation before it is checked, as loading a
            ' task with validation on does.
            If cbValidateTarget.Checked Then gConfig.target.mustValidate = True
            ' Validation is asked for only when the target is reachable and not yet valid; with
            ' the box unticked the target is validated without asking.
            If gConfig.target.isAvailable(True) Then
                If Not gConfig.target.isValid(True) Then
                    If cbValidateTarget.Checked Then
                        NotificationManager.NotifyWarning(Me.Name, "Target validation required!", False)

                        'align message text for unkown drivetype
                        Dim currentDriveType As App.DriveTypes = App.DriveType(getTargetRoot())
                        Dim driveType As String = currentDriveType.ToString
                        If currentDriveType = App.DriveTypes.Unknown Then
                            driveType = "unknown type of"
                        End If

                        If MsgBox("You have chosen to backup your data to the following location:" & vbCrLf & vbCrLf & _
                                  tbTargetPath.Text & vbCrLf & vbCrLf & "This path is located on a " & driveType & " device." & vbCrLf & _
                                  "If you accept then your data will be written to this device." & vbCrLf & _
                                  "Do you trust this " & driveType & " device?", _
                                  MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, App.getDisplayName & " - Warning") = MsgBoxResult.Yes Then
                            gConfig.target.validate()
                        Else
                            NotificationManager.NotifyInfo(gConfig.Name, "The target location is not validated but you can keep on working." & vbCrLf & _
                                "Your files will be saved to backlog untill you validate the target location.", False)
                        End If
                    Else
                        gConfig.target.validate()
                    End If
                End If
            End If
            gConfig.Description = tbDescription.Text
            gConfig.SourcePath = App.formattedPath(tbSourcePath.Text)
            gConfig.TargetPath = App.formattedPath(tbTargetPath.Text)
            gConfig.target.remoteAddress = tbRemoteAddress.Text
            ' User name and password are stored only in encrypted form, using Encryption.Encrypt
            ' with App.ekey1.
            gConfig.target.crypdUser = Encryption.Encrypt(tbRemoteUser.Text, App.ekey1)
            gConfig.target.crypdPassWord = Encryption.Encrypt(tbRemotePassword.Text, App.ekey1)
            gConfig.target.port = tbRemotePort.Text
            gConfig.target.keepAlive = cbKeepAlive.Checked
            gConfig.target.doVersioning = cbDoVersioning.Checked
            gConfig.target.nrOfVersions = tbNrOfVersions.Text
            gConfig.target.buffering = cbBuffered.Checked
            gConfig.BufferingDelay = tbBufferDelay.Text
            ' With no group selected, groupName is stored as an empty string.
            If Not lbGroupNames.SelectedItem Is Nothing Then
                gConfig.groupName = CType(lbGroupNames.SelectedItem, TaskGroup).name
            Else
                gConfig.groupName = ""
            End If
            gConfig.MustValidateTarget = cbValidateTarget.Checked
            gConfig.PreserveDirStruct = cbPreserveDirStruct.Checked
            gConfig.BackupDelay = tbBackupDelay.Text

            'prevent odd spaces and conversion errors caused by manual input of cbStartup
            If cbStartup.Text = TaskConfiguration.StartModes.Automatic.ToString Then
                gConfig.StartMode = TaskConfiguration.StartModes.Automatic
            ElseIf cbStartup.Text = TaskConfiguration.StartModes.Manual.ToString Then
                gConfig.StartMode = TaskConfiguration.StartModes.Manual
            ElseIf cbStartup.Text.Replace(" ", "_") = TaskConfiguration.StartModes.Backlog_Only.ToString Then
                gConfig.StartMode = TaskConfiguration.StartModes.Backlog_Only
            Else
                Throw New Exception("Unsupported StartMode " & gConfig.StartMode)
            End If
            ' The unit suffix is removed before storing, e.g. "64 kB" becomes "64".
            gConfig.BufferSize = cbBufferSize.Text.Replace(" kB", "")
            gConfig.processCreateEvents = cbProcessCreateEvents.Checked
            gConfig.processChangeEvents = cbProcessChangeEvents.Checked
            gConfig.processDeleteEvents = cbProcessDeleteEvents.Checked
            gConfig.eventFilter = getEventFilter()
            gConfig.IncludeSubdirectories = FilterConfigurator1.cbIncludeSubdirectories.Checked
            ' The backlog folder is created under the current name before the rename step, so
            ' moved files have a destination; a failure only warns the user.
            If Not Directory.Exists(App.getBackLogPath(gConfig.Name)) Then
                Try
                    System.IO.Directory.CreateDirectory(App.getBackLogPath(gConfig.Name))
                Catch ex As Exception
                    NotificationManager.NotifyWarning(gConfig.Name, "The backlog folder could not be created." & vbCrLf & _
                        "You can continue working, the folder will be created later.", False)
                End Try
            End If
            gConfig.saveConfig(False)
            ' A loaded filter panel saves its own filters; a new task whose panel was never loaded
            ' gets default filters matching "*.*".
            If FilterConfigurator1.loaded Then
                FilterConfigurator1.saveFilters(tbTaskName.Text)
            ElseIf mode = initMode.Create And Not FilterConfigurator1.loaded Then
                FilterConfigurator1.saveDefaultFilters(gConfig.Name, "*.*", False)
            End If
            If newTaskValidation Then
                If MsgBox("Do you want to backup all files to the target directory now?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "New Target") = MsgBoxResult.Yes Then
                    gConfig.registerCopyAll(App.CopyMode.Full)
                End If
            End If
            If nameChange Then
                '-> rename lib + backlog files
                Try
                    ' TrimEnd followed by a single backslash gives exactly one trailing separator,
                    ' whether or not App.getBackLogPath ends in one.
                    Dim destPath As String = App.getBackLogPath(gConfig.Name).TrimEnd("\"c) & "\"
                    ' Each file is moved on its own, so a failed move is logged and reported while
                    ' the remaining files are still moved.
                    For Each myFile As String In System.IO.Directory.GetFiles(App.getBackLogPath(oldName))
                        Try
                            Dim filePart As String = System.IO.Path.GetFileName(myFile)
                            System.IO.File.Move(myFile, destPath & filePart)
                        Catch ex As Exception
                            NotificationManager.NotifyError(gConfig.Name, "Could not remove all data of old task, see to log file: " & ex.Message, False)
                            App.errorHandler.WriteToErrorLog(ex.Message, ex, "Could not copy file " & myFile & " from old to new task", True)
                        End Try
                    Next
                Catch ex As Exception
                    NotificationManager.NotifyError(gConfig.Name, "Could not remove all data of old task, see to log file: " & ex.Message, False)
                    App.errorHandler.WriteToErrorLog(ex.Message, ex, "Could not copy data from old to new task", True)
                End Try
                ' The old config file and filter file are deleted first; Directory.Delete without
                ' recursion throws if any backlog file could not be moved, and that error is
                ' reported after the two deletes have already happened.
                Try
                    System.IO.File.Delete(App.getConfigFile(oldName))
                    System.IO.File.Delete(App.getFilterFile(oldName))
                    System.IO.Directory.Delete(App.getBackLogPath(oldName).TrimEnd("\"c))
                Catch ex As Exception
                    NotificationManager.NotifyError(gConfig.Name, "Could not remove old task configuration: " & ex.Message, False)
                End Try
            End If
            '-> make self-backup
            If My.Settings.AutoSelfBackup Then SelfBackup.trySelfBackup(True)
            ' Called only after a successful save, so a failed save leaves the filter panel and
            ' drive detection running.
            cleanup()
            Return True
        End If

    End Function
    ''' <summary>
    ''' redoDetection is cleared before cancelling, and only when the drive-type worker is busy; the
    ''' filter panel is unloaded in every case.
    ''' </summary>
    Private Sub cleanup()
        If bgwDriveTypeDetector.IsBusy Then
            redoDetection = False
            bgwDriveTypeDetector.CancelAsync()
        End If
        FilterConfigurator1.unload()
    End Sub

    ''' <summary>
    ''' The dialog opens at the current source path; on cancel SelectedPath keeps that seeded value,
    ''' so the text box stays unchanged. Filters are reloaded only for a non-empty path.
    ''' </summary>
    Private Sub bBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBrowseSource.Click
        If Not tbSourcePath.Text = "" Then
            SourceBrowserDialog.SelectedPath = tbSourcePath.Text
        End If
        SourceBrowserDialog.Description = "Select the folder where the files to backup are located."
        SourceBrowserDialog.ShowDialog(Me)
        tbSourcePath.Text = SourceBrowserDialog.SelectedPath
        If Not tbSourcePath.Text = "" Then
            loadFilters()
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the source browser, without a filter reload; the root of this path later
    ''' drives getTargetRoot and the drive-type message in save.
    ''' </summary>
    Private Sub btBrowseTarget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBrowseTarget.Click
        If Not tbTargetPath.Text = "" Then
            TargetBrowserDialog.SelectedPath = tbTargetPath.Text
        End If
        TargetBrowserDialog.Description = "Select the folder where de backup structure need to be placed."
        TargetBrowserDialog.ShowDialog(Me)
        tbTargetPath.Text = TargetBrowserDialog.SelectedPath
    End Sub
End Class
