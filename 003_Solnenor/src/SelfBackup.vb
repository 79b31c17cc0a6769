' Keeps a copy of the application's data folder in a user-chosen backup folder and copies it back
' on request. Automatic backups run on a background thread that re-invokes the same copy routine
' used for manual backups. The SelfBackupNeeded setting decides whether an automatic attempt is
' due: success clears it, and any failure sets it again. The backup and restore paths both resolve
' the target folder the same way, then hand source and target to one copy routine that works in
' either direction.
Imports System.IO
Public Class SelfBackup

    ''' <summary>
    ''' Holds the last background backup thread so that a later call can see whether it is still
    ''' alive.
    ''' </summary>
    Shared tBackupThread As Threading.Thread
    ''' <summary>
    ''' Message of the last failure already shown, so a repeated identical error does not warn
    ''' again; success resets it to Nothing.
    ''' </summary>
    Shared lastFailureReason As String = Nothing

    ''' <summary>
    ''' True only when the folder setting is non-empty; whether that folder exists is not checked.
    ''' </summary>
    Public Shared Function isConfigured() As Boolean
        Return Not String.IsNullOrEmpty(My.Settings.SelfBackupFolder)
    End Function

    Public Shared Sub trySelfBackup(Optional ByVal aForce As Boolean = False)
        ' A backup thread that is still alive, running or waiting, keeps a second one from starting.
        If Not tBackupThread Is Nothing AndAlso tBackupThread.IsAlive Then
            If aForce Then
                NotificationManager.NotifyWarning("Solnenor! Backup", "Self restore is already running, please wait...", False)
            End If
        Else
            ' Without aForce a thread starts only when an earlier run failed or a backup was
            ' marked as needed, so routine calls do nothing while the flag is clear.
            If aForce Or My.Settings.SelfBackupNeeded Then
                tBackupThread = New Threading.Thread(AddressOf doSelfBackup)
                tBackupThread.IsBackground = True
                tBackupThread.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the caller's thread; on failure the warning has already come from doSelfBackup, so
    ''' only success is reported here.
    ''' </summary>
    Public Shared Sub doSelfBackupUI(Optional ByVal aSelfBackupFolder As String = Nothing)
        If doSelfBackup(aSelfBackupFolder, False) Then
            NotificationManager.NotifyInfo("Solnenor! Backup", "Self backup succesfully executed.", False)
        End If
    End Sub

    Private Shared Function doSelfBackup(Optional ByVal aSelfBackupFolder As String = Nothing, Optional ByVal aSilent As Boolean = True) As Boolean
        Try
            ' An explicit folder argument overrides the saved setting for this call only.
            Dim selfBackupFolder As String = getSelfBackupFolder(aSelfBackupFolder)
            If Not String.IsNullOrEmpty(selfBackupFolder) Then
                doBackup(App.getAppDataPath(), selfBackupFolder)
                My.Settings.SelfBackupNeeded = False
                lastFailureReason = Nothing
                Return True
            Else
                ' Setting the flag makes the next trySelfBackup retry once a folder has been
                ' configured.
                My.Settings.SelfBackupNeeded = True
                NotificationManager.NotifyWarning("Solnenor! Backup", "No folder specified to make a self-backup," & vbCrLf & _
                                            "please specify the path in the Settings.", False)
                Return False
            End If
        Catch ex As Exception
            ' For example, two failures in a row with the same message show one warning, while a
            ' different message warns again.
            If lastFailureReason Is Nothing OrElse Not lastFailureReason.Equals(ex.Message) Then
                lastFailureReason = ex.Message
                NotificationManager.NotifyWarning("Solnenor! Backup", "Could not perform self-backup: " & ex.Message & vbCrLf & _
                                                    "Another attempt will be made later.", False)
            End If
            My.Settings.SelfBackupNeeded = True
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Copies in the reverse direction to doSelfBackup and leaves the SelfBackupNeeded flag
    ''' untouched; errors are shown every time.
    ''' </summary>
    Public Shared Sub doSelfRestore(Optional ByVal aSelfBackupFolder As String = Nothing)
        Try
            Dim selfBackupFolder As String = getSelfBackupFolder(aSelfBackupFolder)
            If Not String.IsNullOrEmpty(selfBackupFolder) Then
                doBackup(selfBackupFolder, App.getAppDataPath())
                NotificationManager.NotifyInfo("Solnenor! Backup", "Configuration succesfully restored.", False)
            Else
                NotificationManager.NotifyWarning("Solnenor! Backup", "No folder specified to restore the configuration from," & vbCrLf & _
                                                    "please specify the path in the Settings.", False)
            End If
        Catch ex As Exception
            NotificationManager.NotifyWarning("Solnenor! Backup", "Could not restore the configuration: " & ex.Message, False)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the chosen path or Nothing on cancel and leaves saving the setting to the caller;
    ''' the first open form is used as owner, so at least one form must be open.
    ''' </summary>
    Public Shared Function chooseSelfBackupFolder() As String
        Dim dialog As New FolderBrowserDialog()
        dialog.SelectedPath = My.Settings.SelfBackupFolder
        dialog.Description = "Please specify the folder where you want to backup the configuration of Solnenor! Backup."
        If dialog.ShowDialog(My.Application.OpenForms(0)) = Windows.Forms.DialogResult.OK Then
            Return dialog.SelectedPath
        End If
        Return Nothing
    End Function
    Private Shared Function getSelfBackupFolder(Optional ByVal aSelfBackupFolder As String = Nothing) As String
        Dim selfBackupFolder As String
        If String.IsNullOrEmpty(aSelfBackupFolder) Then
            selfBackupFolder = My.Settings.SelfBackupFolder
        Else
            selfBackupFolder = aSelfBackupFolder
        End If
        If String.IsNullOrEmpty(selfBackupFolder) Then
            Return Nothing
        End If
        ' Backups go into a subfolder named after the application, e.g. folder "D:\Backup" and
        ' name "App" give "D:\Backup\App settings".
        Return IO.Path.Combine(selfBackupFolder, App.getAppName() & " settings")
    End Function
    ''' <summary>
    ''' The argument order sets the direction, so restore passes the backup folder as the source.
    ''' Each target folder is emptied first so files removed at the source do not linger. A missing
    ''' source subfolder leaves its target as it is, and a source without the settings file is refused
    ''' before anything is deleted.
    ''' </summary>
    Private Shared Sub doBackup(ByVal aSourcePath As String, ByVal aTargetPath As String)
        ' Only the file name of the property file is looked for, directly inside the source
        ' folder.
        If Not IO.File.Exists(IO.Path.Combine(aSourcePath, IO.Path.GetFileName(App.getAppPropertyFile()))) Then Throw New FileNotFoundException("No saved configuration in " & aSourcePath)
        If Not Directory.Exists(aTargetPath) Then
            Directory.CreateDirectory(aTargetPath)
        End If
        deleteFiles(aTargetPath)
        copyFiles(aSourcePath, aTargetPath)

        ' The config and groups folders are created in the target even when the source lacks them,
        ' so both always exist after a run.
        Dim targetConfigPath As String = IO.Path.Combine(aTargetPath, "config")
        If Not Directory.Exists(targetConfigPath) Then
            Directory.CreateDirectory(targetConfigPath)
        End If
        If Directory.Exists(IO.Path.Combine(aSourcePath, "config")) Then deleteFiles(targetConfigPath)
        copyFiles(IO.Path.Combine(aSourcePath, "config"), targetConfigPath)

        Dim targetGroupsPath As String = IO.Path.Combine(aTargetPath, "groups")
        If Not Directory.Exists(targetGroupsPath) Then
            Directory.CreateDirectory(targetGroupsPath)
        End If
        If Directory.Exists(IO.Path.Combine(aSourcePath, "groups")) Then deleteFiles(targetGroupsPath)
        copyFiles(IO.Path.Combine(aSourcePath, "groups"), targetGroupsPath)
    End Sub
    ''' <summary>
    ''' Copies only the files directly in the folder, overwriting any with the same name; subfolders
    ''' are skipped, and a missing source is silently ignored.
    ''' </summary>
    Private Shared Sub copyFiles(ByVal sourceFolder As String, ByVal targetFolder As String)
        If Not Directory.Exists(sourceFolder) Then Exit Sub
        For Each file As String In Directory.GetFileSystemEntries(sourceFolder)
            If Not System.IO.Directory.Exists(file) Then
                IO.File.Copy(file, IO.Path.Combine(targetFolder, IO.Path.GetFileName(file)), True)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Removes only files at the top level and leaves subfolders alone; the folder must exist,
    ''' which doBackup ensures before calling.
    ''' </summary>
    Private Shared Sub deleteFiles(ByVal folder As String)
        For Each file As String In Directory.GetFileSystemEntries(folder)
            If Not System.IO.Directory.Exists(file) Then
                IO.File.Delete(file)
            End If
        Next
    End Sub
End Class
