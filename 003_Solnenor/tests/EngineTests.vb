''' <summary>
''' Points the app data folder (XDG_CONFIG_HOME under Mono) at one temp folder for the whole run.
''' The task status Mono keeps in ~/.mono/registry cannot be moved, so each test removes its key.
''' </summary>
Public Class EngineFixture
    Implements IDisposable
    ''' <summary>
    ''' One random folder per test run; the app data folder and each test's own folder lie inside
    ''' it.
    ''' </summary>
    Public ReadOnly root As String = Path.Combine(Path.GetTempPath(), "solnenor-engine-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Field initializers run before the constructor body, so this captures the value from before
    ''' the variable is redirected; Dispose puts it back.
    ''' </summary>
    Private ReadOnly gOldConfigHome As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")

    Public Sub New()
        ' Redirected before App.getConfigPath is used on the next line, so the config folder is
        ' created inside root.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(root, "appdata"))
        Directory.CreateDirectory(App.getConfigPath)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", gOldConfigHome)
        Directory.Delete(root, True)
        ' The child key comes before its parent, so the parent can be empty when it is checked. A
        ' key that still has subkeys or values is kept, and a missing key (OpenSubKey gives
        ' Nothing) is skipped.
        For Each lKey As String In {"Software\Quaritec\Tasks", "Software\Quaritec"}
            Dim lReg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(lKey)
            If lReg IsNot Nothing AndAlso lReg.SubKeyCount = 0 AndAlso lReg.ValueCount = 0 Then Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(lKey, False)
        Next
    End Sub
End Class

Public Class EngineTests
    Implements IClassFixture(Of EngineFixture), IDisposable

    ''' <summary>
    ''' The test class is constructed once per test, so each test gets its own task name, config
    ''' files, registry key and folders.
    ''' </summary>
    Private gName As String = "Engine " & Guid.NewGuid.ToString("N").Substring(0, 8)
    Private gRoot, gSource, gTarget As String
    Private gFcm As FileChangeMonitorV2

    Public Sub New(ByVal aFixture As EngineFixture)
        gRoot = Path.Combine(aFixture.root, gName)
        gSource = Path.Combine(gRoot, "src")
        gTarget = Path.Combine(gRoot, "tgt")
        ' Creating src/sub also creates gRoot and src.
        Directory.CreateDirectory(Path.Combine(gSource, "sub"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The monitor is terminated before its files and folders are removed.
        If gFcm IsNot Nothing Then gFcm.shutdown(TaskConfiguration.ActionModes.Terminate, True)
        IO.File.Delete(App.getConfigFile(gName))
        IO.File.Delete(App.getFilterFile(gName))
        If Directory.Exists(App.getBackLogPath(gName)) Then Directory.Delete(App.getBackLogPath(gName), True)
        ' The False argument means no error is raised when the task never wrote a key.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Quaritec\Tasks\" & gName, False)
        Directory.Delete(gRoot, True)
    End Sub

    ''' <summary>
    ''' Saves the task as the editor does (no delay, no validation, *.tmp excluded) and loads its
    ''' monitor from the file, not yet started.
    ''' </summary>
    Private Function makeTask(Optional ByVal aSetup As Action(Of TaskConfiguration) = Nothing) As FileChangeMonitorV2
        saveTask(aSetup)
        ' Kept in gFcm so Dispose shuts the monitor down even if the test fails.
        gFcm = New FileChangeMonitorV2(App.getConfigName(gName))
        Return gFcm
    End Function

    Private Sub saveTask(ByVal aSetup As Action(Of TaskConfiguration))
        Dim lConfig As New TaskConfiguration(App.getConfigName(gName))
        lConfig.target = New NetResource
        lConfig.Type = "GENERAL"
        lConfig.Name = gName
        lConfig.SourcePath = App.formattedPath(gSource)
        lConfig.TargetPath = App.formattedPath(gTarget)
        lConfig.target.validationId = App.makeRandomString(24)
        lConfig.target.doVersioning = False
        lConfig.MustValidateTarget = False
        lConfig.BackupDelay = 0
        lConfig.BufferSize = 64
        lConfig.eventFilter = TaskConfiguration.defaultEventFilter
        ' The setup runs after the defaults, so it can override any of them before the save.
        If aSetup IsNot Nothing Then aSetup(lConfig)
        lConfig.saveConfig(True)
        ' Written after every save and replacing any earlier filter file, so a test that needs
        ' another filter rewrites the file afterwards.
        IO.File.WriteAllText(App.getFilterFile(gName), "<filter><directory><name></name><include>*.*</include><exclude>*.tmp</exclude></directory></filter>")
    End Sub

    ''' <summary>
    ''' Mono's watcher can miss a change made at once after it starts, so the tests give it a moment.
    ''' </summary>
    Private Function startWatching(ByVal aMode As TaskConfiguration.ActionModes) As Boolean
        ' Assigning to the function name sets the return value; start's result is returned after
        ' the pause.
        startWatching = gFcm.start(aMode)
        Threading.Thread.Sleep(500)
    End Function

    Private Function src(ByVal aRel As String, Optional ByVal aText As String = Nothing) As String
        Dim lPath As String = Path.Combine(gSource, aRel)
        ' Writes only when text is given; without text it just builds the path, for moving,
        ' deleting or checking a file.
        If aText IsNot Nothing Then IO.File.WriteAllText(lPath, aText)
        Return lPath
    End Function

    ''' <summary>
    ''' Where a source file lands with the structure kept: the source path without its root.
    ''' </summary>
    Private Function kept(ByVal aRel As String) As String
        ' TrimStart drops the leading slash, because Path.Combine would discard gTarget if the
        ' second part were rooted. For example, a source of /tmp/x/src and "a.txt" give
        ' gTarget/tmp/x/src/a.txt.
        Return Path.Combine(gTarget, gSource.TrimStart("/"c), aRel)
    End Function

    ''' <summary>
    ''' Nothing while the file is missing or still being written by the engine.
    ''' </summary>
    Private Shared Function readOrNothing(ByVal aPath As String) As String
        ' Missing files and folders raise FileNotFoundException or DirectoryNotFoundException,
        ' both IOExceptions, so they give Nothing just as a file in use does.
        Try
            Return IO.File.ReadAllText(aPath)
        Catch ex As IOException
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Pumps messages meanwhile, so rows of a shown task list get their updates.
    ''' </summary>
    Private Shared Sub waitFor(ByVal aCondition As Func(Of Boolean), ByVal aWhat As String)
        ' TestHost.waitFor reports False on timeout; the message then names what never happened.
        Assert.True(TestHost.waitFor(aCondition), "Timed out waiting for " & aWhat)
    End Sub

    <Fact>
    Public Sub ContinuousBackupKeepsStructureAfterDelayAndFilter()
        makeTask(Sub(c) c.BackupDelay = 2)
        startWatching(TaskConfiguration.ActionModes.Automatic)
        Assert.True(gFcm.running)
        src("a.txt", "one")
        src("b.tmp", "skip")
        src("gone.txt", "stays")
        ' Once the change is queued, 800 ms is still inside the backup delay of 2, so a.txt must
        ' not be in the target yet.
        waitFor(Function() gFcm.getNrOfQueuedFiles > 0, "the change to be queued")
        Threading.Thread.Sleep(800)
        Assert.False(IO.File.Exists(kept("a.txt")), "copied before the delay was over")
        ' gone.txt must have a copy before its source is deleted, or its survival in the target
        ' would prove nothing.
        waitFor(Function() readOrNothing(kept("gone.txt")) = "stays", "gone.txt")
        src("sub/c.txt", "c")
        src("a.txt", "changed")
        IO.File.Delete(src("gone.txt"))
        src("last.txt", "last")
        ' Requests are handled in order, so once last.txt is there the others were handled too.
        waitFor(Function() IO.File.Exists(kept("last.txt")), "last.txt")
        Assert.Equal("changed", readOrNothing(kept("a.txt")))
        Assert.Equal("c", readOrNothing(kept("sub/c.txt")))
        ' b.tmp is kept out by the "*.tmp" exclude in the filter file saveTask writes.
        Assert.False(IO.File.Exists(kept("b.tmp")))
        Assert.True(IO.File.Exists(kept("gone.txt")), "deleted though delete events are off")
        Assert.True(gFcm.getLastFilesCopied.Contains(src("a.txt")))
    End Sub

    <Fact>
    Public Sub VersioningKeepsTheSetNumberOfOlderCopies()
        makeTask(Sub(c)
                     c.BackupDelay = 1
                     c.target.doVersioning = True
                     ' Two older copies are kept beside the current file.
                     c.target.nrOfVersions = 2
                 End Sub)
        startWatching(TaskConfiguration.ActionModes.Manual)
        For lRun As Integer = 1 To 4
            src("v.txt", "run" & lRun)
            ' The write times of the four runs fall on minutes 1 to 4 of the same hour; the
            ' expected version names carry these times in yyyyMMddHHmmss form.
            IO.File.SetLastWriteTime(src("v.txt"), New Date(2020, 1, 1, 10, lRun, 0))
            Dim lRunText As String = "run" & lRun
            ' lRunText is a fresh local in each pass, so each wait compares against its own run.
            ' Waiting before the next write keeps the four copies in sequence.
            waitFor(Function() readOrNothing(kept("v.txt")) = lRunText, lRunText)
        Next
        Dim lVersions() As String = Directory.GetFiles(Path.GetDirectoryName(kept("v.txt")), "v_*.txt")
        ' The timestamps have fixed width, so a plain string sort is chronological.
        Array.Sort(lVersions)
        ' Run 2 pushed the run 1 copy (minute 1) into a version, run 3 did the same for run 2
        ' (minute 2), and run 4 for run 3 (minute 3). With two versions kept, the minute 1 copy is
        ' dropped, leaving minutes 2 and 3, and the later one holds "run3".
        Assert.Equal({"v_20200101100200.txt", "v_20200101100300.txt"}, Array.ConvertAll(lVersions, Function(f) Path.GetFileName(f)))
        Assert.Equal("run3", IO.File.ReadAllText(lVersions(1)))
    End Sub

    <Fact>
    Public Sub RenamesAndDeletesAreMirroredWhenEnabled()
        ' These files exist before the task does, so only the full copy registered below brings
        ' them to the target.
        src("a.txt", "a")
        src("d.txt", "d")
        src("sub/c.txt", "c")
        ' With versioning a delete must remove the file as well as its older copies.
        makeTask(Sub(c)
                     c.processDeleteEvents = True
                     c.target.doVersioning = True
                 End Sub)
        ' Registered before start, so the full copy runs when the task starts.
        gFcm.config.registerCopyAll(App.CopyMode.Full)
        startWatching(TaskConfiguration.ActionModes.Manual)
        waitFor(Function() IO.File.Exists(kept("sub/c.txt")) And IO.File.Exists(kept("a.txt")) And IO.File.Exists(kept("d.txt")), "the first copy")
        IO.File.Move(src("a.txt"), src("b.txt"))
        Directory.Move(src("sub"), src("sub2"))
        IO.File.Delete(src("d.txt"))
        waitFor(Function() IO.File.Exists(kept("b.txt")) And IO.File.Exists(kept("sub2/c.txt")) And Not IO.File.Exists(kept("d.txt")), "rename and delete")
        ' The old name is awaited on its own after the new names appear.
        waitFor(Function() Not IO.File.Exists(kept("a.txt")), "the old name to go")
    End Sub

    <Fact>
    Public Sub UnvalidatedTargetGoesToBacklogAndReplaysByItselfOnceValidated()
        makeTask(Sub(c)
                     ' The target has no validation file yet, so every change goes to the backlog
                     ' instead.
                     c.MustValidateTarget = True
                     c.BufferingDelay = 1
                 End Sub)
        startWatching(TaskConfiguration.ActionModes.Automatic)
        src("a.txt", "a")
        waitFor(Function() gFcm.getNrOfBackLogFiles(True) = 1, "the backlog entry")
        Dim lEntry As New BackLogFile
        ' The backlog folder holds exactly one entry file, and it is loaded here.
        Assert.True(lEntry.loadBackLogByHash(gName, Directory.GetFiles(App.getBackLogPath(gName))(0)))
        Assert.Equal(src("a.txt"), lEntry.backloggedFile)
        Assert.Contains("not validated", lEntry.reasons)
        Assert.False(IO.File.Exists(kept("a.txt")))
        ' The manual validation writes the marker; the replay then follows without any further
        ' call.
        gFcm.ValidateManual()
        Assert.True(IO.File.Exists(App.formattedPath(gTarget) & App.getValidationName(gName)))
        waitFor(Function() readOrNothing(kept("a.txt")) = "a", "the replay")
        Assert.Equal(0, gFcm.getNrOfBackLogFiles(True))
    End Sub

    <Fact>
    Public Sub BacklogOnlyTaskGathersFilesUntilCleanup()
        makeTask(Sub(c) c.StartMode = TaskConfiguration.StartModes.Backlog_Only)
        startWatching(TaskConfiguration.ActionModes.Automatic)
        src("a.txt", "a")
        src("b.txt", "b")
        waitFor(Function() gFcm.getNrOfBackLogFiles(True) = 2, "two backlog entries")
        gFcm.CleanupBacklog()
        Assert.Equal(0, gFcm.getNrOfBackLogFiles(False))
        ' The target may be missing, or present but empty; either way no file reached it.
        Assert.False(Directory.Exists(gTarget) AndAlso Directory.GetFiles(gTarget, "*", SearchOption.AllDirectories).Length > 0)
    End Sub

    <Fact>
    Public Sub CopyAllFullThenDiffWithFlattenedStructure()
        src("a.txt", "a")
        ' x.tmp is kept out by the "*.tmp" exclude.
        src("x.tmp", "x")
        src("sub/c.txt", "c")
        makeTask(Sub(c) c.PreserveDirStruct = False)
        ' A copy the editor asked for is registered and runs when the task starts.
        gFcm.config.registerCopyAll(App.CopyMode.Full)
        gFcm.start(TaskConfiguration.ActionModes.Manual)
        Dim lA As String = Path.Combine(gTarget, "a.txt")
        ' Without the kept structure, the path is built relative to the source: sub/c.txt lands at
        ' gTarget/sub/c.txt, not under the full source path as with kept.
        Dim lC As String = Path.Combine(gTarget, "sub", "c.txt")
        ' A status of "None" together with a "Running" row means the copy-all has ended while the
        ' task still watches.
        waitFor(Function() App.getTaskStatus(gName, "") = "None" And gFcm.visualizer.SubItems(2).Text = "Running", "the full copy to end")
        Assert.True(IO.File.Exists(lA) And IO.File.Exists(lC))
        Assert.False(IO.File.Exists(Path.Combine(gTarget, "x.tmp")))
        ' The target a.txt is made older than the source, so the diff copy must replace it.
        IO.File.WriteAllText(lA, "stale")
        IO.File.SetLastWriteTime(lA, Now.AddHours(-1))
        ' The target c.txt is made newer than the source, so the diff copy must leave it alone.
        IO.File.WriteAllText(lC, "newer backup")
        IO.File.SetLastWriteTime(lC, Now.AddHours(1))
        gFcm.startCopyAllThread(App.CopyMode.Diff)
        waitFor(Function() readOrNothing(lA) = "a", "the diff copy")
        ' A file that must stay unchanged cannot be waited for, so a short pause gives the diff
        ' time to pass c.txt first.
        Threading.Thread.Sleep(300)
        Assert.Equal("newer backup", IO.File.ReadAllText(lC))
    End Sub

    <Fact>
    Public Sub StartAndStopFollowStartModeAndKeepQueuedFiles()
        Assert.False(makeTask(Sub(c)
                                  c.StartMode = TaskConfiguration.StartModes.Manual
                                  ' A backup delay of 60 keeps a.txt in the queue through all the
                                  ' checks that follow.
                                  c.BackupDelay = 60
                              End Sub).start(TaskConfiguration.ActionModes.Automatic))
        Assert.False(gFcm.running)
        Assert.True(startWatching(TaskConfiguration.ActionModes.Manual))
        src("a.txt", "a")
        ' Mono may report Changed before Created, which queues the file twice.
        waitFor(Function() gFcm.getNrOfQueuedFiles > 0, "the queued file")
        ' The row's columns are name, status, queued count and backlog count. The queued count is
        ' compared with the monitor's own count, since it may be 2.
        Assert.Equal({gName, "Running", CStr(gFcm.getNrOfQueuedFiles), "0"}, {gFcm.visualizer.SubItems(1).Text, gFcm.visualizer.SubItems(2).Text, gFcm.visualizer.SubItems(3).Text, gFcm.visualizer.SubItems(4).Text})
        ' A manual stop moves the queued file to the backlog as a single entry, even if it was
        ' queued twice.
        Assert.True(gFcm.shutdown(TaskConfiguration.ActionModes.Manual, False))
        Assert.False(gFcm.running)
        Assert.Equal(1, gFcm.getNrOfBackLogFiles(True))
        Assert.Equal({"Stopped", "0", "1"}, {gFcm.visualizer.SubItems(2).Text, gFcm.visualizer.SubItems(3).Text, gFcm.visualizer.SubItems(4).Text})
        Assert.Equal(2, gFcm.visualizer.ImageIndex)
        ' A restart of the watcher thread must not undo a manual stop.
        gFcm.restartFsmThread()
        Assert.False(gFcm.running, "a manual stop was undone")
        Directory.Delete(gSource, True)
        ' Without its source folder, the task cannot start.
        Assert.False(gFcm.start(TaskConfiguration.ActionModes.Manual))
        ' A config file that cannot be read leaves its task stopped without failing the list.
        IO.File.WriteAllText(App.getConfigFile(gName & "x"), "not xml")
        Assert.False(New FileChangeMonitorV2(App.getConfigName(gName & "x")).start(TaskConfiguration.ActionModes.Automatic))
        IO.File.Delete(App.getConfigFile(gName & "x"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesConfigFilterAndBacklogButKeepsTargetData()
        makeTask()
        startWatching(TaskConfiguration.ActionModes.Manual)
        src("a.txt", "a")
        waitFor(Function() IO.File.Exists(kept("a.txt")), "the backup")
        ' The config and filter files are named "Task <name>" with .xml and .flx extensions in the
        ' config folder.
        Assert.True(IO.File.Exists(Path.Combine(App.getConfigPath, "Task " & gName & ".xml")))
        Assert.True(IO.File.Exists(Path.Combine(App.getConfigPath, "Task " & gName & ".flx")))
        ' An empty backlog folder is created so the delete has one to remove.
        Directory.CreateDirectory(App.getBackLogPath(gName))
        Assert.True(gFcm.delete(True))
        Assert.False(gFcm.running)
        Assert.False(IO.File.Exists(App.getConfigFile(gName)))
        Assert.False(IO.File.Exists(App.getFilterFile(gName)))
        Assert.False(Directory.Exists(App.getBackLogPath(gName)))
        ' Deleting the task removes only its own files; the backed up data stays.
        Assert.True(IO.File.Exists(kept("a.txt")))
    End Sub

    <Fact>
    Public Sub BacklogEntriesSaveLoadAndReplayOnRequest()
        makeTask(Sub(c) c.target.doVersioning = True)
        src("old.txt", "r")
        ' A first copy of old.txt is put in the target so that the replayed rename has a file to
        ' move.
        gFcm.config.target.doUpload(src("old.txt"))
        IO.File.Move(src("old.txt"), src("new.txt"))
        src("u.txt", "u")
        For Each lEntry As BackLogFile In {New BackLogFile With {.backloggedFile = src("new.txt"), .oldFile = src("old.txt"), .action = FileProperties.BackupAction.Rename},
                                           New BackLogFile With {.backloggedFile = src("u.txt"), .action = FileProperties.BackupAction.Update}}
            lEntry.save(gName, "first")
            ' Saving the same entry twice adds a second reason to it instead of making a second
            ' entry.
            lEntry.save(gName, "second")
        Next
        Dim lLoaded As New BackLogFile
        Assert.True(lLoaded.loadBackLogByHash(gName, BackLogFile.getHash(src("new.txt"))))
        Assert.Equal({src("new.txt"), src("old.txt"), "Rename"}, {lLoaded.backloggedFile, lLoaded.oldFile, lLoaded.action.ToString})
        ' Two CR-terminated lines of three tokens each, with the reason last and the newer reason
        ' "second" first.
        Assert.Matches("^\S+ \S+ second\r\S+ \S+ first\r$", lLoaded.reasons)
        gFcm.ProcessBacklogManual()
        waitFor(Function() gFcm.getNrOfBackLogFiles(True) = 0, "the replay")
        Assert.Equal("r", readOrNothing(kept("new.txt")))
        Assert.Equal("u", readOrNothing(kept("u.txt")))
        ' The replayed rename moved the target copy, so no old.txt is left behind.
        Assert.False(IO.File.Exists(kept("old.txt")))
        ' a file renamed before any copy of it was made is copied in
        Assert.Equal(Enums.BackupResult.processed, gFcm.config.target.doRename(src("never.txt"), src("u.txt")))
    End Sub

    <Fact>
    Public Sub TaskListShowsStopsStartsAndDeletesTheTask()
        ' No group of this name exists, so the row is expected in the default group.
        saveTask(Sub(c) c.groupName = "My Tasks")
        ' A tray icon is set so the tooltip can be checked; it is disposed and cleared at the end.
        App.appIcon = New NotifyIcon
        Using lForm As New Form, lSpaces As New WorkSpaceManager
            Dim lManager As TaskManager = lSpaces.gTaskManager
            lForm.Controls.Add(lSpaces)
            lForm.Show()
            ' As the editor does after Save.
            gFcm = lManager.loadTask(App.getConfigFile(gName), False)
            Dim lList As ListView = CType(lManager.Controls.Find("lvTasks", True)(0), ListView)
            Dim lRow As ListViewItem = lList.Items(0)
            Assert.Same(gFcm, lRow.Tag)
            Assert.Equal(TaskGroupManager.DefaultGroup.label, lRow.Group.Header)
            lRow.Selected = True
            src("a.txt", "a")
            waitFor(Function() IO.File.Exists(kept("a.txt")) And lRow.SubItems(2).Text = "Running", "the backup")
            ' The tray tooltip follows the selected task.
            waitFor(Function() App.appIcon.Text = gName & "  Queued:  0  Backlog: 0", "the tooltip")
            ' "invert" toggles the selected task: running becomes stopped with image 2, and the
            ' second call starts it again.
            lManager.stopStartSelectedTask("invert")
            Assert.Equal({"False", "Stopped", "2"}, {CStr(gFcm.running), lRow.SubItems(2).Text, CStr(lRow.ImageIndex)})
            lManager.stopStartSelectedTask("invert")
            Assert.True(gFcm.running)
            ' The delete tab deletes the task it was opened for, whatever the list selects by then.
            saveTask(Sub(c) c.Name = gName & "x")
            Dim lOther As FileChangeMonitorV2 = lManager.loadTask(App.getConfigFile(gName & "x"), False)
            ' Opens the delete tab for this task's config before another row is selected.
            lSpaces.DeleteTask(gFcm.config)
            lOther.visualizer.Selected = True
            DirectCast(lSpaces.Controls.Find("btDelete", True)(0), Button).PerformClick()
            Assert.Same(lOther, lList.Items(0).Tag)
            Assert.False(gFcm.running)
            Assert.False(IO.File.Exists(App.getConfigFile(gName)))
            Assert.True(IO.File.Exists(App.getConfigFile(gName & "x")))
            ' Deletes the remaining, selected task, after which the list is empty.
            lManager.DeleteTask(False)
            Assert.Equal(0, lList.Items.Count)
            Assert.False(IO.File.Exists(App.getConfigFile(gName & "x")))
        End Using
        App.appIcon.Dispose()
        App.appIcon = Nothing
    End Sub

    <Fact>
    Public Sub EditedTaskRestartsWithItsNewSettings()
        saveTask(Nothing)
        Using lManager As New TaskManager
            Dim lOld As FileChangeMonitorV2 = lManager.loadTask(App.getConfigFile(gName), False)
            ' The editor changes the config of the selected task, saves it and reloads the task.
            lOld.config.PreserveDirStruct = False
            lOld.config.saveConfig(True)
            lManager.reloadTask(lOld.config)
            Dim lList As ListView = CType(lManager.Controls.Find("lvTasks", True)(0), ListView)
            ' The reload puts a new monitor in the row, and it is stored in gFcm so Dispose stops
            ' it.
            gFcm = CType(lList.Items(0).Tag, FileChangeMonitorV2)
            Assert.Equal(1, lList.Items.Count)
            Assert.NotSame(lOld, gFcm)
            Assert.False(lOld.running)
            ' The same pause startWatching gives a newly started watcher.
            Threading.Thread.Sleep(500)
            src("a.txt", "a")
            ' With the structure no longer kept, a.txt lands directly in the target folder.
            waitFor(Function() IO.File.Exists(Path.Combine(gTarget, "a.txt")), "the flat backup")
            ' a later reload of the list keeps the new monitor, not the one it replaced
            lManager.loadTasks()
            Assert.Same(gFcm, lList.Items(0).Tag)
            Assert.True(gFcm.running)
        End Using
    End Sub

    ''' <summary>
    ''' Against the FTP server .ci/test starts (127.0.0.1:2121, user U, password P, root FTP_ROOT).
    ''' </summary>
    <Fact>
    Public Sub FtpTaskConnectsWhenNeededAndDisconnectsOnStop()
        ' A random folder on the FTP server, so runs do not see each other's files.
        Dim lFolder As String = "engine-" & Guid.NewGuid.ToString("N")
        saveTask(Sub(c)
                     c.Type = "FTP"
                     c.TargetPath = "/" & lFolder & "/"
                     c.PreserveDirStruct = False
                     c.target.remoteAddress = "127.0.0.1"
                     c.target.port = 2121
                     c.target.crypdUser = Encryption.Encrypt("U", App.ekey1)
                     c.target.crypdPassWord = Encryption.Encrypt("P", App.ekey1)
                 End Sub)
        gFcm = New FileChangeMonitorV2(App.getConfigName(gName))
        ' The same folder as seen on the local disk under the server's root, used to read the
        ' uploaded file and to clean up.
        Dim lStored As String = Path.Combine(Environment.GetEnvironmentVariable("FTP_ROOT"), lFolder)
        Try
            startWatching(TaskConfiguration.ActionModes.Manual)
            ' No connection is made before the first upload is needed.
            Assert.False(gFcm.config.target.isConnected)
            src("a.txt", "by ftp")
            waitFor(Function() readOrNothing(Path.Combine(lStored, "a.txt")) = "by ftp", "the upload")
            Assert.True(gFcm.config.target.isConnected)
            gFcm.shutdown(TaskConfiguration.ActionModes.Manual, False)
            ' A manual stop closes the connection.
            Assert.False(gFcm.config.target.isConnected)
        Finally
            If Directory.Exists(lStored) Then Directory.Delete(lStored, True)
        End Try
    End Sub

    <Fact>
    Public Sub RequestManagerMergesRepeatsAndCreateThenUpdateOnly()
        Dim lManager As New RequestManager
        lManager.addRequest("/a", "", FileProperties.BackupAction.Create)
        lManager.addRequest("/a", "", FileProperties.BackupAction.Update)
        lManager.addRequest("/a", "", FileProperties.BackupAction.Update)
        ' A Create followed by repeated Updates of the same file collapses into a single pending
        ' request.
        Assert.Equal(1, lManager.validationsPending)
        lManager.addRequest("/a", "", FileProperties.BackupAction.Delete)
        lManager.addRequest("/a", "", FileProperties.BackupAction.Update)
        ' After the Delete, neither the Delete nor the following Update merges with the earlier
        ' request, so the count goes from 1 to 3.
        Assert.Equal(3, lManager.validationsPending)
        ' once the loop has moved it on and the queue was cleared, a repeat is a request of its own
        lManager.getQueueList.AddRange(lManager.getEvalList)
        lManager.getEvalList.Clear()
        lManager.clearAll(True)
        lManager.addRequest("/a", "", FileProperties.BackupAction.Update)
        Assert.Equal(1, lManager.validationsPending)
    End Sub

    <Fact>
    Public Sub FilterMatchesPerFolderWithExcludesFirst()
        makeTask()
        IO.File.WriteAllText(App.getFilterFile(gName), "<filter><directory><name></name><include>*.*</include><exclude>*.tmp</exclude></directory>" &
                             "<directory><name>sub</name><include>*.doc</include><exclude>*.*</exclude></directory></filter>")
        Assert.True(gFcm.config.loadFilters())
        ' The root folder takes "*.*" but not "*.tmp": a.txt is in, a.tmp is out.
        Assert.True(gFcm.config.Filter.match(src("a.txt")))
        Assert.False(gFcm.config.Filter.match(src("a.tmp")))
        ' In sub, the folder's own rules decide: b.doc is in, b.txt is out.
        Assert.True(gFcm.config.Filter.match(src("sub/b.doc")))
        Assert.False(gFcm.config.Filter.match(src("sub/b.txt")))
        ' include only: a file that no mask takes in stays out
        IO.File.WriteAllText(App.getFilterFile(gName), "<filter><directory><name></name><include>*.txt</include></directory></filter>")
        Assert.True(gFcm.config.loadFilters())
        Assert.True(gFcm.config.Filter.match(src("a.txt")))
        ' b.png matches no include mask, so it stays out.
        Assert.False(gFcm.config.Filter.match(src("b.png")))
        ' brackets and plus signs in folder and mask names stand for themselves
        IO.File.WriteAllText(App.getFilterFile(gName), "<filter><directory><name></name><include>*.*</include><exclude>c+(1).txt</exclude></directory>" &
                             "<directory><name>p (x86)+[1]</name><include>*.doc</include><exclude>*.*</exclude></directory></filter>")
        Assert.True(gFcm.config.loadFilters())
        Dim lFilter As TaskFilter = gFcm.config.Filter
        ' The plus sign, parentheses and brackets are matched literally, in both the mask and the
        ' folder name.
        Assert.False(lFilter.match(src("c+(1).txt")))
        Assert.False(lFilter.match(src("p (x86)+[1]/b.txt")))
        Assert.True(lFilter.match(src("p (x86)+[1]/b.doc")))
        ' saved, it loads again as it was
        IO.File.Delete(App.getFilterFile(gName))
        ' The file was deleted first, so the load below reads only what save wrote.
        lFilter.save()
        Assert.True(lFilter.load() And lFilter.prepare())
        Assert.Equal(2, lFilter.getDirList.Count)
        Assert.False(lFilter.match(src("p (x86)+[1]/b.txt")))
        ' prepared after a reload, it keeps no folder of the earlier load
        IO.File.WriteAllText(App.getFilterFile(gName), "<filter><directory><name></name><include>*.*</include></directory></filter>")
        ' After the reload only the root rule exists, so b.txt in the odd-named folder now falls
        ' under "*.*".
        Assert.True(lFilter.load() And lFilter.prepare())
        Assert.True(lFilter.match(src("p (x86)+[1]/b.txt")))
        ' a mask turned to excluding leaves its files out
        Dim lMask As New TaskFilter_file("*.txt") With {.pathSeperator = Path.DirectorySeparatorChar, .include = False}
        lMask.prepare(gSource)
        ' An excluding mask that matches reports -1.
        Assert.Equal(-1, lMask.match(src("a.txt")))
    End Sub

    <Fact>
    Public Sub SavedTaskExpandsItsTargetPlaceholdersAndKeepsOneFileThroughRenames()
        saveTask(Sub(c) c.TargetPath = App.formattedPath(gTarget) & "%Year-%mm-%MM-%dd-%DDD-%ddd-%Week")
        Dim lConfig As New TaskConfiguration(App.getConfigName(gName))
        Assert.True(lConfig.loadConfig())
        ' The expected path uses .NET formats: %Year gives yyyy, %mm and %MM both give MM, %dd
        ' gives dd, %DDD and %ddd both give ddd, and %Week gives the DatePart week of year.
        Dim lExpanded As String = App.formattedPath(gTarget) & Now.ToString("yyyy-MM-MM-dd-ddd-ddd-") & DatePart(DateInterval.WeekOfYear, Now)
        Assert.Equal(lExpanded, lConfig.TargetPath)
        ' Loading expands the placeholders in both the task's target path and the target's base
        ' path.
        Assert.Equal(lExpanded, lConfig.target.basePath)
        ' renamed and named back, the task stands under its own name only
        Try
            lConfig.Name = gName & "b"
            lConfig.saveConfig(True)
            lConfig.Name = gName
            lConfig.saveConfig(True)
            ' Saving under the old name again must remove the config file written under the
            ' temporary name.
            Assert.False(IO.File.Exists(App.getConfigFile(gName & "b")))
        Finally
            ' The registry key left by the temporary name is removed even if the assertion fails.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Quaritec\Tasks\" & gName & "b", False)
        End Try
    End Sub

    <Fact>
    Public Sub EncryptBadGivesBackShortAndLongTexts()
        Dim lEncryption As New Encryption
        ' OK answers any box the routines show.
        Using New DialogAnswerer(DialogResult.OK)
            ' A short text and a text longer than one block must both come back unchanged.
            For Each lText As String In {"abc", "a text of more than one block, forty-four."}
                Assert.Equal(lText, lEncryption.DecryptBas(lEncryption.EncryptBad(lText)))
            Next
        End Using
    End Sub
End Class
