''' <summary>
''' Keeps one file-change monitor per configuration file in the configuration folder and shows each
''' monitor as a list-view item, grouped by its task group. loadTasks reconciles the in-memory
''' monitors with the files on disk: it reuses monitors whose configuration name still exists,
''' creates and starts new ones through loadTask, and shuts down and drops the rest. addTask and
''' dropTask keep gTasks, the list items and the event subscriptions in step. The list selection
''' feeds gCurrentFcm, which decides which toolbar buttons are enabled, what DeleteTask removes and
''' what the timer writes into the tray icon text. Messages from other workspaces trigger a group
''' refresh or a single-task reload, and the toolbar and context-menu handlers act on the first
''' selected item, mostly by handing it to the monitor or to WorkSpaceManager.
''' </summary>
Public Class TaskManager
    Inherits WorkSpace


    ''' <summary>
    ''' Assigned in init during construction, so it refers to the most recently constructed
    ''' TaskManager and stays Nothing until one exists.
    ''' </summary>
    Public Shared getInstance As TaskManager = Nothing


#Region "Dynamic decleartions"

    ''' <summary>
    ''' Monitors held by this panel; addTask adds a monitor only when it is absent and dropTask
    ''' removes it, so each monitor appears at most once. shutDown, reloadFailed, requestCopyAll and
    ''' SelectionHandler all walk this list.
    ''' </summary>
    Dim gTasks As New ArrayList
    ''' <summary>
    ''' Currently selected monitor, set from the list-view selection or from a monitor's Selected
    ''' event; it is Nothing when nothing is selected or after DeleteTask removes the task.
    ''' </summary>
    Private gCurrentFcm As FileChangeMonitorV2

    ''' <summary>
    ''' Set True once loadTasks has completed.
    ''' </summary>
    Private gLoaded As Boolean = False

    Private gOffset As Integer

#End Region

#Region "Public events"

    ''' <summary>
    ''' Raised only from NotifyHandler, so listeners get messages from every monitor through this
    ''' one event, each prefixed with the task name.
    ''' </summary>
    Public Event Notify(ByVal pMessage As String, ByVal pType As ToolTipIcon)

#End Region

    Public Sub New()
        InitializeComponent()
        init()
    End Sub

    Public ReadOnly Property selectedTask() As FileChangeMonitorV2
        Get
            Return gCurrentFcm
        End Get
    End Property

#Region "Public methods"

    ''' <summary>
    ''' Buttons are disabled first, then the list is focused, and then they are re-enabled from the
    ''' real selection count, so they end up matching whatever is selected.
    ''' </summary>
    Public Overrides Function initialize(ByVal initMode As WorkSpace.initMode) As Boolean
        Me.setTaskButtons(False)
        Me.focusTaskList()
        Me.setTaskButtons()
    End Function

    Public Function focusTaskList() As Boolean
        Me.lvTasks.Focus()
        Return True
    End Function

    ''' <summary>
    ''' Reflects monitors held in memory, not files on disk; hasConfigFiles checks the disk instead.
    ''' </summary>
    Public Function hasConfigs() As Boolean
        If gTasks.Count > 0 Then Return True
        Return False
    End Function

    Public Function hasConfigFiles() As Boolean
        ' Reads the folder again on every call and is independent of gTasks.
        Dim lFiles() = IO.Directory.GetFiles(App.getConfigPath, App.getConfigFilter)
        If lFiles.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Any message other than these two strings is ignored; RELOAD:TASK expects pObject to be a
    ''' TaskConfiguration.
    ''' </summary>
    Protected Overrides Sub handleMessage(ByVal pSender As WorkSpace, ByVal pMessage As String, ByVal pObject As Object)
        If pMessage = "REFRESH:GROUPS" Then
            refreshTaskGroups()
        ElseIf pMessage = "RELOAD:TASK" Then
            reloadTask(CType(pObject, TaskConfiguration))
        End If
    End Sub

    ''' <summary>
    ''' Works in three passes: relabel the list groups that TaskGroupManager still knows, make sure
    ''' the default group exists, and move the items of every unknown list group into the default
    ''' group. Unknown groups stay in the list and only their items move.
    ''' </summary>
    Public Sub refreshTaskGroups()
        Me.lvTasks.BeginUpdate()
        Try
            Dim lGroups As ArrayList = TaskGroupManager.getGroups
            If Not lGroups Is Nothing Then
                For Each lGroup As TaskGroup In lGroups
                    Dim lListViewGroup As ListViewGroup = Me.lvTasks.Groups(lGroup.name)
                    If Not lListViewGroup Is Nothing Then
                        lListViewGroup.Header = lGroup.label
                    End If
                Next
            End If
            ' The default group must exist before the third pass moves items into it.
            If Me.lvTasks.Groups(TaskGroupManager.DefaultGroup.name) Is Nothing Then
                Me.lvTasks.Groups.Add(TaskGroupManager.DefaultGroup.name, TaskGroupManager.DefaultGroup.label)
            End If
            For Each lListViewGroup As ListViewGroup In Me.lvTasks.Groups
                If TaskGroupManager.getGroupByName(lListViewGroup.Name) Is Nothing Then
                    ' Items are first copied to a separate list because changing an item's Group
                    ' takes it out of lListViewGroup.Items, the collection being enumerated.
                    Dim lTasks As New ArrayList
                    For Each lListViewItem As ListViewItem In lListViewGroup.Items
                        lTasks.Add(lListViewItem.Tag)
                    Next
                    For Each lTask As FileChangeMonitorV2 In lTasks
                        lTask.visualizer.Group = Me.lvTasks.Groups(TaskGroupManager.DefaultGroup.name)
                    Next
                End If
            Next

        Catch ex As Exception
            NotificationManager.NotifyFailure("Task Manager", "Could not refresh groups: " & ex.Message, False)
        End Try
        ' EndUpdate sits after the Try block, so it pairs with BeginUpdate even when a failure was
        ' caught and reported.
        Me.lvTasks.EndUpdate()
    End Sub

    ''' <summary>
    ''' For the monitor whose configuration name matches, a fresh monitor is loaded and started from
    ''' the configuration file first, and only then is the old one removed, shut down and
    ''' unsubscribed. The task is therefore replaced, not just stopped.
    ''' </summary>
    Public Sub reloadTask(ByVal pConfig As TaskConfiguration)
        Me.lvTasks.BeginUpdate()
        Try
            For Each lListViewItem As ListViewItem In Me.lvTasks.Items
                Dim lFcm As FileChangeMonitorV2 = CType(lListViewItem.Tag, FileChangeMonitorV2)
                If Not lFcm Is Nothing Then
                    If lFcm.config.Name = pConfig.Name Then
                        ' The new monitor is added and started before the old one leaves, so for a
                        ' short time both are in gTasks.
                        Me.loadTask(App.getConfigFile(pConfig.Name), False)
                        Me.lvTasks.Items.Remove(lFcm.visualizer)
                        lFcm.shutdown(TaskConfiguration.ActionModes.Requested, False)
                        dropTask(lFcm)
                        lFcm = Nothing
                    End If
                End If
            Next

        Catch ex As Exception
            NotificationManager.NotifyFailure("Task Manager", "Could not refresh tasks: " & ex.Message, False)
        End Try
        ' The replacement item is appended at the end, so the list is sorted again.
        Me.lvTasks.Sort()
        Me.lvTasks.EndUpdate()
    End Sub

    ''' <summary>
    ''' Restarts only monitors whose configuration says Automatic start and that are not running;
    ''' manually started tasks are left alone. It iterates over a copy of gTasks.
    ''' </summary>
    Public Sub reloadFailed()
        Dim lTasks As New ArrayList
        Dim lHasTasks As Boolean = False

        If Not gTasks Is Nothing Then
            If gTasks.Count > 0 Then lHasTasks = True
        End If
        If lHasTasks Then
            lTasks.AddRange(gTasks)
            Dim lFcm As FileChangeMonitorV2
            For Each lFcm In lTasks
                If lFcm.config.StartMode = TaskConfiguration.StartModes.Automatic And lFcm.running = False Then
                    lFcm.restartFsmThread()
                End If
            Next
        End If
    End Sub

    Public Sub reloadTasks()
        Me.loadTasks()
    End Sub

    ''' <summary>
    ''' Reconciles memory with disk, for example: with monitors A and B loaded and files for A and C
    ''' in the folder, A is re-added as the same object, C is loaded and started automatically, and
    ''' B is shut down and dropped.
    ''' </summary>
    Public Sub loadTasks()
        Dim lRemovedObjects As New ArrayList
        Dim lRemovedTasks As New ArrayList
        Dim lHasTasks As Boolean = False

        Me.lvTasks.BeginUpdate()

        ' Creating the folder first lets GetFiles below succeed on a first run.
        If Not IO.Directory.Exists(App.getConfigPath) Then IO.Directory.CreateDirectory(App.getConfigPath)

        If Not Me.gTasks Is Nothing Then
            If Me.gTasks.Count > 0 Then lHasTasks = True
        End If

        If lHasTasks Then

            ' lRemovedObjects and lRemovedTasks are parallel lists: the name at index i belongs to
            ' the monitor at index i, which is why both get RemoveAt with the same index below.
            lRemovedObjects.AddRange(Me.gTasks)
            Dim lFcm As FileChangeMonitorV2
            For Each lFcm In lRemovedObjects
                lRemovedTasks.Add(lFcm.config.Name)
            Next
            ' The list and gTasks are emptied here but no monitor is shut down; survivors are
            ' re-added in the loop and the rest are shut down after it.
            Me.lvTasks.Items.Clear()
            Me.gTasks.Clear()
        End If

        '**Get list of files that match settings pattern
        Dim lFiles() = IO.Directory.GetFiles(App.getConfigPath, App.getConfigFilter)

        Dim lConfig As TaskConfiguration
        Dim lFullPath As String
        Dim lIndex As Integer

        For Each lFullPath In lFiles
            If lHasTasks Then

                ' The configuration is loaded only to read its Name, which is matched against the
                ' names of the existing monitors; the file name itself is not compared.
                lConfig = New TaskConfiguration(IO.Path.GetFileName(lFullPath))
                lConfig.loadConfig()

                ' IndexOf returns the first match, so if two existing monitors share a name, the
                ' first one is reused.
                lIndex = lRemovedTasks.IndexOf(lConfig.Name)

                If lIndex > -1 Then
                    ' addTask puts the reused monitor back into gTasks and the list; its handlers
                    ' from loadTask were never removed, so it stays wired.
                    Me.addTask(CType(lRemovedObjects(lIndex), FileChangeMonitorV2))
                    lRemovedObjects.RemoveAt(lIndex)
                    lRemovedTasks.RemoveAt(lIndex)
                Else
                    Me.loadTask(lFullPath, False)
                End If

            Else
                Me.loadTask(lFullPath, False)

            End If
        Next

        ' What remains here had no matching configuration file on disk.
        For Each lFcm As FileChangeMonitorV2 In lRemovedObjects
            'this object was not reloaded, thus shut down!
            lFcm.shutdown(TaskConfiguration.ActionModes.Requested, False)
            dropTask(lFcm)
            lFcm = Nothing
        Next

        Me.lvTasks.EndUpdate()

        lRemovedObjects.Clear()
        lRemovedObjects = Nothing

        Me.gLoaded = True
    End Sub

    ''' <summary>
    ''' Works on a shallow copy of gTasks, so the list can change while the monitors are terminated
    ''' without breaking the loop. The app status is set before and after the loop, and the start
    ''' and completion notices appear only for a user shutdown with showShutDown on.
    ''' </summary>
    Public Sub shutDown(ByVal pMode As App.ShutdownModes, ByVal pTerminateApp As Boolean)
        If pMode = App.ShutdownModes.User And Info.showShutDown Then NotificationManager.NotifyInfo(App.getDisplayName, "Shutting down...", False)
        App.setAppStatus("rough")
        Dim lTasks As ArrayList = DirectCast(Me.gTasks.Clone, ArrayList)

        For Each lFcm As FileChangeMonitorV2 In lTasks
            lFcm.shutdown(TaskConfiguration.ActionModes.Terminate, pTerminateApp)
        Next
        lTasks.Clear()
        App.setAppStatus("gracefull")
        If pMode = App.ShutdownModes.User And Info.showShutDown Then
            NotificationManager.NotifyInfo(App.getDisplayName, "Shutdown complete.", False)
            ' Blocks the calling thread for one second, only on the notified user-shutdown path.
            System.Threading.Thread.Sleep(1000)
        End If
    End Sub

    ''' <summary>
    ''' loadTask subscribes each monitor's processCopyAll to this event and dropTask removes it.
    ''' </summary>
    Private Event doCopyAll()

    ''' <summary>
    ''' Works in two phases: first it registers the copy-all mode in every configuration file on
    ''' disk that loads, including files with no monitor in memory, then it starts the copy-all
    ''' thread on every monitor in gTasks. Any exception goes to the critical handler and ends both
    ''' loops at that point.
    ''' </summary>
    Public Sub requestCopyAll(ByVal mode As App.CopyMode)
        Try
            'register latest version of the configuration
            For Each lConfig As String In IO.Directory.GetFiles(App.getConfigPath, App.getConfigFilter)
                Dim lFileChangeConfiguration As New TaskConfiguration(IO.Path.GetFileName(lConfig))
                lFileChangeConfiguration.loadConfig()
                If lFileChangeConfiguration.loaded Then
                    lFileChangeConfiguration.registerCopyAll(mode)
                End If
            Next

            For Each fcm As FileChangeMonitorV2 In gTasks
                fcm.startCopyAllThread(mode)
            Next


        Catch ex As Exception
            ErrorHandler.GetInstance.HandleCriticalException(Me, ex)
        End Try

    End Sub

#End Region

#Region "Handlers"

    ''' <summary>
    ''' Example: name "Docs" and message "started" are raised as "Profile Docs: started".
    ''' </summary>
    Private Sub NotifyHandler(ByVal pName As String, ByVal pMessage As String, ByVal pType As System.Windows.Forms.ToolTipIcon)
        RaiseEvent Notify("Profile " & pName & ": " & pMessage, pType)
    End Sub

    ''' <summary>
    ''' Monitors are compared by configFile, not by reference, and every other monitor is
    ''' deselected. Unlike setSelectedTask, this does not touch the toolbar buttons.
    ''' </summary>
    Private Sub SelectionHandler(ByVal pFcm As FileChangeMonitorV2)
        gCurrentFcm = pFcm
        For lC As Integer = 0 To gTasks.Count - 1
            If DirectCast(gTasks.Item(lC), FileChangeMonitorV2).config.configFile <> pFcm.config.configFile Then
                DirectCast(gTasks(lC), FileChangeMonitorV2).deSelect()
            End If
        Next

    End Sub

#End Region

#Region "Private methods"

    ''' <summary>
    ''' The toolbar is enabled exactly when a monitor is given.
    ''' </summary>
    Public Sub setSelectedTask(ByVal pFcm As FileChangeMonitorV2)
        gCurrentFcm = pFcm
        If pFcm IsNot Nothing Then
            Me.setTaskButtons(True)
        Else
            Me.setTaskButtons(False)
        End If
    End Sub

    Public Sub setTaskButtons()
        Me.setTaskButtons(Me.lvTasks.SelectedItems.Count > 0)
    End Sub

    ''' <summary>
    ''' The six task buttons are toggled together; the New task button is not touched, so it stays
    ''' available with no selection.
    ''' </summary>
    Public Sub setTaskButtons(ByVal aEnable As Boolean)
        Me.tsbEditTask.Enabled = aEnable
        Me.tsbDeleteTask.Enabled = aEnable
        Me.tsbStartTask.Enabled = aEnable
        Me.tsbStopTask.Enabled = aEnable
        Me.tsbTaskInfo.Enabled = aEnable
        Me.tsbRestore.Enabled = aEnable

    End Sub

    ''' <summary>
    ''' Acts on gCurrentFcm, not on the list selection. The monitor is unsubscribed, unlisted and
    ''' removed from the controls only when delete(True) returns True; otherwise everything stays as
    ''' it was. Passing aAsk False skips the confirmation.
    ''' </summary>
    Public Sub DeleteTask(ByVal aAsk As Boolean)
        If gCurrentFcm Is Nothing Then
            MsgBox("First select a task to delete.", MsgBoxStyle.Exclamation, App.getDisplayName)
        Else
            Dim lConfirmed As Boolean = True
            If aAsk = True Then
                If MsgBox("Are you sure you want to remove this task?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, App.getDisplayName) = MsgBoxResult.No Then lConfirmed = False
            End If

            If lConfirmed = True Then

                If gCurrentFcm.delete(True) = True Then
                    dropTask(gCurrentFcm)
                    Me.lvTasks.Items.Remove(gCurrentFcm.visualizer)
                    Me.Controls.Remove(gCurrentFcm)
                    Me.gCurrentFcm = Nothing
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The monitor is built from the file name alone, with the directory stripped. Handlers are
    ''' wired before addTask and start, so events raised while starting already reach this panel.
    ''' pManual chooses the Manual or Automatic start mode, and the returned monitor is already in
    ''' gTasks and the list.
    ''' </summary>
    Public Function loadTask(ByVal pConfigFile As String, ByVal pManual As Boolean) As FileChangeMonitorV2
        Dim lFcm As New FileChangeMonitorV2(IO.Path.GetFileName(pConfigFile))
        AddHandler lFcm.Notify, AddressOf Me.NotifyHandler
        AddHandler lFcm.Selected, AddressOf Me.SelectionHandler
        AddHandler Me.doCopyAll, AddressOf lFcm.processCopyAll
        Me.addTask(lFcm)
        If pManual Then
            lFcm.start(TaskConfiguration.ActionModes.Manual)
        Else
            lFcm.start(TaskConfiguration.ActionModes.Automatic)
        End If
        Return lFcm
    End Function

    ''' <summary>
    ''' Each step checks for presence first, so calling this again for a monitor already listed only
    ''' refreshes its display and its group. The list group is created on demand from the monitor's
    ''' group name and label.
    ''' </summary>
    Private Sub addTask(ByVal fcm As FileChangeMonitorV2)
        If Me.gTasks.Contains(fcm) = False Then Me.gTasks.Add(fcm)
        fcm.refreshDisplay()
        If Not Me.lvTasks.Items.Contains(fcm.visualizer) Then
            Dim lItem As ListViewItem = Nothing
            lItem = Me.lvTasks.Items.Add(fcm.visualizer)
            lItem.Name = fcm.Name '**This name will later be used to resume configuration testing
        End If
        If Me.lvTasks.Groups(fcm.group.name) Is Nothing Then
            Me.lvTasks.Groups.Add(fcm.group.name, fcm.group.label)
        End If
        ' The group is reassigned on every call, so a monitor whose group changed moves to the new
        ' one.
        fcm.visualizer.Group = Me.lvTasks.Groups(fcm.group.name)

    End Sub

    ''' <summary>
    ''' Undoes loadTask and addTask for a monitor that is shut down, so it neither stays listed nor
    ''' keeps raising events here.
    ''' </summary>
    Private Sub dropTask(ByVal fcm As FileChangeMonitorV2)
        RemoveHandler fcm.Notify, AddressOf Me.NotifyHandler
        RemoveHandler fcm.Selected, AddressOf Me.SelectionHandler
        RemoveHandler Me.doCopyAll, AddressOf fcm.processCopyAll
        Me.gTasks.Remove(fcm)
    End Sub


    Private Sub init()
        getInstance = Me
        gOffset = 2
        setTaskButtons()

    End Sub

    Private Sub showDetails()

    End Sub

    Private Sub lbOtherDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Every configuration that loads is saved with a backup, even when the patch changed
    ''' nothing. Default filters are written only when the filter file is missing, so existing
    ''' filters are kept.
    ''' </summary>
    Public Shared Sub UpgradeAllTasks()
        ' Ensures the folder exists so that GetFiles does not fail before any task exists.
        If Not IO.Directory.Exists(App.getConfigPath) Then IO.Directory.CreateDirectory(App.getConfigPath)

        Dim lFiles() = IO.Directory.GetFiles(App.getConfigPath, App.getConfigFilter)

        Dim lConfig As TaskConfiguration

        For Each lFileName As String In lFiles
            lConfig = New TaskConfiguration(IO.Path.GetFileName(lFileName))
            ' A file that cannot be loaded is left as it is, not saved over with defaults.
            If Not lConfig.loadConfig() Then Continue For
            Patch_v167(lConfig) '**make modifications where required
            lConfig.saveConfig(True) '**save config and create backup of config file
            ' The filter file path is the configuration folder, the path separator and the filter
            ' name derived from the configuration name.
            Dim lFilterPath As String = App.getConfigPath & App.getPathSeperator & App.getFilterName(lConfig.Name)
            If Not IO.File.Exists(lFilterPath) Then
                DirTree.saveDefaultFilters(lConfig.Name, lConfig.BaseFilter, False)
            End If
        Next
    End Sub

    Private Shared Sub Patch_v167(ByVal aConfig As TaskConfiguration)
        '******************************************************************
        ' In version 1.6.7 we made sure that password fields could be empty
        '******************************************************************
        Dim lVersion As Version = Nothing
        ' OrElse short-circuits, so lVersion is compared only after a successful parse. Examples:
        ' "1.6.7" clears the credentials and "1.6.8" keeps them; "0" fails to parse, because
        ' Version needs at least major.minor, so the credentials are cleared. The check reads an
        ' application-wide property, so every configuration in one run gets the same result.
        If Not Version.TryParse(App.getProperty("version", "0"), lVersion) OrElse lVersion <= New Version(1, 6, 7) Then
            aConfig.SourcePwd = ""
            aConfig.SourceUser = ""
            aConfig.TargetPwd = ""
            aConfig.TargetUser = ""
        End If
    End Sub

    ''' <summary>
    ''' Copies a file to a name stamped with yyyyMMddHHmmss and then keeps only the five newest
    ''' copies. Because that stamp sorts chronologically as text, Array.Sort puts the oldest first.
    ''' Example: seven matches delete the first two, the count reaches 5, and the loop stops.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'C:\temp\1\org.20090104120130.txt
        Dim lPath As String = "c:\temp\1\org." & Date.Now.ToString("yyyyMMddHHmmss") & ".txt"
        IO.File.Copy("c:\temp\org.txt", lPath)

        Dim lBackups() As String = IO.Directory.GetFiles("c:\temp\1", "org.*.txt", IO.SearchOption.TopDirectoryOnly)
        Dim lCount As Long = lBackups.Length

        'if too many delete oldest backups
        If lCount > 5 Then
            Array.Sort(lBackups)
            For Each lFile As String In lBackups
                IO.File.Delete(lFile)
                lCount = lCount - 1
                If lCount <= 5 Then
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub lvTasks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTasks.DoubleClick
        Me.editSelectedTask()
    End Sub

    Private Sub lvTasks_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvTasks.KeyUp
        ' F5 processes the backlog of the selected task.
        If e.KeyCode = Keys.F5 Then Me.processBackLog(True)
    End Sub

    ''' <summary>
    ''' With several items selected, only the first one becomes the selected task.
    ''' </summary>
    Private Sub lvTasks_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTasks.SelectedIndexChanged
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Me.setSelectedTask(CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2))
        Else
            Me.setSelectedTask(Nothing)
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WorkSpaceManager.getInstance.EditGroups()
    End Sub

    Private Sub tsbEditTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditTask.Click
        editSelectedTask()
    End Sub

    Private Sub tsbNewTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewTask.Click
        createNewTask()
    End Sub

    Private Sub tsbDeleteTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeleteTask.Click
        deleteSelectedTask()
    End Sub

    Public Sub editSelectedTask()
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Try
                WorkSpaceManager.getInstance.EditTask(DirectCast(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2).config)
            Catch ex As Exception
                NotificationManager.NotifyError("Edit selected task", "Could not edit task: " & ex.Message, False)
            End Try
        Else
            NotificationManager.NotifyInfo("Task manager", "Please select a task to edit first.", False)
        End If
    End Sub

    ''' <summary>
    ''' "stop" and "invert" stop a running task, "start" and "invert" start a stopped one, and the
    ''' other combinations only notify; any other string does nothing. The context-menu text flips
    ''' only when the start or shutdown call returns True.
    ''' </summary>
    Public Sub stopStartSelectedTask(ByVal aAction As String)
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Dim lFcm As FileChangeMonitorV2 = CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2)

            If lFcm.running = True Then
                If aAction = "stop" Or aAction = "invert" Then
                    If lFcm.shutdown(TaskConfiguration.ActionModes.Manual, False) Then
                        Me.tsmiStop.Text = "Start"
                    End If
                ElseIf aAction = "start" Then
                    NotificationManager.NotifyInfo("Task manager", "The task " & lFcm.getName & " is already running.", False)
                End If
            Else
                If aAction = "start" Or aAction = "invert" Then
                    If lFcm.start(TaskConfiguration.ActionModes.Manual) Then
                        Me.tsmiStop.Text = "Stop"
                    End If
                ElseIf aAction = "stop" Then
                    NotificationManager.NotifyInfo("Task manager", "The task " & lFcm.getName & " is already stopped.", False)
                End If
            End If
        Else
            NotificationManager.NotifyInfo("Task manager", "Please select a task first.", False)
        End If

    End Sub

    Public Sub processBackLog(ByVal aCurrentOnly As Boolean)
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Dim lFcm As FileChangeMonitorV2 = CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2)
            lFcm.ProcessBacklogManual()
        Else
            NotificationManager.NotifyInfo("Task manager", "Please select a task first.", False)
        End If
    End Sub

    ''' <summary>
    ''' With PreserveDirStruct on, the target folder mirrors the source path under the target.
    ''' Example: target "D:\Backup\" and source "C:\Data" give "D:\Backup" + "\" + "C\Data" =
    ''' "D:\Backup\C\Data"; removing the colon turns the drive letter into a folder name.
    ''' </summary>
    Public Sub openTaskFolder(ByVal aAction As String)
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Dim lFcm As FileChangeMonitorV2 = CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2)
            If aAction = "source" Then
                Process.Start("explorer.exe", lFcm.getSourcePath)
            ElseIf aAction = "target" Then
                Dim lPath As String = ""
                Dim lSep As Char = IO.Path.DirectorySeparatorChar
                If lFcm.config.PreserveDirStruct = True Then
                    lPath = lFcm.getTargetPath.TrimEnd(lSep) & lSep & lFcm.getSourcePath.Replace(":", "").TrimStart(lSep)
                Else
                    lPath = lFcm.getTargetPath
                End If
                Process.Start("explorer.exe", lPath)
            End If
        Else
            NotificationManager.NotifyInfo("Task manager", "Please select a task first.", False)
        End If
    End Sub

    Public Sub getTaskInfo(ByVal aFCM As FileChangeMonitorV2)
        WorkSpaceManager.getInstance.GetTaskInfo(aFCM)

    End Sub

    Public Sub openRestore(ByVal aFCM As FileChangeMonitorV2)
        WorkSpaceManager.getInstance.OpenRestore(aFCM)

    End Sub

    ''' <summary>
    ''' Deselecting raises SelectedIndexChanged, which leaves gCurrentFcm as Nothing and disables
    ''' the task buttons.
    ''' </summary>
    Public Sub deselectTasks()
        If Me.lvTasks.SelectedItems.Count > 0 Then
            For Each lItem As ListViewItem In Me.lvTasks.SelectedItems
                lItem.Selected = False
            Next
        End If

    End Sub

    ''' <summary>
    ''' Clearing the selection first means no earlier task stays selected while the new one is
    ''' created.
    ''' </summary>
    Public Sub createNewTask()
        deselectTasks()
        WorkSpaceManager.getInstance.CreateTask()
    End Sub

    ''' <summary>
    ''' Unlike DeleteTask, this passes the configuration to WorkSpaceManager and does not change
    ''' gTasks itself.
    ''' </summary>
    Public Sub deleteSelectedTask()
        If Me.lvTasks.SelectedItems.Count > 0 Then
            WorkSpaceManager.getInstance.DeleteTask(DirectCast(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2).config)
        Else
            NotificationManager.NotifyInfo("Task manager", "Please select a task to delete first.", False)

        End If
    End Sub

    ''' <summary>
    ''' Returns the first selected item's monitor, or Nothing when nothing is selected.
    ''' </summary>
    Private Function getSelectedFcm() As FileChangeMonitorV2
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Return CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2)
        End If
        Return Nothing
    End Function

    Private Sub tsmiCleanupBacklog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCleanupBacklog.Click
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Dim lFcm As FileChangeMonitorV2 = CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2)
            lFcm.CleanupBacklog()
        End If

    End Sub

    Private Sub tsmiProcessNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiProcessNow.Click
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Dim lFcm As FileChangeMonitorV2 = CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2)
            lFcm.ProcessBacklogManual()
        End If

    End Sub

    Private Sub tsmiEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEdit.Click
        Me.editSelectedTask()
    End Sub

    Private Sub tsmiStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiStop.Click
        Me.stopStartSelectedTask("invert")
    End Sub

    Private Sub tsmiValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiValidate.Click
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Dim lFcm As FileChangeMonitorV2 = CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2)
            lFcm.ValidateManual()
        End If

    End Sub

    Private Sub tsmiCopyAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCopyAll.Click
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Dim lFcm As FileChangeMonitorV2 = CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2)
            lFcm.CopyAllManual()
        End If

    End Sub

    ''' <summary>
    ''' The target path is built as in openTaskFolder but used only when App.canRestore is False, in
    ''' which case explorer opens it; otherwise the restore view opens for the selected monitor.
    ''' </summary>
    Private Sub tsbRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRestore.Click
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Try
                Dim lPath As String = ""
                Dim lSep As Char = IO.Path.DirectorySeparatorChar
                Dim lFcm As FileChangeMonitorV2 = CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2)
                If lFcm.config.PreserveDirStruct = True Then
                    lPath = lFcm.getTargetPath.TrimEnd(lSep) & lSep & lFcm.getSourcePath.Replace(":", "").TrimStart(lSep)
                Else
                    lPath = lFcm.getTargetPath
                End If
                If App.canRestore Then
                    Me.openRestore(CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2))
                Else
                    NotificationManager.NotifyInfo("Restore", "Coming soon!", False)
                    Process.Start("explorer.exe", lPath)
                End If
            Catch ex As Exception
                NotificationManager.NotifyError("Restore", ex.Message(), False)
            End Try
        Else
            NotificationManager.NotifyWarning("Restore", "Please select a task first!", False)
        End If
    End Sub

    Private Sub tsbTaskInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbTaskInfo.Click
        If Me.lvTasks.SelectedItems.Count > 0 Then
            Me.getTaskInfo(CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2))
        End If
    End Sub

    Private Sub tsbStartTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStartTask.Click
        Me.stopStartSelectedTask("start")
    End Sub

    Private Sub tsbStopTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStopTask.Click
        Me.stopStartSelectedTask("stop")
    End Sub

    ''' <summary>
    ''' Keeps the tray text within 63 characters. Example: queued 3 and backlog 12 give a
    ''' 25-character detail string, leaving room for 38 characters of name; a 50-character name
    ''' becomes its first 33 characters plus "..." plus the details, 61 characters in all.
    ''' </summary>
    Private Sub tVisual_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tVisual.Tick
        If Me.gCurrentFcm Is Nothing Then Exit Sub
        Dim lDetails As String = "  Queued:  " & Me.gCurrentFcm.getNrOfQueuedFiles & "  Backlog: " & Me.gCurrentFcm.getNrOfBackLogFiles(False)
        Dim lMaxNameLength As Integer = 63 - lDetails.Length
        If lMaxNameLength >= Me.gCurrentFcm.getName.Length Then
            App.appIcon.Text = Me.gCurrentFcm.getName & lDetails
        Else
            App.appIcon.Text = Me.gCurrentFcm.getName.Substring(0, lMaxNameLength - 5) & "..." & lDetails
        End If

    End Sub

    Private Sub OpenSourceFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenSourceFolderToolStripMenuItem.Click
        Me.openTaskFolder("source")

    End Sub

    Private Sub OpenTargetFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenTargetFolderToolStripMenuItem.Click
        Me.openTaskFolder("target")

    End Sub

    ''' <summary>
    ''' Labels the toggle item from the monitor's running state. With no selection the menu is
    ''' cancelled, so its actions never run against an empty selection.
    ''' </summary>
    Private Sub cMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cMenu.Opening
        If lvTasks.SelectedItems.Count > 0 Then
            Dim lFcm As FileChangeMonitorV2 = CType(Me.lvTasks.SelectedItems(0).Tag, FileChangeMonitorV2)
            If lFcm.running Then
                tsmiStop.Text = "Stop"
            Else
                tsmiStop.Text = "Start"
            End If
        Else
            'cancel menu
            e.Cancel = True
        End If
    End Sub

#End Region

End Class
