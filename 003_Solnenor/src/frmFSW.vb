''' <summary>
''' Main window: hosts the WorkSpaceManager, owns the tray icon that shows the notification
''' balloons, runs the start-up work when loaded and shuts the program down when closed.
''' </summary>
Public Class frmFSW

    ''' <summary>
    ''' Balloons of requests without a delay of their own stay this long.
    ''' </summary>
    Private Const cMinimumBalloonTime As Integer = 5000

    Private Delegate Sub ShowBalloonDelegate(ByVal pName As String, ByVal pMessage As String, ByVal pType As ToolTipIcon, ByVal aNotifyRequest As NotificationRequest)

    ''' <summary>
    ''' The request of the balloon shown last; a balloon click hands it to NotificationManager.
    ''' </summary>
    Private gShownRequest As NotificationRequest = Nothing

    Public Sub New()
        ' The first start is told apart before the designer runs: the workspace reads properties
        ' when it is built, and a missing config file is then created as a side effect.
        App.createLogFile()
        App.isFirstTime = Not App.hasConfigFile
        If App.isFirstTime Then App.createConfigFile()

        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = App.getDisplayName
        Me.Icon = My.Resources.SolnenorLogoSmall
        niTray.Icon = My.Resources.SolnenorLogoSmall
        niTray.Text = App.getDisplayName
        niTray.Visible = True
        App.appIcon = niTray
    End Sub

    Private Sub frmFSW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler NotificationManager.Notify, AddressOf NotificationManager_Notify
        startUp()
        App.GuiVisible = True
    End Sub

    ''' <summary>
    ''' The start-up work after log and config file (see New), in this order: notification
    ''' choices, first-start wizard, task upgrade when the stored version differs, saved tasks,
    ''' workspace, run phase, update check, self backup, and a warning when the last run did not
    ''' end gracefully. The status then reads "running" until a clean end.
    ''' </summary>
    Private Sub startUp()
        Info.initialize()

        If App.isFirstTime Then Wizard_FirstTime.ShowDialog()

        If App.getProperty("version", "") <> App.getAppVersion Then
            TaskManager.UpgradeAllTasks()
            App.setProperty("version", App.getAppVersion)
        End If

        Try
            wsManager.taskManager.loadTasks()
        Catch ex As Exception
            NotificationManager.NotifyError("Task Manager", "Could not load the tasks: " & ex.Message, False)
        End Try
        wsManager.initialize()

        App.runPhase = App.RunPhases.Running
        ' After the first-start wizard its answer has decided the update check.
        If Not App.isFirstTime Then App.checkForUpdate(False)
        SelfBackup.trySelfBackup()

        If App.getAppStatus("gracefull") <> "gracefull" And Info.showAbnormalTermination Then
            NotificationManager.NotifyWarning(App.getDisplayName, "The last session was not ended properly." & vbCrLf & _
                                              "Please check your tasks and the log file.", False)
        End If
        App.setAppStatus("running")
    End Sub

    ''' <summary>
    ''' Raised on NotificationManager's worker thread. The balloon is shown on the UI thread while
    ''' the worker keeps the request's delay, so the next request waits for it.
    ''' </summary>
    Private Sub NotificationManager_Notify(ByVal pName As String, ByVal pMessage As String, ByVal pType As ToolTipIcon, ByVal aNotifyRequest As NotificationRequest)
        Try
            Me.BeginInvoke(New ShowBalloonDelegate(AddressOf showBalloon), pName, pMessage, pType, aNotifyRequest)
        Catch ex As Exception
            ' The window is gone, so there is nothing to show the request on.
            Exit Sub
        End Try
        If aNotifyRequest.delay > 0 Then Threading.Thread.Sleep(aNotifyRequest.delay)
    End Sub

    Private Sub showBalloon(ByVal pName As String, ByVal pMessage As String, ByVal pType As ToolTipIcon, ByVal aNotifyRequest As NotificationRequest)
        gShownRequest = aNotifyRequest
        niTray.ShowBalloonTip(Math.Max(aNotifyRequest.delay, cMinimumBalloonTime), pName, pMessage, pType)
    End Sub

    Private Sub niTray_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles niTray.BalloonTipClicked
        If gShownRequest IsNot Nothing Then NotificationManager.requestClicked(gShownRequest)
    End Sub

    Private Sub niTray_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles niTray.DoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
        App.GuiVisible = True
    End Sub

    ''' <summary>
    ''' Minimizing hides the program to the tray; a double-click on the tray icon brings it back.
    ''' </summary>
    Private Sub frmFSW_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized And App.GuiVisible Then
            App.GuiVisible = False
            App.Hide()
        End If
    End Sub

    ''' <summary>
    ''' The updater shuts the program down itself before it exits, and shutdownApp sets
    ''' NotificationManager.shuttingDown first, so that flag keeps it to a single run.
    ''' </summary>
    Private Sub frmFSW_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler NotificationManager.Notify, AddressOf NotificationManager_Notify
        If e.CloseReason = CloseReason.WindowsShutDown Then App.shutdownMode = App.ShutdownModes.System
        If Not NotificationManager.shuttingDown Then App.shutdownApp(App.shutdownMode)
        niTray.Visible = False
    End Sub

End Class
