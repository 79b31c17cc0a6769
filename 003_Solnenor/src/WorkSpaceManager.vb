''' <summary>
''' Hosts the application's work area as the tab control WorkPages and opens, finds and closes each
''' screen as a tab: task editing, task info and restore, deletion, groups, messages, settings, info
''' and news. Each screen gets a string key stored in TabPage.Name, so ContainsKey decides whether
''' to bring back an existing tab or build a new one, and the hosted control is kept in the tab's
''' Tag. The open methods show their tab through selectTab, which remembers the tab that was
''' showing. The close methods call selectPreviousTab before removing and disposing their tab, so
''' the view goes back there. The shared getInstance is set by the constructor and used by the menu
''' handlers, and the news tab is built or dropped according to App.mayShowNews.
''' </summary>
Public Class WorkSpaceManager

#Region " Attributes "
    ''' <summary>
    ''' Set to the most recently constructed instance, so with several instances the menu handlers
    ''' below act on the last one built.
    ''' </summary>
    Public Shared getInstance As WorkSpaceManager = Nothing
    Private WithEvents gMainSettings As New MainSettings
    Private WithEvents gUpdateSettings As New UpdateSettings
    Private WithEvents gTaskConfigurator As New TaskConfigurator
    Private WithEvents gTaskDeletor As New TaskDeletor
    Friend WithEvents StandardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvancedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private gTaskManagerPage As New TabPage("Task list")
    Private gMainSettingsPage As New TabPage("Settings")
    ''' <summary>
    ''' Raised by CreateTask, GetTaskInfo and OpenRestore, but only CreateTask puts it into a page
    ''' key.
    ''' </summary>
    Private gNewTaskNameCounter As Integer = 0
    ''' <summary>
    ''' Holds one step of history only: each selectTab overwrites it, so repeated closes cannot walk
    ''' back further than the last switch.
    ''' </summary>
    Private gPreviousTab As TabPage = Nothing
#End Region

#Region " Constructor and others "
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Set after InitializeComponent so WorkPages exists before anything reaches the manager
        ' through getInstance.
        getInstance = Me

        ' Add any initialization after the InitializeComponent() call.
        WorkPages.Dock = DockStyle.Fill

        ' Run last, because it may add a tab to WorkPages, which must already be docked and built.
        handleNews()
    End Sub

    ''' <summary>
    ''' Always builds a fresh tab and browser and appends the tab at the end of WorkPages, replacing
    ''' both fields; loading starts straight away through getNews.
    ''' </summary>
    Public Sub createNewsTab()
        tpSolnenorNews = New TabPage("News")
        browser = New WebBrowser()

        tpSolnenorNews.Controls.Add(browser)
        browser.Dock = DockStyle.Fill
        WorkPages.TabPages.Add(tpSolnenorNews)

        getNews(browser)
    End Sub

    Private browser As WebBrowser = Nothing
    Private tpSolnenorNews As TabPage

    ''' <summary>
    ''' Builds the news tab only when news is allowed and no news tab is currently in WorkPages, so
    ''' repeated calls never add a second one.
    ''' </summary>
    Public Sub handleNews()
        If App.mayShowNews Then
            If tpSolnenorNews Is Nothing Then
                createNewsTab()
            Else
                If Not WorkPages.TabPages.Contains(tpSolnenorNews) Then
                    createNewsTab()
                End If
            End If
        Else
            ' When no news tab was ever built, tpSolnenorNews is Nothing and the Dispose call
            ' fails; the Catch swallows that, so switching news off is harmless in either state.
            Try
                WorkPages.TabPages.Remove(tpSolnenorNews)
                ' The tab and its browser are built anew when news is switched on again.
                tpSolnenorNews.Dispose()
                ' After removal the first tab is selected, so the view does not stay on a removed
                ' page.
                WorkPages.SelectedIndex = 0
            Catch ex As Exception
                'nothing
            End Try
        End If
    End Sub

    Public Event setInstantHelp(ByVal pHelpMessage As String)
    ''' <summary>
    ''' Builds the help key from the sender's parent name and its own name; a text box named txtName
    ''' inside a panel named pnlMain gives "pnlMain.txtName", which listeners of setInstantHelp
    ''' receive.
    ''' </summary>
    Public Sub InstantHelpHandler(ByVal aSender As Object, ByVal e As EventArgs)
        If TypeOf aSender Is Control Then
            Dim c As Control = DirectCast(aSender, Control)
            Dim lName As String = c.Parent.Name & "." & c.Name
            If lName <> (Nothing) Or lName <> "" Then
                RaiseEvent setInstantHelp(lName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives keyboard focus to the task manager first and then to its task list inside it.
    ''' </summary>
    Public Sub initialize()
        'init the manager
        gTaskManager.Focus()
        gTaskManager.focusTaskList()
    End Sub

#End Region

#Region " Properties "
    Public Property taskManager() As TaskManager
        Get
            Return gTaskManager
        End Get
        Set(ByVal Value As TaskManager)
            gTaskManager = Value
        End Set
    End Property

#End Region

#Region " Edit Groups "

    ''' <summary>
    ''' Returns the control's live collection, so pages added or removed through it change WorkPages
    ''' directly.
    ''' </summary>
    Public Function getOpenPages() As System.Windows.Forms.TabControl.TabPageCollection
        Return WorkPages.TabPages
    End Function

    ''' <summary>
    ''' The tab showing before the switch is recorded first, which is what the close methods return
    ''' to.
    ''' </summary>
    Public Sub selectTab(ByVal aPage As TabPage)
        gPreviousTab = WorkPages.SelectedTab
        WorkPages.SelectedTab = aPage
    End Sub

    Public Sub selectPreviousTab()
        If Not gPreviousTab Is Nothing Then
            WorkPages.SelectedTab = gPreviousTab
        End If
    End Sub

    Public Sub EditGroups()
        Dim PAGE_NAME As String = "EDIT_GROUPS"
        ' The key has no spaces, so Replace leaves it as "EDIT_GROUPS"; CloseGroups builds the
        ' same key the same way.
        PAGE_NAME = PAGE_NAME.Replace(" ", "_")

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            'show task configuration
            selectTab(WorkPages.TabPages(PAGE_NAME))

        Else
            Dim gNewPage As New TabPage("Task groups")
            gNewPage.Name = PAGE_NAME

            'adding to the collection
            WorkPages.TabPages.Add(gNewPage)

            Dim ctrl As New TaskGroupManager
            gNewPage.Controls.Add(ctrl)
            ctrl.Dock = DockStyle.Fill

            'initializes in edit mode
            ctrl.initialize(WorkSpace.initMode.Edit)

            'tag the task configurator
            gNewPage.Tag = ctrl

            selectTab(gNewPage)
        End If
    End Sub

    Public Sub CloseGroups()
        Dim PAGE_NAME As String = "EDIT_GROUPS"
        PAGE_NAME = PAGE_NAME.Replace(" ", "_")

        selectPreviousTab()

        ' The string indexer gives Nothing when no tab has this key, which the check below
        ' handles.
        Dim aTab As TabPage = WorkPages.TabPages(PAGE_NAME)

        If Not aTab Is Nothing Then
            WorkPages.TabPages.Remove(aTab)
            aTab.Dispose()
        End If

        'after removing we reload the groups
        For Each p As TabPage In WorkPages.TabPages
            Dim ctrl As Control = DirectCast(p.Tag, Control)

            If Not ctrl Is Nothing Then
                If TypeOf ctrl Is TaskConfigurator Then
                    DirectCast(ctrl, TaskConfigurator).loadGroups()
                End If
            End If
        Next

    End Sub
#End Region

#Region " Edit Task "

    Public Sub EditTask(ByVal aConfig As TaskConfiguration)
        Dim PAGE_NAME As String = "EDIT_TASK_" & aConfig.Name
        ' Escaping the name gives one key for each distinct task name, and CloseTask rebuilds it
        ' the same way to find this tab.
        PAGE_NAME = Uri.EscapeDataString(PAGE_NAME)

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            'show task configuration
            selectTab(WorkPages.TabPages(PAGE_NAME))

        Else
            Dim gTaskName = aConfig.Name
            ' Long names are cut to 23 characters for the tab text: a 30-character name keeps its
            ' first 20 characters plus "...", while a name of exactly 23 is kept whole.
            If gTaskName.Length > 23 Then
                gTaskName = gTaskName.Substring(0, 20) & "..."
            End If
            Dim gNewPage As New TabPage("Task " & gTaskName)
            gNewPage.Name = PAGE_NAME

            'set icon for tab
            gNewPage.ImageIndex = 1

            'adding to the collection
            WorkPages.TabPages.Add(gNewPage)

            Dim ctrl As New TaskConfigurator
            gNewPage.Controls.Add(ctrl)
            ctrl.Dock = DockStyle.Fill

            'set config
            ctrl.config = aConfig

            'initializes in edit mode
            ctrl.initialize(WorkSpace.initMode.Edit)

            'tag the task configurator
            gNewPage.Tag = ctrl

            selectTab(gNewPage)
        End If
    End Sub

    Public Sub CreateTask()

        ' The counter is raised before use, so the first new task gets key EDIT_TASK_1 and each
        ' call gets a key no earlier call used, so every call opens its own "New task" tab.
        gNewTaskNameCounter += 1

        Dim PAGE_NAME As String = "EDIT_TASK_" & gNewTaskNameCounter
        PAGE_NAME = PAGE_NAME.Replace(" ", "_")

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            'show task configuration
            selectTab(WorkPages.TabPages(PAGE_NAME))

        Else
            ' Create new page
            Dim gNewPage As New TabPage("New task")
            gNewPage.Name = PAGE_NAME

            'set icon for tab
            gNewPage.ImageIndex = 1

            'adding to the collection
            WorkPages.TabPages.Add(gNewPage)

            Dim ctrl As New TaskConfigurator
            gNewPage.Controls.Add(ctrl)
            ctrl.Dock = DockStyle.Fill
            ctrl.initialize(WorkSpace.initMode.Create)

            'tag the task configurator
            gNewPage.Tag = ctrl

            'opens task configurator
            selectTab(gNewPage)
        End If
    End Sub

#End Region

#Region " Get info related methods "

    ''' <summary>
    ''' Shares the INFO_TASK_ key with OpenRestore, so a task has at most one info or restore tab at
    ''' a time.
    ''' </summary>
    Public Sub GetTaskInfo(ByVal aFcm As FileChangeMonitorV2)
        Dim aConfig = aFcm.config
        gNewTaskNameCounter += 1

        Dim PAGE_NAME As String = "INFO_TASK_" & aConfig.Name
        PAGE_NAME = Uri.EscapeDataString(PAGE_NAME)

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            'show task configuration
            selectTab(WorkPages.TabPages(PAGE_NAME))

        Else
            Dim gTaskName = aConfig.Name
            If gTaskName.Length > 23 Then
                gTaskName = gTaskName.Substring(0, 20) & "..."
            End If

            Dim gNewPage As New TabPage("Task " & gTaskName)
            gNewPage.Name = PAGE_NAME

            'set icon for tab
            gNewPage.ImageIndex = 3

            'adding to the collection
            WorkPages.TabPages.Add(gNewPage)

            Dim ctrl As New TaskInfo
            gNewPage.Controls.Add(ctrl)
            ctrl.Dock = DockStyle.Fill

            ' Both the configuration and its monitor are set before initialize.
            ctrl.config = aConfig
            ctrl.fcm = aFcm

            'initialisation
            ctrl.initialize(WorkSpace.initMode.Edit)

            'tag the task configurator
            gNewPage.Tag = ctrl

            'select the info manager
            selectTab(gNewPage)
        End If
    End Sub

    'restoring a backup
    Public Sub OpenRestore(ByVal aFcm As FileChangeMonitorV2)
        Dim aConfig = aFcm.config
        gNewTaskNameCounter += 1

        ' Same key as GetTaskInfo. An open info tab for this task is reused and switched to
        ' restore mode.
        Dim PAGE_NAME As String = "INFO_TASK_" & aConfig.Name
        PAGE_NAME = Uri.EscapeDataString(PAGE_NAME)

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            'show task configuration
            DirectCast(WorkPages.TabPages(PAGE_NAME).Tag, TaskInfo).initialize(WorkSpace.initMode.Restore)
            selectTab(WorkPages.TabPages(PAGE_NAME))

        Else
            Dim gTaskName = aConfig.Name
            If gTaskName.Length > 23 Then
                gTaskName = gTaskName.Substring(0, 20) & "..."
            End If

            ' Same 23-character trimming as the other task tabs; only the prefix of the tab text
            ' differs from GetTaskInfo.
            Dim gNewPage As New TabPage("Restore files from " & gTaskName)
            gNewPage.Name = PAGE_NAME

            'set icon for tab
            gNewPage.ImageIndex = 3

            'adding to the collection
            WorkPages.TabPages.Add(gNewPage)

            Dim ctrl As New TaskInfo
            gNewPage.Controls.Add(ctrl)
            ctrl.Dock = DockStyle.Fill

            ctrl.config = aConfig
            ctrl.fcm = aFcm

            'initialization
            ctrl.initialize(WorkSpace.initMode.Restore)

            'tag the restore manager
            gNewPage.Tag = ctrl

            'select the restore manager
            selectTab(gNewPage)
        End If
    End Sub

    Public Sub CloseTaskInfo(ByVal aConfig As TaskConfiguration)
        ' Returns early on Nothing, before the previous tab is selected, so a null call changes
        ' nothing.
        If aConfig Is Nothing Then Exit Sub

        Dim PAGE_NAME As String = "INFO_TASK_" & aConfig.Name
        PAGE_NAME = Uri.EscapeDataString(PAGE_NAME)

        ' The view goes back to the earlier tab before this one is removed.
        selectPreviousTab()

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            Dim aTab As TabPage = WorkPages.TabPages(PAGE_NAME)
            WorkPages.TabPages.Remove(aTab)
            aTab.Dispose()
        End If
    End Sub

#End Region

#Region " Delete Task "

    Public Sub DeleteTask(ByVal aConfig As TaskConfiguration)
        Dim PAGE_NAME As String = "DELETE_TASK_" & aConfig.Name
        PAGE_NAME = Uri.EscapeDataString(PAGE_NAME)

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            'show task configuration
            selectTab(WorkPages.TabPages(PAGE_NAME))

        Else
            Dim ctrl As New TaskDeletor
            ctrl.config = aConfig

            ' A tab is made only when initialize returns True; otherwise the TaskDeletor is never
            ' placed on a page and nothing in WorkPages changes.
            If ctrl.initialize(WorkSpace.initMode.Delete) Then

                Dim gTaskName = aConfig.Name
                If gTaskName.Length > 23 Then
                    gTaskName = gTaskName.Substring(0, 20) & "..."
                End If

                ' Create new page
                Dim gNewPage As New TabPage("Task " & gTaskName)
                gNewPage.Name = PAGE_NAME

                'set icon for tab
                gNewPage.ImageIndex = 2

                'adding to the collection
                WorkPages.TabPages.Add(gNewPage)

                gNewPage.Controls.Add(ctrl)
                ctrl.Dock = DockStyle.Fill

                'tag the task configurator
                gNewPage.Tag = ctrl
                selectTab(gNewPage)
            End If
        End If
    End Sub

#End Region

#Region " CloseTask "

    ''' <summary>
    ''' Closes the editor opened by EditTask, rebuilding its escaped EDIT_TASK_ key from the
    ''' configuration name.
    ''' </summary>
    Public Sub CloseTask(ByVal aConfig As TaskConfiguration)
        If aConfig Is Nothing Then Exit Sub

        selectPreviousTab()

        Dim PAGE_NAME As String = "EDIT_TASK_" & aConfig.Name
        PAGE_NAME = Uri.EscapeDataString(PAGE_NAME)

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            Dim aTab As TabPage = WorkPages.TabPages(PAGE_NAME)
            WorkPages.TabPages.Remove(aTab)
            aTab.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Takes a raw key with spaces turned into underscores and no escaping, so it matches keys such
    ''' as those from CreateTask, like EDIT_TASK_3, or the fixed screen keys.
    ''' </summary>
    Public Sub CloseTask(ByVal aPageName As String)

        Dim PAGE_NAME As String = aPageName
        PAGE_NAME = PAGE_NAME.Replace(" ", "_")

        selectPreviousTab()

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            Dim aTab As TabPage = WorkPages.TabPages(PAGE_NAME)
            WorkPages.TabPages.Remove(aTab)
            aTab.Dispose()
        End If
    End Sub

#End Region

#Region " Change settings "
    ''' <summary>
    ''' Clicking the main part of the split button opens the same menu as its arrow.
    ''' </summary>
    Private Sub ShowSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSettings.ButtonClick
        tsbSettings.ShowDropDown()
    End Sub
    Private Sub tsmGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGeneral.Click
        OpenSettings()
    End Sub

    Private Sub MessagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessagesToolStripMenuItem.Click
        OpenMessages()
    End Sub

    Public Sub OpenMessages()

        Dim PAGE_NAME As String = "MESSAGES_SCREEN"
        PAGE_NAME = PAGE_NAME.Replace(" ", "_")

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            'show main settings page
            selectTab(WorkPages.TabPages(PAGE_NAME))

        Else
            'create new page
            Dim gNewPage As New TabPage("Messages")
            gNewPage.Name = PAGE_NAME

            'adding to the collection
            WorkPages.TabPages.Add(gNewPage)

            'setup control
            Dim ctrl As New MessageManager
            gNewPage.Controls.Add(ctrl)
            ctrl.Dock = DockStyle.Fill
            ' Messages, settings and info screens are all initialised in Create mode each time
            ' their tab is first built; reopening an existing tab skips initialize.
            ctrl.initialize(WorkSpace.initMode.Create)

            'tag the configurator
            gNewPage.Tag = ctrl
            selectTab(gNewPage)
        End If
    End Sub

    Public Sub CloseMessages()
        Dim PAGE_NAME As String = "MESSAGES_SCREEN"
        PAGE_NAME = PAGE_NAME.Replace(" ", "_")

        selectPreviousTab()

        'check if we have to remove a messagemanager
        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            Dim aTab As TabPage = WorkPages.TabPages(PAGE_NAME)
            WorkPages.TabPages.Remove(aTab)
            aTab.Dispose()
        End If
    End Sub

    Public Sub OpenSettings()

        Dim PAGE_NAME As String = "SETTINGS_SCREEN"
        PAGE_NAME = PAGE_NAME.Replace(" ", "_")

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            'show main settings page
            selectTab(WorkPages.TabPages(PAGE_NAME))

        Else
            'create new page
            Dim gNewPage As New TabPage("General settings")
            gNewPage.Name = PAGE_NAME

            'adding to the collection
            WorkPages.TabPages.Add(gNewPage)

            'setup control
            Dim ctrl As New MainSettings
            gNewPage.Controls.Add(ctrl)
            ctrl.Dock = DockStyle.Fill
            ' Builds a new MainSettings for the page; the gMainSettings field is not the instance
            ' shown here.
            ctrl.initialize(WorkSpace.initMode.Create)

            'tag the configurator
            gNewPage.Tag = ctrl
            selectTab(gNewPage)
        End If
    End Sub

    Public Sub CloseSettings()
        Dim PAGE_NAME As String = "SETTINGS_SCREEN"
        PAGE_NAME = PAGE_NAME.Replace(" ", "_")

        ' Each close method uses the same order: go back to the earlier tab, then remove and
        ' dispose this one if it is open.
        selectPreviousTab()

        'check if we have to remove a settings screen
        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            Dim aTab As TabPage = WorkPages.TabPages(PAGE_NAME)
            WorkPages.TabPages.Remove(aTab)
            aTab.Dispose()
        End If
    End Sub

#End Region

#Region " Info Screen "

    Public Sub OpenInfoScreen()
        Dim PAGE_NAME As String = "INFO_SCREEN"
        PAGE_NAME = PAGE_NAME.Replace(" ", "_")

        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            'show main settings page
            selectTab(WorkPages.TabPages(PAGE_NAME))

        Else
            'create new page
            Dim gNewPage As New TabPage("Info / About")
            gNewPage.Name = PAGE_NAME

            'adding to the collection
            WorkPages.TabPages.Add(gNewPage)

            'setup control
            Dim ctrl As New InfoScreens
            gNewPage.Controls.Add(ctrl)
            ctrl.Dock = DockStyle.Fill
            ctrl.initialize(WorkSpace.initMode.Create)

            'tag the configurator
            gNewPage.Tag = ctrl
            selectTab(gNewPage)
        End If
    End Sub

    Public Sub CloseInfoScreen()
        Dim PAGE_NAME As String = "INFO_SCREEN"
        PAGE_NAME = PAGE_NAME.Replace(" ", "_")

        selectPreviousTab()

        'check if we have to remove a info screen
        If WorkPages.TabPages.ContainsKey(PAGE_NAME) Then
            Dim aTab As TabPage = WorkPages.TabPages(PAGE_NAME)
            WorkPages.TabPages.Remove(aTab)
            aTab.Dispose()
        End If
    End Sub

#End Region

    Public Sub getNews(ByVal aBrowser As WebBrowser)
        ' Suppressing script errors keeps errors in the news page's scripts from showing dialogs;
        ' Navigate starts loading and returns without waiting for the page.
        aBrowser.ScriptErrorsSuppressed = True
        aBrowser.Navigate(App.getNewsUrl)
    End Sub

    Private Sub tsmGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGroups.Click
        ' Goes through getInstance rather than Me, so it acts on the last constructed manager.
        getInstance.EditGroups()
    End Sub

    Private Sub tsmInfoAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmInfoAbout.Click
        getInstance.OpenInfoScreen()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        App.openManual()
    End Sub

    Private Sub SettingsWizardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsWizardToolStripMenuItem.Click
        ' Opens the wizard through its default form instance as a modal dialog, blocking this
        ' window until the wizard closes.
        Wizard_FirstTime.ShowDialog()
    End Sub

    ''' <summary>
    ''' Does the same as ToolStripButton1_Click: both open the manual.
    ''' </summary>
    Private Sub OnlineHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlineHelpToolStripMenuItem.Click
        App.openManual()
    End Sub

    Private Sub SendFeedbackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendFeedbackToolStripMenuItem.Click
        App.openFeedback()
    End Sub

    Private Sub WhatsNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatsNewToolStripMenuItem.Click
        ' Passes App.isBeta through to App.openWhatsNew.
        App.openWhatsNew(App.isBeta)
    End Sub

End Class
