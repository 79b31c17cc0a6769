' Tests the program's startup through its main window, its tray icon and NotificationManager's
' worker thread, under xUnit, which builds a new instance of the class for each test. The
' constructor points XDG_CONFIG_HOME at an empty temporary folder and uses reflection to reset
' NotificationManager's static state. Dispose closes the window, puts the saved status value and
' the variable back, and deletes the folder. Tests call start() to show the window and then find
' forms and tabs through shownForm and page. Private members are reached through reflection so
' that clicks can be simulated and hidden state can be checked.
Imports System.Reflection

''' <summary>
''' The main window as the program starts it, each test on a profile of its own (XDG_CONFIG_HOME);
''' the status value Mono keeps in the real registry is put back afterwards.
''' </summary>
Public Class StartupTests
    Implements IDisposable

    ''' <summary>
    ''' LocalMachine key that only the first-start test writes a Manager value under; that test's
    ''' Finally removes the value again.
    ''' </summary>
    Private Const ManagerKey As String = "SOFTWARE\Quaritec\Solnenor\StartupManager"
    ''' <summary>
    ''' The "N" format gives 32 hex digits with no hyphens, so each instance gets its own folder,
    ''' and Dispose deletes it.
    ''' </summary>
    Private ReadOnly gRoot As String = Path.Combine(Path.GetTempPath(), "startuptests-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Captured before the constructor changes the variable; if it was unset this is Nothing, and
    ''' Dispose then removes the variable again.
    ''' </summary>
    Private ReadOnly gOldConfigHome As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
    ''' <summary>
    ''' Read after XDG_CONFIG_HOME is redirected; Dispose treats Nothing as "no value existed" and
    ''' deletes the value instead of writing it.
    ''' </summary>
    Private ReadOnly gOldStatus As String
    Private gMain As frmFSW

    Public Sub New()
        TestHost.setUp()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", gRoot)
        gOldStatus = App.getAppStatus(Nothing)
        ' One start per process in real use; each test is a new start. A closed window aborts
        ' NotificationManager's worker, which leaves it marked running with its request queued.
        NotificationManager.shuttingDown = False
        ' Private statics are reset by name; if a field were renamed, GetField would return
        ' Nothing and the constructor would throw a NullReferenceException.
        GetType(NotificationManager).GetField("gRunning", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, False)
        DirectCast(GetType(NotificationManager).GetField("gRequestList", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), ArrayList).Clear()
        ' Cleared so that the first-start test's check that the icon exists and is visible proves
        ' this start created it.
        App.appIcon = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If gMain IsNot Nothing AndAlso Not gMain.IsDisposed Then gMain.Close()
        ' Closing the window can run the program's shutdown path, so the flag is reset after the
        ' Close and not before it.
        NotificationManager.shuttingDown = False
        ' CreateSubKey opens the key or creates it, and DeleteValue with False does not throw when
        ' the value is missing.
        Using lKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Quaritec\Solnenor")
            If gOldStatus Is Nothing Then lKey.DeleteValue("status", False) Else lKey.SetValue("status", gOldStatus)
        End Using
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", gOldConfigHome)
        Try
            ' An IOException, such as a file still held open, is ignored, and the folder is then
            ' left in the temp path.
            Directory.Delete(gRoot, True)
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>A profile that has been started before, without the update check.</summary>
    Private Shared Sub writeConfig(ByVal aXml As String)
        Directory.CreateDirectory(App.getAppDataPath)
        ' UpdateOnStartup N keeps start() from running the update check; aXml goes inside the
        ' root, so writeConfig("") writes only that flag.
        IO.File.WriteAllText(App.getAppPropertyFile, "<Config><UpdateOnStartup>N</UpdateOnStartup>" & aXml & "</Config>")
    End Sub

    Private Sub start()
        gMain = New frmFSW
        gMain.Show()
        ' One pass of the message loop lets the window's pending load and show events run before
        ' the test goes on.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Matches the runtime type name without its namespace, and the caption only when aText is
    ''' given; the first visible match wins, otherwise Nothing.
    ''' </summary>
    Private Shared Function shownForm(ByVal aTypeName As String, Optional ByVal aText As String = Nothing) As Form
        For Each lForm As Form In Application.OpenForms
            If lForm.GetType.Name = aTypeName AndAlso lForm.Visible AndAlso (aText Is Nothing OrElse lForm.Text = aText) Then Return lForm
        Next
        Return Nothing
    End Function

    Private Shared Function page(ByVal aName As String) As TabPage
        ' The messages test depends on this returning Nothing once the tab has been closed.
        Return WorkSpaceManager.getInstance.getOpenPages(aName)
    End Function

    <Fact>
    Public Sub FirstStartShowsTheWizardWhoseUpdateAnswerIsStoredAndCheckedOnce()
        UpdateTests.holdVersion("99.1")
        Dim lWizard As Form = Nothing
        ' Another user manages the startup entry, so the wizard does not run RunAtStartup.exe, which
        ' App.runAtStartup looks for beside the test host.
        Using lManager As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(ManagerKey)
            lManager.SetValue("Manager", "another user")
        End Using
        ' Called after the Manager value is written so that init sees it.
        StartupManag.init()
        Try
            ' Every message box gets No, which declines the offered update; the box texts are
            ' collected for WaitFor below.
            Using lBoxes As New DialogAnswerer(DialogResult.No)
                ' The timer ticks on the UI thread every 50 ms while the wizard is up; the first
                ' tick that finds the wizard invokes its private Done handler.
                Using lTimer As New Timer With {.Interval = 50}
                    AddHandler lTimer.Tick, Sub()
                                                If lWizard Is Nothing Then
                                                    lWizard = shownForm("Wizard_FirstTime")
                                                    If lWizard IsNot Nothing Then GetType(Wizard_FirstTime).GetMethod("btDone_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lWizard, {Nothing, EventArgs.Empty})
                                                ElseIf lWizard.Visible Then
                                                    ' Mono drops the wizard's own Close while the check's box, shown on
                                                    ' another thread, has disabled it; the user closes it once more.
                                                    lWizard.Close()
                                                End If
                                            End Sub
                    ' Started before start() so that its ticks run inside the message loop that
                    ' showing the window enters.
                    lTimer.Start()
                    start()
                End Using
                ' the wizard's check offers the version once (declined) and then says up to date
                Dim lTexts As String = lBoxes.WaitFor(3, 5)
                ' Counts occurrences by splitting: "x (99.1) is available y" gives two pieces, so
                ' a count of 1, and a repeated offer would give 2.
                Assert.Equal(1, lTexts.Split({"(99.1) is available"}, StringSplitOptions.None).Length - 1)
                Assert.Contains("is up to date", lTexts)
            End Using
        Finally
            ' In Finally, so the machine-wide value is removed even when an assertion above fails.
            Using lManager As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ManagerKey, True)
                lManager.DeleteValue("Manager")
            End Using
        End Try
        Assert.Equal("Y", App.getProperty("UpdateOnStartup", ""))

        ' And evaluates all three operands; the test needs every one of them true.
        Assert.True(lWizard IsNot Nothing And App.isFirstTime And App.hasConfigFile)
        Assert.Equal(App.getAppVersion, App.getProperty("version", ""))
        Assert.True(Info.showAbnormalTermination)
        Assert.True(App.appIcon IsNot Nothing AndAlso App.appIcon.Visible)
        Assert.Equal("running", App.getAppStatus(""))
        gMain.Close()
        ' Closing the window replaces "running" with the stored value below; Dispose later
        ' restores the value saved by the constructor.
        Assert.Equal("gracefull", App.getAppStatus(""))
    End Sub

    <Fact>
    Public Sub LaterStartUpgradesTasksOfAnOlderVersionAndWarnsAfterAnUncleanEnd()
        ' An older stored version makes start() upgrade the task files; the upgrade clears SUsr,
        ' which the SourceUser assertion checks.
        writeConfig("<version>1.6.7</version>")
        Directory.CreateDirectory(App.getConfigPath)
        IO.File.WriteAllText(App.getConfigFile("UpgradeProbe"), "<Config><Name>UpgradeProbe</Name><Description/><ValidationId/>" &
            "<Source>" & gRoot & "</Source><SUsr>user</SUsr><IncludeSubDirs>N</IncludeSubDirs><Target>" & gRoot & "</Target>" &
            "<Filter/><StartMode>Manual</StartMode></Config>")
        ' one that cannot be loaded is not saved over
        Const Broken As String = "<Config><Type>GENERAL</Type></Config>"
        IO.File.WriteAllText(App.getConfigFile("Broken"), Broken)
        ' A "running" status left over before start() looks like a run that did not end, which
        ' triggers the warning checked below.
        App.setAppStatus("running")
        ' Cleared so that the Contains assertion only sees messages from this start.
        NotificationManager.getLastMessages().Clear()
        Try
            start()
            Dim lTask As New TaskConfiguration(App.getConfigName("UpgradeProbe"))
            Assert.True(lTask.loadConfig())
            Assert.Equal("", lTask.SourceUser)
            Assert.Equal(App.getAppVersion, App.getProperty("version", ""))
            Assert.False(App.isFirstTime)
            Assert.Contains(NotificationManager.getLastMessages().ToArray(), Function(m) CStr(m).Contains("was not ended properly"))
            Assert.Equal(Broken, IO.File.ReadAllText(App.getConfigFile("Broken")))
        Finally
            ' DeleteSubKeyTree with False ignores a missing key, so this cleanup also runs after a
            ' failed start.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Quaritec\Tasks\UpgradeProbe", False)
        End Try
    End Sub

    <Fact>
    Public Sub NotificationShowsAsTrayBalloonAndItsClickOpensTheRequestForm()
        writeConfig("")
        start()
        Dim lForm As New RequestForm
        NotificationManager.NotifyRequest("Probe", "Click to open", New NotificationRequest(NotificationRequest.NotifyType.Request, lForm, Nothing))
        Assert.True(TestHost.waitFor(Function() shownForm("BalloonWindow", "Click to open") IsNot Nothing, 30))
        ' The protected OnMouseDown is invoked through reflection, which stands in for a
        ' left-button press at (5,5) on the balloon.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
            shownForm("BalloonWindow", "Click to open"), New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Assert.True(TestHost.waitFor(Function() lForm.Visible))
        lForm.Close()
    End Sub

    <Fact>
    Public Sub NotificationRaisedAfterTheWorkerEndedIsStillRaised()
        Info.initialize()
        Dim lRaised As New List(Of String)
        ' Only "Probe" notifications are recorded, so messages raised by startup code elsewhere
        ' cannot change the list.
        Dim lHandler As NotificationManager.NotifyEventHandler = Sub(aName, aMessage, aType, aRequest) If aName = "Probe" Then lRaised.Add(aMessage)
        AddHandler NotificationManager.Notify, lHandler
        Try
            ' as ten saves in a row give them; the worker ends after each (the first two only warm it up)
            Dim lMessages As String() = Enumerable.Range(1, 10).Select(Function(i) "saved " & i).ToArray()
            For Each lMessage As String In lMessages
                NotificationManager.NotifyInfo("Probe", lMessage)
                ' The private worker thread is fetched after each notify and joined for up to 10
                ' s, so the next message arrives only after the worker has ended.
                Dim lWorker As Threading.Thread = DirectCast(GetType(NotificationManager).GetField("tNotifyThread", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Threading.Thread)
                Assert.True(lWorker.Join(10000))
            Next
            ' The order and count must match exactly, so a dropped or duplicated message fails.
            Assert.Equal(lMessages, lRaised)
        Finally
            RemoveHandler NotificationManager.Notify, lHandler
        End Try
    End Sub

    <Fact>
    Public Sub UrgentRequestGoesNextAndTheOneShowingIsNotRaisedAgain()
        Info.initialize()
        Dim lRaised As New List(Of String)
        Dim lShowing As New Threading.ManualResetEvent(False), lGoOn As New Threading.ManualResetEvent(False)
        ' The handler blocks the worker inside the first raise until lGoOn is set, so "second" and
        ' "urgent" are queued while "first" is still showing.
        Dim lHandler As NotificationManager.NotifyEventHandler = Sub(aName, aMessage, aType, aRequest)
                                                                     If aName <> "Probe" Then Exit Sub
                                                                     lRaised.Add(aMessage)
                                                                     lShowing.Set()
                                                                     lGoOn.WaitOne(10000)
                                                                 End Sub
        AddHandler NotificationManager.Notify, lHandler
        Try
            NotificationManager.NotifyInfo("Probe", "first")
            ' Waiting here makes sure "first" is already being raised before the other two are
            ' queued.
            Assert.True(lShowing.WaitOne(10000))
            NotificationManager.NotifyInfo("Probe", "second")
            NotificationManager.NotifyUrgentRequest("Probe", "urgent", New NotificationRequest(NotificationRequest.NotifyType.Request, Nothing, Nothing))
            lGoOn.Set()
            Assert.True(TestHost.waitFor(Function() lRaised.Count >= 3))
            ' The pause gives a repeated raise of "first" time to show up before the exact
            ' comparison.
            Threading.Thread.Sleep(500)
            Assert.Equal({"first", "urgent", "second"}, lRaised)
        Finally
            ' Set again in Finally so that a worker blocked in the handler is released even when
            ' an assertion failed.
            lGoOn.Set()
            RemoveHandler NotificationManager.Notify, lHandler
        End Try
    End Sub

    <Fact>
    Public Sub TrayDoubleClickBringsBackTheWindowHiddenToTheTray()
        writeConfig("")
        start()
        ' what minimizing does (a window manager reports the minimized state; Xvfb has none)
        App.GuiVisible = False
        App.Hide()
        Assert.False(gMain.Visible)
        ' The protected OnDoubleClick is invoked through reflection to raise the tray icon's
        ' DoubleClick event.
        GetType(NotifyIcon).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App.appIcon, New Object() {EventArgs.Empty})
        Assert.True(gMain.Visible And gMain.WindowState = FormWindowState.Normal And App.GuiVisible)
    End Sub

    <Fact>
    Public Sub MessagesListTheNotificationHistoryAndCloseRemovesTheTab()
        writeConfig("")
        start()
        NotificationManager.NotifyInfo("Probe", "history entry")
        WorkSpaceManager.getInstance.OpenMessages()
        ' Find with True searches nested controls; indexing (0) throws if the control is missing.
        Dim lList As ListBox = DirectCast(page("MESSAGES_SCREEN").Controls.Find("lbMessages", True)(0), ListBox)
        Assert.EndsWith("Probe:history entry", CStr(lList.Items(0)))
        DirectCast(page("MESSAGES_SCREEN").Controls.Find("btClose", True)(0), Button).PerformClick()
        Assert.Null(page("MESSAGES_SCREEN"))
    End Sub

    <Fact>
    Public Sub SelfBackupOfAFreshProfileIsRestoredBack()
        ' Marker records which copy of the settings is current: "saved" before the backup, "now"
        ' after the change at 235.
        writeConfig("<SkilLevel>Expert</SkilLevel><Marker>saved</Marker>")
        start()
        WorkSpaceManager.getInstance.OpenSettings()
        Dim lSettings As TabPage = page("SETTINGS_SCREEN")
        Dim lTree As TreeView = DirectCast(lSettings.Controls.Find("tvSettings", True)(0), TreeView)
        lTree.SelectedNode = lTree.Nodes.Find("nSelfBackup", True)(0)
        ' The backup goes under gRoot, so Dispose removes it.
        lSettings.Controls.Find("tbSelfBackupPath", True)(0).Text = Path.Combine(gRoot, "bak")
        ' a fresh profile has no groups folder yet
        NotificationManager.getLastMessages().Clear()
        DirectCast(lSettings.Controls.Find("bSelfBackupNow", True)(0), Button).PerformClick()
        Assert.Contains(NotificationManager.getLastMessages().ToArray(), Function(m) CStr(m).Contains("Self backup succesfully executed."))
        App.setProperty("Marker", "now")
        DirectCast(lSettings.Controls.Find("bSelfRestoreNow", True)(0), Button).PerformClick()
        Assert.Equal("saved", App.getProperty("Marker", ""))
        ' a folder that holds no backup restores nothing and deletes nothing
        lSettings.Controls.Find("tbSelfBackupPath", True)(0).Text = Path.Combine(gRoot, "empty")
        DirectCast(lSettings.Controls.Find("bSelfRestoreNow", True)(0), Button).PerformClick()
        Assert.Equal("saved", App.getProperty("Marker", ""))
        Assert.Contains(NotificationManager.getLastMessages().ToArray(), Function(m) CStr(m).Contains("Could not restore the configuration"))
        ' nor does a backup folder with nothing saved in it
        Directory.CreateDirectory(Path.Combine(gRoot, "hollow", App.getAppName() & " settings"))
        lSettings.Controls.Find("tbSelfBackupPath", True)(0).Text = Path.Combine(gRoot, "hollow")
        DirectCast(lSettings.Controls.Find("bSelfRestoreNow", True)(0), Button).PerformClick()
        Assert.True(IO.File.Exists(App.getAppPropertyFile()))
    End Sub

    <Fact>
    Public Sub RestoreOfATaskWhoseInfoTabIsOpenTurnsThatTabToRestoring()
        ' The current version is stored, so start() runs no upgrade of InfoProbe.
        writeConfig("<version>" & App.getAppVersion & "</version>")
        Directory.CreateDirectory(App.getConfigPath)
        IO.File.WriteAllText(App.getConfigFile("InfoProbe"), "<Config><Name>InfoProbe</Name><Description/><ValidationId/>" &
            "<Source>" & gRoot & "</Source><IncludeSubDirs>N</IncludeSubDirs><Target>" & gRoot & "</Target>" &
            "<Filter/><StartMode>Manual</StartMode></Config>")
        start()
        Dim lTask As New FileChangeMonitorV2(App.getConfigName("InfoProbe"))
        ' The info tab is opened first, so OpenRestore has to switch that open tab instead of
        ' adding another.
        WorkSpaceManager.getInstance.GetTaskInfo(lTask)
        WorkSpaceManager.getInstance.OpenRestore(lTask)
        ' The tab's name is "INFO_TASK_" followed by the task name, and its Tag carries the
        ' TaskInfo.
        Dim lInfo As TaskInfo = DirectCast(page("INFO_TASK_InfoProbe").Tag, TaskInfo)
        Assert.Equal("spnRestore", DirectCast(GetType(TaskInfo).GetField("gActivePanel", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(lInfo), Panel).Name)
    End Sub

    <Theory>
    <InlineData("btRetry", DialogResult.Retry)>
    <InlineData("btCancel", DialogResult.Cancel)>
    Public Sub AlreadyStartedGoesOnWithRetryAndEndsWithTheOtherButton(ByVal aButton As String, ByVal aResult As DialogResult)
        Using lDialog As New AlreadyStarted("Probe")
            ' The button is clicked once the dialog is shown; the Theory runs twice, once for each
            ' button.
            AddHandler lDialog.Shown, Sub() DirectCast(lDialog.Controls(aButton), Button).PerformClick()
            Assert.Equal(aResult, lDialog.ShowDialog())
        End Using
    End Sub
End Class
