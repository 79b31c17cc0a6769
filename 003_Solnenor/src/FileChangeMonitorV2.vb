''' <summary>
''' Runs one backup task. The control is never shown: its face is visualizer, the row in
''' TaskManager.lvTasks whose Tag is this monitor. A FileSystemWatcher feeds a RequestManager, a
''' worker thread backs up the requests once their delay is over, and a timer replays the backlog
''' and keeps an FTP connection alive. Every use of the target goes through gTargetLock, because
''' IOResource caches its last path and is not safe for two threads at once.
''' </summary>
Public Class FileChangeMonitorV2
    Inherits UserControl

    Public Event Notify(ByVal pName As String, ByVal pMessage As String, ByVal pType As ToolTipIcon)
    Public Event Selected(ByVal pFcm As FileChangeMonitorV2)

    Public config As TaskConfiguration
    Public visualizer As ListViewItem
    Public group As TaskGroup

    Private gWatcher As IO.FileSystemWatcher = Nothing
    Private gRequests As RequestManager = Nothing
    Private gWorker As Threading.Thread = Nothing
    Private gTimer As Threading.Timer = Nothing
    Private gTargetLock As New Object
    Private gHistory As New ArrayList
    Private gRunning As Boolean = False
    Private gManualStop As Boolean = False
    Private gBacklogOnly As Boolean = False
    Private gTerminating As Boolean = False
    Private gTicking As Boolean = False
    Private gReplaying As Boolean = False
    Private gCopyMode As App.CopyMode = App.CopyMode.None
    Private gStatus As String = "Stopped"
    ''' <summary>
    ''' Index in ilTaskStatus: 0 task, 1 warning, 2 stopped, 3 warning, 4 connect.
    ''' </summary>
    Private gImage As Integer = 2

    ''' <summary>
    ''' Loads the configuration at once, because TaskManager.addTask reads visualizer, Name and
    ''' group before the task is started.
    ''' </summary>
    Public Sub New(ByVal pConfigFile As String)
        config = New TaskConfiguration(pConfigFile)
        config.loadConfig()
        Me.Name = config.Name
        group = TaskGroupManager.getGroupByName(config.groupName)
        If group Is Nothing Then group = TaskGroupManager.DefaultGroup
        ' The first column only shows the status image; its text keeps the list sorted by name.
        visualizer = New ListViewItem(New String() {config.Name, config.Name, gStatus, "0", "0"})
        visualizer.Tag = Me
    End Sub

    Public ReadOnly Property running() As Boolean
        Get
            Return gRunning
        End Get
    End Property

#Region "Start and stop"

    ''' <summary>
    ''' An Automatic start or a Restart honours the StartMode of the task; a Manual start always
    ''' starts. Returns False when the task stays stopped.
    ''' </summary>
    Public Function start(ByVal pMode As TaskConfiguration.ActionModes) As Boolean
        If gRunning Then Return True
        If Not config.loaded Then
            setStatus("Configuration not loaded", 1)
            Return False
        End If
        gManualStop = False
        gBacklogOnly = False
        If pMode <> TaskConfiguration.ActionModes.Manual Then
            If config.StartMode = TaskConfiguration.StartModes.Manual Then
                setStatus("Stopped (manual start)", 2)
                Return False
            End If
            gBacklogOnly = (config.StartMode = TaskConfiguration.StartModes.Backlog_Only)
        End If

        If Not IO.Directory.Exists(config.SourcePath) Then
            ' A restart retries quietly; the warning was given when the task first failed.
            If pMode <> TaskConfiguration.ActionModes.Restart Then
                Dim lEx As New SourceNotFound(config.SourcePath)
                NotificationManager.NotifyWarning(config.Name, lEx.Message, False)
                RaiseEvent Notify(config.Name, lEx.Message, ToolTipIcon.Warning)
            End If
            setStatus("Source not found", 1)
            Return False
        End If

        gRequests = New RequestManager
        gRequests.config = config
        gRequests.secondsToWait = config.BackupDelay
        gRequests.startManager()

        gWatcher = New IO.FileSystemWatcher(config.SourcePath, config.BaseFilter)
        gWatcher.IncludeSubdirectories = config.IncludeSubdirectories
        If config.eventFilter > 0 Then
            gWatcher.NotifyFilter = CType(config.eventFilter, IO.NotifyFilters)
        Else
            gWatcher.NotifyFilter = CType(TaskConfiguration.defaultEventFilter, IO.NotifyFilters)
        End If
        ' BufferSize is in kB; the watcher refuses less than 4 kB by itself.
        If config.BufferSize > 0 Then gWatcher.InternalBufferSize = config.BufferSize * 1024
        If config.processCreateEvents Then AddHandler gWatcher.Created, AddressOf watcherChanged
        If config.processChangeEvents Then AddHandler gWatcher.Changed, AddressOf watcherChanged
        If config.processDeleteEvents Then AddHandler gWatcher.Deleted, AddressOf watcherChanged
        AddHandler gWatcher.Renamed, AddressOf watcherRenamed
        AddHandler gWatcher.Error, AddressOf watcherError
        gWatcher.EnableRaisingEvents = True

        gRunning = True
        gWorker = New Threading.Thread(AddressOf requestProcessor)
        gWorker.IsBackground = True
        gWorker.Start()
        gTimer = New Threading.Timer(AddressOf timerTick, Nothing, 1000, 1000)

        If gBacklogOnly Then
            setStatus("Backlog only", 1)
        Else
            setStatus("Running", 0)
            ' One replay at start; later ones follow the backlog schedule.
            Dim lReplay As New Threading.Thread(AddressOf processBacklogAutomatic)
            lReplay.IsBackground = True
            lReplay.Start()
        End If
        If config.copyMode = App.CopyMode.Full Or config.copyMode = App.CopyMode.Diff Then startCopyAllThread(config.copyMode)
        Return True
    End Function

    ''' <summary>
    ''' Stops watcher, worker, timer and RequestManager; what was still queued goes to the backlog.
    ''' A Manual or Requested stop is remembered so that restartFsmThread leaves the task alone. With
    ''' pTerminateApp no UI work is done.
    ''' </summary>
    Public Function shutdown(ByVal pMode As TaskConfiguration.ActionModes, ByVal pTerminateApp As Boolean) As Boolean
        gTerminating = pTerminateApp
        ' Requested is used when the task is reloaded or deleted; that monitor must not come back.
        If pMode = TaskConfiguration.ActionModes.Manual Or pMode = TaskConfiguration.ActionModes.Requested Then gManualStop = True
        gCopyMode = App.CopyMode.None
        If Not gRunning Then Return True
        gRunning = False

        gWatcher.EnableRaisingEvents = False
        gWatcher.Dispose()
        gTimer.Dispose()
        gRequests.stopManager()
        ' The worker ends after the file it is busy with.
        gWorker.Join(10000)

        Dim lPending As New ArrayList
        SyncLock gRequests
            lPending.AddRange(gRequests.getEvalList)
            lPending.AddRange(gRequests.getQueueList)
            gRequests.getEvalList.Clear()
            gRequests.clearAll(True)
        End SyncLock
        For Each lRequest As BackUpRequest In lPending
            addToBacklog(lRequest, "The task was stopped before the file was backed up.")
        Next
        SyncLock gTargetLock
            config.target.disconnect()
        End SyncLock

        setStatus("Stopped", 2)
        Return True
    End Function

    ''' <summary>
    ''' Used by TaskManager.reloadFailed for automatic tasks that are not running, e.g. because the
    ''' source folder was missing. A task the user stopped stays stopped.
    ''' </summary>
    Public Sub restartFsmThread()
        If gManualStop Or gRunning Then Exit Sub
        start(TaskConfiguration.ActionModes.Restart)
    End Sub

    ''' <summary>
    ''' Stops the task; with pDeleteConfig its configuration, filter and backlog go too. The data in
    ''' the target stays.
    ''' </summary>
    Public Function delete(ByVal pDeleteConfig As Boolean) As Boolean
        shutdown(TaskConfiguration.ActionModes.Requested, False)
        If Not pDeleteConfig Then Return True
        ' deleteBacklog lists the backlog folder, which must exist for that.
        IO.Directory.CreateDirectory(App.getBackLogPath(config.Name))
        Return config.deleteConfig()
    End Function

#End Region

#Region "Watcher and worker"

    Private Sub watcherChanged(ByVal sender As Object, ByVal e As IO.FileSystemEventArgs)
        Dim lAction As FileProperties.BackupAction = FileProperties.BackupAction.Update
        If e.ChangeType = IO.WatcherChangeTypes.Created Then lAction = FileProperties.BackupAction.Create
        If e.ChangeType = IO.WatcherChangeTypes.Deleted Then lAction = FileProperties.BackupAction.Delete
        addRequest(e.FullPath, "", lAction)
    End Sub

    Private Sub watcherRenamed(ByVal sender As Object, ByVal e As IO.RenamedEventArgs)
        addRequest(e.FullPath, e.OldFullPath, FileProperties.BackupAction.Rename)
    End Sub

    Private Sub watcherError(ByVal sender As Object, ByVal e As IO.ErrorEventArgs)
        ErrorHandler.GetInstance.WriteToErrorLog("File watcher failed", e.GetException, config.Name, True)
        NotificationManager.NotifyWarning(config.Name, "Not every change could be followed: " & e.GetException.Message & vbCrLf & "Use Copy all to be sure every file is backed up.", False)
    End Sub

    Private Sub addRequest(ByVal pPath As String, ByVal pOldPath As String, ByVal pAction As FileProperties.BackupAction)
        If Not gRunning Then Exit Sub
        SyncLock gRequests
            gRequests.addRequest(pPath, pOldPath, pAction)
        End SyncLock
        refreshDisplay()
    End Sub

    ''' <summary>
    ''' Takes the oldest request once its delay is over. Polls every 250 ms at most.
    ''' </summary>
    Private Sub requestProcessor()
        While gRunning
            Dim lRequest As BackUpRequest = Nothing
            Dim lWait As Integer = 250
            SyncLock gRequests
                If gRequests.requestsPending > 0 Then
                    lWait = Math.Min(gRequests.timeToNext, 250)
                    If lWait = 0 Then
                        lRequest = gRequests.getRequest()
                        ' Otherwise a later change of the same file would be merged into this
                        ' request, which is already taken, and be lost.
                        gRequests.resetDoubleRequest()
                    End If
                End If
            End SyncLock
            If lRequest Is Nothing Then
                Threading.Thread.Sleep(lWait)
            ElseIf gBacklogOnly Then
                addToBacklog(lRequest, "The task runs in backlog only mode.")
            ElseIf config.target.buffering Then
                addToBacklog(lRequest, "Buffered until the next backlog run.")
            Else
                processRequest(lRequest, TaskConfiguration.BackupMode.CopyAutomatic)
            End If
            If lRequest IsNot Nothing Then refreshDisplay()
        End While
    End Sub

    ''' <summary>
    ''' Backs up one request. Returns True when nothing is left to do for it; otherwise it is in
    ''' the backlog with the reason.
    ''' </summary>
    Private Function processRequest(ByVal pRequest As BackUpRequest, ByVal pMode As TaskConfiguration.BackupMode) As Boolean
        Dim lTarget As IOResource = config.target
        SyncLock gTargetLock
            Try
                If Not lTarget.isAvailable(True) Then
                    If gRunning Then setStatus("Target not available", 3)
                    addToBacklog(pRequest, "The target is not available.")
                    config.notifyTargetUnavailable(False, pMode)
                    Return False
                End If
                If Not lTarget.isValid(True) Then
                    If gRunning Then setStatus("Target not validated", 3)
                    addToBacklog(pRequest, "The target is not validated.")
                    config.notifyTargetNotValid(False, pMode)
                    Return False
                End If
                If Not lTarget.isConnected AndAlso Not lTarget.connect Then
                    addToBacklog(pRequest, "Could not connect: " & lTarget.lastError)
                    Return False
                End If

                lTarget.lastError = ""
                ' A renamed folder brings no events for its files, and Mono's watcher misses files
                ' made in a new folder before it watches it: the folder is backed up whole.
                If (pRequest.processAction = FileProperties.BackupAction.Rename Or pRequest.processAction = FileProperties.BackupAction.Create) _
                    AndAlso IO.Directory.Exists(pRequest.processPath) Then Return uploadFolder(pRequest)
                Dim lResult As Enums.BackupResult
                Select Case pRequest.processAction
                    Case FileProperties.BackupAction.Delete
                        lResult = lTarget.doRemove(pRequest.processPath)
                    Case FileProperties.BackupAction.Rename
                        ' doRename needs the new file, which may be renamed again or gone by now.
                        lResult = Enums.BackupResult.notfound
                        If IO.File.Exists(pRequest.processPath) Then
                            lResult = lTarget.doRename(pRequest.processPathOld, pRequest.processPath)
                            ' With versioning the moved file becomes a version of the new name, and
                            ' targets without rename report notprocessed: the file is uploaded.
                            If lResult <> Enums.BackupResult.processed OrElse Not IO.File.Exists(lTarget.targetFileName(pRequest.processPath)) Then
                                lResult = lTarget.doUpload(pRequest.processPath)
                            End If
                        End If
                    Case Else
                        lResult = lTarget.doUpload(pRequest.processPath)
                End Select

                If lResult = Enums.BackupResult.notprocessed Then
                    ErrorHandler.GetInstance.WriteToErrorLog(pRequest.processPath, New Exception(lTarget.lastError), config.Name & ": file not backed up", True)
                    addToBacklog(pRequest, "Not backed up: " & lTarget.lastError)
                    Return False
                End If
                If lResult = Enums.BackupResult.processed And pRequest.processAction <> FileProperties.BackupAction.Delete Then
                    SyncLock gHistory
                        gHistory.Add(pRequest.processPath)
                    End SyncLock
                End If
                removeFromBacklog(pRequest.processPath)
                If gRunning And gImage = 3 Then setStatus("Running", 0)
                Return True
            Catch ex As Exception
                ErrorHandler.GetInstance.WriteToErrorLog(pRequest.processPath & ": " & ex.Message, ex, config.Name & ": file not backed up", True)
                addToBacklog(pRequest, ex.Message)
                Return False
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Backs up each file of a renamed or new folder. Only called from processRequest, inside
    ''' gTargetLock.
    ''' </summary>
    Private Function uploadFolder(ByVal pRequest As BackUpRequest) As Boolean
        For Each lFile As String In IO.Directory.GetFiles(pRequest.processPath, config.BaseFilter, IO.SearchOption.AllDirectories)
            If config.Filter IsNot Nothing AndAlso Not config.Filter.match(lFile) Then Continue For
            If config.target.doUpload(lFile) = Enums.BackupResult.processed Then
                SyncLock gHistory
                    gHistory.Add(lFile)
                End SyncLock
            End If
        Next
        removeFromBacklog(pRequest.processPath)
        Return True
    End Function

    Private Sub timerTick(ByVal pState As Object)
        If gTicking Or Not gRunning Then Exit Sub
        gTicking = True
        Try
            If config.isTimeToBacklog Then
                config.calcNextBacklogTime()
                If Not gBacklogOnly Then processBacklogAutomatic()
            End If
            Dim lTarget As IOResource = config.target
            If lTarget.keepAlive AndAlso Not lTarget.keepAliveDelayed Then
                SyncLock gTargetLock
                    lTarget.delayKeepAlive()
                    lTarget.doKeepAlive(False)
                End SyncLock
            End If
        Catch ex As Exception
            ErrorHandler.GetInstance.WriteToErrorLog(ex.Message, ex, config.Name & ": backlog timer failed", True)
        End Try
        gTicking = False
    End Sub

#End Region

#Region "Backlog"

    Private Sub addToBacklog(ByVal pRequest As BackUpRequest, ByVal pReason As String)
        Try
            Dim lEntry As New BackLogFile
            ' Loading first keeps the reasons of an earlier failure of the same file.
            lEntry.loadBackLogByHash(config.Name, BackLogFile.getHash(pRequest.processPath))
            lEntry.backloggedFile = pRequest.processPath
            lEntry.oldFile = pRequest.processPathOld
            lEntry.action = pRequest.processAction
            lEntry.save(config.Name, pReason)
            config.nrOfBacklogFiles = -1
        Catch ex As Exception
            ErrorHandler.GetInstance.WriteToErrorLog(pRequest.processPath & ": " & ex.Message, ex, config.Name & ": could not save backlog", True)
        End Try
    End Sub

    Private Sub removeFromBacklog(ByVal pPath As String)
        Dim lEntry As New BackLogFile
        lEntry.backloggedFile = pPath
        If lEntry.delete(config.Name) Then config.nrOfBacklogFiles = -1
    End Sub

    Private Sub processBacklogAutomatic()
        processBacklog(TaskConfiguration.BackupMode.BacklogAutomatic)
    End Sub

    ''' <summary>
    ''' Replays every backlog entry. Stops at the first entry that fails because the target is gone,
    ''' so an unavailable target is not tried once per file. Returns the number backed up.
    ''' </summary>
    Private Function processBacklog(ByVal pMode As TaskConfiguration.BackupMode) As Integer
        Dim lDone As Integer = 0
        If gReplaying Then Return 0
        gReplaying = True
        Try
            Dim lPath As String = App.getBackLogPath(config.Name)
            If IO.Directory.Exists(lPath) Then
                For Each lFile As String In IO.Directory.GetFiles(lPath, App.getBackLogFilter)
                    Dim lEntry As New BackLogFile
                    If lEntry.loadBackLogByHash(config.Name, lFile) Then
                        If processRequest(New BackUpRequest(Now, lEntry.backloggedFile, lEntry.oldFile, lEntry.action), pMode) Then
                            lDone += 1
                        ElseIf Not config.target.isValid(False) Then
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ErrorHandler.GetInstance.WriteToErrorLog(ex.Message, ex, config.Name & ": backlog failed", True)
        End Try
        gReplaying = False
        refreshDisplay()
        Return lDone
    End Function

    Public Sub ProcessBacklogManual()
        Dim lThread As New Threading.Thread(AddressOf processBacklogManualThread)
        lThread.IsBackground = True
        lThread.Start()
    End Sub

    Private Sub processBacklogManualThread()
        Dim lDone As Integer = processBacklog(TaskConfiguration.BackupMode.BacklogManual)
        NotificationManager.NotifyInfo(config.Name, lDone & " backlogged file(s) backed up, " & getNrOfBackLogFiles(True) & " left.", False)
    End Sub

    ''' <summary>
    ''' Empties the backlog without backing anything up.
    ''' </summary>
    Public Sub CleanupBacklog()
        IO.Directory.CreateDirectory(App.getBackLogPath(config.Name))
        config.deleteBacklog(False)
        config.nrOfBacklogFiles = -1
        refreshDisplay()
    End Sub

#End Region

#Region "Copy all"

    ''' <summary>
    ''' Full and Diff start a copy of the whole source on its own thread, unless one is running;
    ''' gCopyMode is None only while no copy runs.
    ''' </summary>
    Public Sub startCopyAllThread(ByVal pMode As App.CopyMode)
        If pMode <> App.CopyMode.Full And pMode <> App.CopyMode.Diff Then Exit Sub
        If gCopyMode <> App.CopyMode.None Then Exit Sub
        gCopyMode = pMode
        Dim lThread As New Threading.Thread(AddressOf processCopyAll)
        lThread.IsBackground = True
        lThread.Start()
    End Sub

    Public Sub CopyAllManual()
        config.registerCopyAll(App.CopyMode.Full)
        startCopyAllThread(App.CopyMode.Full)
    End Sub

    ''' <summary>
    ''' Copies every file of the source that passes the filter; Diff skips files whose backup is
    ''' not older. Stopping the task ends the copy, and the registered copy mode then stays for the
    ''' next start.
    ''' </summary>
    Public Sub processCopyAll()
        If gCopyMode = App.CopyMode.None Then gCopyMode = config.copyMode
        Dim lMode As App.CopyMode = gCopyMode
        If lMode <> App.CopyMode.Full And lMode <> App.CopyMode.Diff Then Exit Sub
        Dim lCount As Integer = 0
        Try
            config.loadFilters()
            Dim lDirs As New Hashtable
            Dim lFiles As New Hashtable
            fileUtils.FilesMod.CreateFileList(config.SourcePath, config.BaseFilter, lDirs, lFiles, config.IncludeSubdirectories)
            setStatus("Copying all files...", gImage)
            For Each lFile As String In lFiles.Keys
                If gCopyMode = App.CopyMode.None Then Exit Sub
                If Not config.Filter.match(lFile) Then Continue For
                If lMode = App.CopyMode.Diff Then
                    Dim lTargetTime As Date
                    SyncLock gTargetLock
                        lTargetTime = IO.File.GetLastWriteTimeUtc(config.target.targetFileName(lFile))
                    End SyncLock
                    If IO.File.GetLastWriteTimeUtc(lFile) <= lTargetTime Then Continue For
                End If
                If processRequest(New BackUpRequest(Now, lFile, "", FileProperties.BackupAction.Update), TaskConfiguration.BackupMode.CopyAll) Then lCount += 1
            Next
            config.registerCopyAll(App.CopyMode.None)
            NotificationManager.NotifyInfo(config.Name, "Copy all is done: " & lCount & " file(s) backed up.", False)
        Catch ex As Exception
            ErrorHandler.GetInstance.WriteToErrorLog(ex.Message, ex, config.Name & ": copy all failed", True)
            NotificationManager.NotifyError(config.Name, "Copy all failed: " & ex.Message, False)
        End Try
        gCopyMode = App.CopyMode.None
        If gRunning Then
            setStatus(If(gBacklogOnly, "Backlog only", "Running"), If(gBacklogOnly, 1, 0))
        Else
            setStatus("Stopped", 2)
        End If
    End Sub

#End Region

#Region "Display and details"

    Private Sub setStatus(ByVal pStatus As String, ByVal pImage As Integer)
        gStatus = pStatus
        gImage = pImage
        refreshDisplay()
    End Sub

    ''' <summary>
    ''' Updates the row. Calls from watcher and worker threads are passed to the list view's own
    ''' thread; a list without a handle yet is updated directly.
    ''' </summary>
    Public Sub refreshDisplay()
        If gTerminating Then Exit Sub
        Dim lList As ListView = visualizer.ListView
        If lList IsNot Nothing AndAlso lList.InvokeRequired Then
            lList.BeginInvoke(New MethodInvoker(AddressOf refreshDisplay))
            Exit Sub
        End If
        Dim lImage As Integer = gImage
        ' An FTP task shows when its connection is open.
        If gImage = 0 AndAlso TypeOf config.target Is FtpResource AndAlso config.target.isConnected Then lImage = 4
        visualizer.Text = config.Name
        visualizer.SubItems(1).Text = config.Name
        visualizer.SubItems(2).Text = gStatus
        visualizer.SubItems(3).Text = getNrOfQueuedFiles.ToString
        visualizer.SubItems(4).Text = getNrOfBackLogFiles(False).ToString
        visualizer.ImageIndex = lImage
    End Sub

    Public Sub deSelect()
        visualizer.Selected = False
    End Sub

    Public Function getName() As String
        Return config.Name
    End Function

    Public Function getSourcePath() As String
        Return config.SourcePath
    End Function

    Public Function getTargetPath() As String
        Return config.TargetPath
    End Function

    Public Function getNrOfQueuedFiles() As Integer
        If gRequests Is Nothing Then Return 0
        Return gRequests.requestsPending + gRequests.validationsPending
    End Function

    ''' <summary>
    ''' The count is kept in config.nrOfBacklogFiles; -1 there, or pRecount, counts the files again.
    ''' </summary>
    Public Function getNrOfBackLogFiles(ByVal pRecount As Boolean) As Integer
        ' A config that did not load may have no name, and so no backlog folder.
        If Not config.loaded Then Return 0
        If pRecount Or config.nrOfBacklogFiles < 0 Then
            Dim lPath As String = App.getBackLogPath(config.Name)
            If IO.Directory.Exists(lPath) Then
                config.nrOfBacklogFiles = IO.Directory.GetFiles(lPath, App.getBackLogFilter).Length
            Else
                config.nrOfBacklogFiles = 0
            End If
            config.hasBacklog = config.nrOfBacklogFiles > 0
        End If
        Return config.nrOfBacklogFiles
    End Function

    ''' <summary>
    ''' The files backed up since the task started, oldest first.
    ''' </summary>
    Public Function getLastFilesCopied() As ArrayList
        SyncLock gHistory
            Return DirectCast(gHistory.Clone, ArrayList)
        End SyncLock
    End Function

    Public Sub ValidateManual()
        config.validateTarget()
        config.target.inValidate()
        If gRunning And gImage = 3 Then setStatus("Running", 0)
    End Sub

#End Region

End Class
