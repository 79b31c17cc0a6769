' Settings workspace that loads application, logging, proxy, startup, self-backup and skill-level
' options into its controls, lets the user move between option panels through a tree, and writes
' the options back on save. initialize copies stored values into the controls while gLoading is
' True, so change handlers skip notices and tree rebuilds; then it builds the tree and shows the
' basic panel. Tree node keys and panel names are linked: selecting a node shows the panel named
' "sp" plus the node key, and showing a panel selects the node whose key is the panel name minus
' its first two characters. The skill level decides which nodes the tree offers, and Save closes
' the workspace only when saveSettings returns True.
Imports System.Net
Imports System.IO

Partial Public Class MainSettings : Inherits WorkSpace
    ''' <summary>
    ''' True while stored values are being copied into controls, so the CheckedChanged handlers
    ''' below neither show notices nor rebuild the tree for changes the user did not make.
    ''' </summary>
    Dim gLoading As Boolean = True
    Dim gNeedsRestart As Boolean = False
    Dim gActiveSection As Panel = Nothing
    ''' <summary>
    ''' Never assigned, so it keeps Padding's default of zero on every side; activateSection gives
    ''' each shown panel this margin so it lines up with the flow panel's edges.
    ''' </summary>
    Shared gEmptyMargin As Padding
    ''' <summary>
    ''' Bold font given only to the two root nodes, so the group headings stand out from their child
    ''' nodes.
    ''' </summary>
    Dim gParentNodeFont As Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
    ''' <summary>
    ''' Root node of the General group; addStandardTaskNodes and addSpacerNodes hang children on it,
    ''' and activateSection searches its children by key. buildTree replaces it on every rebuild.
    ''' </summary>
    Dim gSettings As TreeNode = Nothing
    Dim gUpdate As TreeNode = Nothing
    ''' <summary>
    ''' Mode the tree was last built for; if neither skill radio button is checked, buildTree keeps
    ''' this previous value, which starts as Novice.
    ''' </summary>
    Dim gSkillMode As App.SkillModes = App.SkillModes.Novice

    Private Sub MainSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.gLoading = True
        initialize(WorkSpace.initMode.Create)
        Me.gLoading = False
    End Sub

    ''' <summary>
    ''' Always returns True; warnings about missing values go through NotificationManager instead of
    ''' the return value.
    ''' </summary>
    Public Overrides Function initialize(ByVal initMode As WorkSpace.initMode) As Boolean

        StartupManag.init()

        ' Index 1 of cbRunForAll means "for all users"; saveSettings reads the same index back
        ' when it calls App.runAtStartup.
        If StartupManag.startupForAll Then
            Me.cbRunForAll.SelectedIndex = 1
        Else
            Me.cbRunForAll.SelectedIndex = 0
        End If

        Me.lbAppName.Text = App.getDisplayName()
        Me.lbAppVersion.Text = App.getAppFullName()

        Me.cbCheckOnstartup.Checked = App.getBoolProperty("UpdateOnStartup", True)
        Me.cbRunAtStartup.Checked = App.runAtStartup()
        Me.cbShowSplash.Checked = App.getBoolProperty("show_splashscreen", False)
        Me.cbShowNews.Checked = App.getBoolProperty("show_newstab", False)
        Me.cbSendErrors.Checked = My.Settings.postErrors

        Me.tbLogFile.Text = App.getErrorLogFile()
        Me.cbOnError.Checked = Info.showError
        Me.cbOnAbnormalTerm.Checked = Info.showAbnormalTermination
        Me.cbOnWarning.Checked = Info.showWarning
        Me.cbOnInfo.Checked = Info.showInfo
        Me.cbOnBackLogCompete.Checked = Info.showBackLogComplete
        Me.cbOnShutdown.Checked = Info.showShutDown
        Me.cbCheckDriveHealth.Checked = My.Settings.warnCheckDriveHealth

        ' Proxy fields are read through the secured property store and written back the same way
        ' in saveSettings; the port defaults to the text "80".
        Me.tbAddress.Text = App.getSecuredProperty("ProxyAddress", "")
        Me.tbPort.Text = App.getSecuredProperty("ProxyPort", "80")
        Me.tbUser.Text = App.getSecuredProperty("ProxyUserName", "")
        Me.tbPassword.Text = App.getSecuredProperty("ProxyPassWord", "")
        Me.tbDomain.Text = App.getSecuredProperty("ProxyDomain", "")
        Me.rbDefaultProxy.Checked = App.getBoolProperty("UseDefaultProxy", True)
        Me.rbBrowserProxySettings.Checked = App.getBoolProperty("UseBrowserProxy", False)
        Me.rbUserSettings.Checked = App.getBoolProperty("UseUserSetProxy", False)

        Me.tbSelfBackupPath.Text = My.Settings.SelfBackupFolder
        Me.cbAutoSelfBackup.Checked = My.Settings.AutoSelfBackup

        ' An unknown stored value leaves both skill radio buttons unchecked, so buildTree falls
        ' back to its previous mode and saveSettings refuses to save until one is chosen.
        Dim skillLevel As String = App.getProperty("SkilLevel", "Novice")
        If skillLevel = "Novice" Then
            Me.rbNovice.Checked = True
        ElseIf skillLevel = "Expert" Then
            Me.rbExpert.Checked = True
        Else
            NotificationManager.NotifyWarning("General settings", "Could not find a skill level. Please specify!", False)
        End If

        If App.getBoolProperty("BacklogToReg", False) Then
            Me.rbBacklogToReg.Checked = True
        Else
            Me.rbBacklogToDisk.Checked = True
        End If

        ' Built after the skill radio button is set, because the tree's contents depend on which
        ' one is checked.
        buildTree()

        Me.pbShield.Visible = False
        ' Placed after every checkbox and radio assignment above, because their CheckedChanged
        ' handlers also change cbRunForAll visibility; this final pass sets it from both expert
        ' mode and run-at-startup. When startup is managed elsewhere, the controls are locked and
        ' the manager's name is shown.
        If StartupManag.mayChange Then
            Me.lManager.Visible = False
            Me.cbRunAtStartup.Enabled = True
            Me.cbRunForAll.Visible = Me.rbExpert.Checked And Me.cbRunAtStartup.Checked

        Else
            Me.lManager.Visible = True
            Me.cbRunAtStartup.Enabled = False
            Me.cbRunForAll.Visible = False
            Me.lManager.Text = "[ Managed by " + StartupManag.startupManager + " ]"
        End If

        activateSection(Me.spnBasic)

        Return True
    End Function

    Private Sub btViewLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btViewLog.Click
        App.showLogFile()
    End Sub

    ''' <summary>
    ''' Writes the controls back to settings in order and returns False on a validation stop or an
    ''' exception; btSave closes the workspace only on True. Properties written before a validation
    ''' stop stay set, but My.Settings.Save at the end is not reached in that case.
    ''' </summary>
    Private Function saveSettings() As Boolean
        Try
            Info.showError = Me.cbOnError.Checked
            Info.showAbnormalTermination = Me.cbOnAbnormalTerm.Checked
            Info.showWarning = Me.cbOnWarning.Checked
            Info.showInfo = Me.cbOnInfo.Checked
            Info.showBackLogComplete = Me.cbOnBackLogCompete.Checked
            Info.showShutDown = Me.cbOnShutdown.Checked
            My.Settings.warnCheckDriveHealth = Me.cbCheckDriveHealth.Checked

            App.setBoolProperty("show_splashscreen", Me.cbShowSplash.Checked)
            App.setBoolProperty("show_newstab", Me.cbShowNews.Checked)
            My.Settings.postErrors = Me.cbSendErrors.Checked

            ' Kept in its own Try so a failure to refresh the news tab does not stop the remaining
            ' settings from being saved.
            Try
                WorkSpaceManager.getInstance.handleNews()
            Catch ex As Exception

            End Try


            App.setBoolProperty("UpdateOnStartup", Me.cbCheckOnstartup.Checked)

            ' Compared with the stored value before it is overwritten below, so the restart
            ' message shows only when the backlog location really changes.
            If Me.rbBacklogToReg.Checked <> App.getBoolProperty("BacklogToReg", False) Then
                MsgBox("You must restart Solnenor! before your changes will have affect!", MsgBoxStyle.Exclamation)
            End If

            App.setBoolProperty("BacklogToReg", Me.rbBacklogToReg.Checked)
            App.setBoolProperty("UseDefaultProxy", Me.rbDefaultProxy.Checked)
            App.setBoolProperty("UseBrowserProxy", Me.rbBrowserProxySettings.Checked)
            App.setBoolProperty("UseUserSetProxy", Me.rbUserSettings.Checked)
            App.setSecuredProperty("ProxyAddress", Me.tbAddress.Text)
            App.setSecuredProperty("ProxyPort", Me.tbPort.Text)
            App.setSecuredProperty("ProxyUserName", Me.tbUser.Text)
            App.setSecuredProperty("ProxyPassWord", Me.tbPassword.Text)
            App.setSecuredProperty("ProxyDomain", Me.tbDomain.Text)

            ' Example: Auto backup checked with an empty folder box returns False here, the dialog
            ' stays open, and the folder and auto flag are not written.
            If Me.cbAutoSelfBackup.Checked And String.IsNullOrEmpty(Me.tbSelfBackupPath.Text) Then
                MsgBox("There is a problem in section ""Self Backup"": " + vbCrLf + _
                "If Auto backup is checked then a backup folder must be specified!", MsgBoxStyle.Exclamation)
                Return False
            End If

            My.Settings.SelfBackupFolder = Me.tbSelfBackupPath.Text
            My.Settings.AutoSelfBackup = Me.cbAutoSelfBackup.Checked

            If Me.rbNovice.Checked Then
                App.setProperty("SkilLevel", "Novice")
                App.skillMode = Solnenor.App.SkillModes.Novice
            ElseIf Me.rbExpert.Checked Then
                App.setProperty("SkilLevel", "Expert")
                App.skillMode = Solnenor.App.SkillModes.Expert
            Else
                MsgBox("Please select a skill level first.", MsgBoxStyle.Exclamation, "Skill level selection")
                Return False
            End If

            ' Skipped when startup is managed elsewhere; when allowed, a False result from
            ' App.runAtStartup aborts the save before the self backup and My.Settings.Save.
            If StartupManag.mayChange Then
                If Not (App.runAtStartup("Solnenor", Me.cbRunAtStartup.Checked, Me.cbRunForAll.SelectedIndex = 1)) Then
                    Return False
                End If

            End If

            ' Uses the value just stored above, so enabling auto backup triggers a backup as part
            ' of this save.
            If My.Settings.AutoSelfBackup Then
                SelfBackup.trySelfBackup(True)
            End If

            My.Settings.Save()

            Return True
        Catch ex As Exception
            NotificationManager.NotifyError("Settings", "Could not save settings: " & ex.Message, False)
            ErrorHandler.GetInstance.WriteToErrorLog(ex.Message, ex, "Could not save settings", True)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Posts the file named in the log path box with WebClient.UploadFile; any failure, including a
    ''' missing file, is reported as a notification rather than thrown.
    ''' </summary>
    Private Sub btUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btUpload.Click
        Try
            Dim client = New WebClient()
            client.UploadFile("http://www.vendor.example/products/solnenor", Me.tbLogFile.Text)


        Catch ex As Exception
            NotificationManager.NotifyError("Support", "Could not upload the log file to Quaritec: " & ex.Message, False)
        End Try


    End Sub

    Private Sub btCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancel.Click
        WorkSpaceManager.getInstance.CloseSettings()
    End Sub

    Private Sub btSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        If saveSettings() Then
            NotificationManager.NotifyInfo("Settings", "Settings saved.", False)
            WorkSpaceManager.getInstance.CloseSettings()
        End If

    End Sub

#Region "buildTree"

    ''' <summary>
    ''' Clears and refills the whole tree, so it is safe to call again after a skill change. Expert
    ''' mode adds the Advanced, Self Backup and Proxy settings nodes. BeginUpdate and EndUpdate keep
    ''' the tree from redrawing while nodes are added.
    ''' </summary>
    Private Sub buildTree()
        If (Me.rbNovice.Checked) Then
            gSkillMode = Solnenor.App.SkillModes.Novice
        ElseIf (Me.rbExpert.Checked) Then
            gSkillMode = Solnenor.App.SkillModes.Expert
        Else
            NotificationManager.NotifyFailure("MainSettings", "Unknown SkillMode: " & gSkillMode.ToString, False)
        End If

        Me.flpSections.BackColor = Color.White
        Me.tvSettings.BeginUpdate()
        Me.tvSettings.Nodes.Clear()

        addRootTaskNodes()
        addStandardTaskNodes()
        addSpacerNodes()

        Me.tvSettings.ExpandAll()
        Me.tvSettings.EndUpdate()
    End Sub

    Private Sub addRootTaskNodes()
        ' The image index 0 is shared by both group headings; child nodes use their own indexes.
        gSettings = Me.tvSettings.Nodes.Add("nGeneral", "General", 0, 0)
        gSettings.NodeFont = gParentNodeFont
        gUpdate = Me.tvSettings.Nodes.Add("nUpdate", "Updater", 0, 0)
        gUpdate.NodeFont = gParentNodeFont
    End Sub

    Private Sub addStandardTaskNodes()
        gSettings.Nodes.Add("nBasic", "Basic", 1, 1)
        If gSkillMode = Solnenor.App.SkillModes.Expert Then
            gSettings.Nodes.Add("nAdvanced", "Advanced", 2, 2)
            gSettings.Nodes.Add("nSelfBackup", "Self Backup", 6, 6)
        End If
        gSettings.Nodes.Add("nLogging", "Logging", 3, 3)

        ' The child key "nUpdate" is the same as the root's key, but activateSection only searches
        ' the children of the two roots, so the lookup finds this child.
        gUpdate.Nodes.Add("nUpdate", "Update settings", 4, 4)
        If gSkillMode = App.SkillModes.Expert Then
            gUpdate.Nodes.Add("nUpdateSettings", "Proxy settings", 5, 5)
        End If
    End Sub

    Private Sub addSpacerNodes()
        ' Blank nodes with image index 999 add empty space after each group's last child.
        gSettings.Nodes.Add("nSpacerGeneral", "", 999, 999)
        gUpdate.Nodes.Add("nSpacerFiled", "", 999, 999)
    End Sub

#End Region


    ''' <summary>
    ''' Every control in flpSections must be a Panel, because the loop variable is typed Panel and
    ''' each control is cast to it. Panels are matched by Name, and the matching one becomes
    ''' gActiveSection.
    ''' </summary>
    Private Sub HideAllPanelsBut(ByVal aPanel As Panel)
        Dim lPanel As Panel

        For Each lPanel In flpSections.Controls
            If (lPanel.Name = aPanel.Name) Then
                gActiveSection = lPanel
                lPanel.Visible = True
            Else
                lPanel.Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the panel, stretches it to the flow panel's width, selects its tree node and copies
    ''' the panel's Tag into the page header title.
    ''' </summary>
    Private Sub activateSection(ByVal aPanel As Panel)
        If aPanel Is Nothing Then Exit Sub
        HideAllPanelsBut(aPanel)

        aPanel.Width = flpSections.Width
        aPanel.Margin = gEmptyMargin

        'mark the treenode belonging to this panel
        Dim lTreeNodeName As String = aPanel.Name.Substring(2)
        Dim lNodeToSelect As TreeNode = Nothing
        If gSettings IsNot Nothing And lNodeToSelect Is Nothing Then
            lNodeToSelect = gSettings.Nodes(lTreeNodeName)
        End If
        If gUpdate IsNot Nothing And lNodeToSelect Is Nothing Then
            lNodeToSelect = gUpdate.Nodes(lTreeNodeName)
        End If
        tvSettings.SelectedNode = lNodeToSelect

        'place the right title in the pageheader
        If aPanel.Tag IsNot Nothing Then
            phSettingsSection.title = aPanel.Tag.ToString
        End If
    End Sub

    ''' <summary>
    ''' Example: selecting node "nLogging" looks for the control "spnLogging". Group heading nodes
    ''' have no matching panel, so selecting them changes nothing.
    ''' </summary>
    Private Sub tvSettings_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvSettings.AfterSelect
        If ((tvSettings.SelectedNode Is Nothing)) Then Exit Sub

        Dim lPanelName As String = tvSettings.SelectedNode.Name
        Dim lActiveSection As Panel = CType(Me.flpSections.Controls("sp" & lPanelName), Panel)
        If lActiveSection IsNot Nothing Then
            activateSection(lActiveSection)
        End If
    End Sub

    ''' <summary>
    ''' Runs only for user clicks, not while initialize sets the stored choice; this is advice only,
    ''' and saveSettings also warns about a restart.
    ''' </summary>
    Private Sub rbBacklogToReg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBacklogToReg.CheckedChanged
        If Me.rbBacklogToReg.Checked And Not gLoading Then
            NotificationManager.NotifyInfo("Backlog to registry", "Only choose this option if you experience issues with the 'Backlog to Disk' option. The Backlog to registry is slower and might not work for users with limited rights. After changing this option you must restart Solnenor!", False)
        End If
    End Sub

    Private Sub rbBacklogToDisk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBacklogToDisk.CheckedChanged
        If Me.rbBacklogToDisk.Checked And Not gLoading Then
            NotificationManager.NotifyInfo("Backlog to disk", "After changing this option you must restart Solnenor!", False)
        End If
    End Sub

    Private Sub btCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCheck.Click
        NotificationManager.NotifyInfo(App.getAppFullName, "Checking for update...", False)
        App.checkForUpdate(True)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        App.browse("http://www.vendor.example/products/yadisbackup.html?sid=" + App.getAppSerial())
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        App.browse("http://www.vendor.example/support.html")
    End Sub

    ''' <summary>
    ''' Tests the proxy fields. The custom proxy is only used by the client when "user settings" is
    ''' chosen, and the default-proxy branch fetches the update page with default credentials and
    ''' shows its raw text. Success means the fetched home page, after trimming, is longer than 100
    ''' characters.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' IsNumeric accepts values such as "8080.6", which CInt rounds to 8081. A number too
            ' large for Integer, or an address that does not form a URI, ends in the Catch below
            ' instead.
            If Not (IsNumeric(Me.tbPort.Text)) Then
                MsgBox("Port must be a number!", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Invalid port number")
                Exit Sub
            End If
            Dim WebProxy As WebProxy = New WebProxy(Me.tbAddress.Text, CInt(Me.tbPort.Text))

            If tbDomain.Text <> "" Or tbDomain.Text.Length > 0 Then
                WebProxy.Credentials = New NetworkCredential(Me.tbUser.Text, Me.tbPassword.Text, Me.tbDomain.Text)
            Else
                WebProxy.Credentials = New NetworkCredential(Me.tbUser.Text, Me.tbPassword.Text)
            End If

            Dim client = New WebClient()
            If Me.rbUserSettings.Checked Then
                client.Proxy = WebProxy
            End If


            If Me.rbDefaultProxy.Checked Then
                Dim request As New WebClient
                request.Proxy.Credentials = CredentialCache.DefaultNetworkCredentials
                Dim output As String = System.Text.Encoding.ASCII.GetString(request.DownloadData("http://www.vendor.example/products/solnenor/update.asp"))
                MsgBox(output)
            End If

            ' Only carriage returns and line feeds at the ends are removed before the length test.
            Dim trimChars() As Char = {ControlChars.Cr, ControlChars.Cr, ControlChars.Lf}
            Dim pageText As String
            Using reader As New StreamReader(client.OpenRead("http://www.vendor.example"))
                pageText = reader.ReadToEnd.Trim(trimChars)
            End Using

            If (pageText.Length > 100) Then
                NotificationManager.NotifyInfo("Updater", "Connection is successful!", False)
                MsgBox("Connection is successful!" + vbCrLf + vbCrLf + _
                "You need to save these changes before they become affective!", MsgBoxStyle.Information, "Connection test")
                NotificationManager.NotifyInfo("Updater", "You need to save these changes before they become affective!", False)
            Else
                NotificationManager.NotifyWarning("Updater", "Connection failed, data was lost!", False)
                MsgBox("Connection failed, data was lost!", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Connection test")
            End If


        Catch ex As Exception
            NotificationManager.NotifyError("Updater", "Connection failed: " & ex.Message, False)
            MsgBox("Connection failed: " & ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Connection test")
        End Try

    End Sub


    ''' <summary>
    ''' The backlog-complete and shutdown options are sub-options of info notices, so they can be
    ''' changed only while info notices are on.
    ''' </summary>
    Private Sub cbOnInfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOnInfo.CheckedChanged
        Me.cbOnBackLogCompete.Enabled = Me.cbOnInfo.Checked
        Me.cbOnShutdown.Enabled = Me.cbOnInfo.Checked
    End Sub

    ''' <summary>
    ''' Switching between the skill radio buttons raises this handler and rbExpert's, so the tree is
    ''' rebuilt each time.
    ''' </summary>
    Private Sub rbNovice_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbNovice.CheckedChanged
        If Not (gLoading) Then
            buildTree()
        End If

    End Sub

    Private Sub rbExpert_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExpert.CheckedChanged
        If Not (gLoading) Then
            buildTree()
        End If

        ' Runs even while loading; initialize sets cbRunForAll visibility again at its end so the
        ' final state also takes run-at-startup into account.
        Me.cbRunForAll.Visible = Me.rbExpert.Checked

    End Sub

    ''' <summary>
    ''' The shield icon shows that the all-users choice needs elevation; it needs all four
    ''' conditions. The same test is repeated in cbRunAtStartup_CheckedChanged because either
    ''' control can change the outcome.
    ''' </summary>
    Private Sub cbRunForAll_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRunForAll.SelectedIndexChanged

        If Me.cbRunForAll.SelectedIndex = 1 And Me.cbRunForAll.Visible And Me.cbRunAtStartup.Checked And App.hasUAC() Then
            Me.pbShield.Visible = True
        Else
            Me.pbShield.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Hiding cbRunForAll here also hides the shield, since the test below requires the combo to be
    ''' visible.
    ''' </summary>
    Private Sub cbRunAtStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRunAtStartup.CheckedChanged
        If Me.cbRunAtStartup.Checked Then
            Me.cbRunForAll.Visible = True
        Else
            Me.cbRunForAll.Visible = False
        End If


        If Me.cbRunForAll.SelectedIndex = 1 And Me.cbRunForAll.Visible And Me.cbRunAtStartup.Checked And App.hasUAC() Then
            Me.pbShield.Visible = True
        Else
            Me.pbShield.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The text box takes whatever chooseSelfBackupFolder returns, and that value is only checked
    ''' in saveSettings.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBrowseSelfBackupPath.Click
        Me.tbSelfBackupPath.Text = SelfBackup.chooseSelfBackupFolder()
    End Sub

    ''' <summary>
    ''' Uses the folder as typed, even if it has not been saved yet.
    ''' </summary>
    Private Sub bSelfBackupNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSelfBackupNow.Click
        SelfBackup.doSelfBackupUI(Me.tbSelfBackupPath.Text)
    End Sub

    ''' <summary>
    ''' Restores from the folder shown in the text box, which may differ from the saved
    ''' SelfBackupFolder.
    ''' </summary>
    Private Sub bSelfRestoreNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSelfRestoreNow.Click
        SelfBackup.doSelfRestore(Me.tbSelfBackupPath.Text)
    End Sub

End Class
