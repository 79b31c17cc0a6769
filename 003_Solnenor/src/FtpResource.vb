' Implements an FTP storage target for backups: upload copies a local file to a path under
' basePath, creating missing remote folders first, and with versioning on writes a versioned name
' and then prunes older copies through removeVersions. One client in gFtp is created by connect
' and reused by the other members, so connect must succeed before uploads, listings or directory
' calls, which otherwise return notprocessed or throw. testConnection works with its own
' short-lived client and reports through a message box.
Imports MyFTP

Public Class FtpResource
    Inherits IOResource

    ''' <summary>
    ''' Stays Nothing until the first connect and is then kept across reconnects; isConnected treats
    ''' Nothing as disconnected.
    ''' </summary>
    Private gFtp As FTP = Nothing

    ''' <summary>
    ''' Uses a separate client built from the arguments rather than the instance settings, so gFtp
    ''' is left alone; any exception yields False after the failure message.
    ''' </summary>
    Public Overrides Function testConnection(ByVal pRemoteAddress As String, ByVal pRemotePort As Integer, ByVal pRemoteUser As String, ByVal pRemotePassWord As String) As Boolean
        Try
            Dim vFtp As New MyFTP.FTP(pRemoteAddress, pRemotePort, pRemoteUser, pRemotePassWord)
            vFtp.Connect()
            vFtp.Disconnect()
            MsgBox("Connection test successful", MsgBoxStyle.Information, App.getDisplayName & " - Connection test")
        Catch vEx As Exception
            MsgBox("Connection test failed: " & vEx.Message, MsgBoxStyle.Critical, App.getDisplayName & " - Connection test")
            Return False
        End Try
        Return True
    End Function

    Protected Overrides Function testAvailability() As Boolean
        Return True
    End Function

    Public Overrides Function connect() As Boolean
        Try
            ' Address and user are required and the password may be empty; exceptions raised here
            ' land in the Catch below, which sets lastError and returns False.
            If remoteAddress Is Nothing Or remoteAddress = "" Then
                Throw New ArgumentException("Remote address not set!")
            ElseIf user Is Nothing Or user = "" Then
                Throw New ArgumentException("Remote user not set!")
            End If
            If gFtp Is Nothing Then
                gFtp = New FTP
            End If
            ' A port of 0 counts as unset and is replaced by 21; the default is written back to
            ' the port property.
            If port = 0 Then
                port = 21
            End If
            gFtp.Connect(remoteAddress, port, user, passWord)
            ' The result comes from the client's own connection state rather than from Connect
            ' having returned.
            Return Me.isConnected()
        Catch vEx As Exception
            lastError = vEx.Message
            NotificationManager.NotifyWarning("Ftp", "Could not connect to " & remoteAddress & ": " & vEx.Message, False)
            ErrorHandler.GetInstance.WriteToErrorLog("Could not connect to " & remoteAddress, vEx, "Ftp connection failed", True)
            Return False
        End Try
    End Function

    Public Overrides Function isConnected() As Boolean
        If gFtp Is Nothing OrElse Not gFtp.IsConnected Then Return False
        Return True
    End Function

    Public Overrides Function disconnect() As Boolean
        If Me.isConnected Then gFtp.Disconnect()
        Return Not Me.isConnected
    End Function

    ''' <summary>
    ''' Without aForceConnect a lost connection is left as it is; with it, one reconnect is tried
    ''' and the NOOP is sent only if that worked. NOOP failures are ignored.
    ''' </summary>
    Public Overrides Sub doKeepAlive(aForceConnect As Boolean)
        If Not Me.isConnected Then
            If aForceConnect Then
                Call Me.connect()
            Else
                Exit Sub
            End If
        End If
        If Me.isConnected Then
            Try
                Call gFtp.Noop()
            Catch vEx As Exception
                '## No handling
            End Try
        End If
    End Sub

    Protected Overrides Function upload(ByVal pFullPath As String) As Enums.BackupResult
        If Not Me.isConnected Then Return Enums.BackupResult.notprocessed
        Dim vFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(pFullPath)
        If Not vFileInfo.Exists Then Return Enums.BackupResult.notfound

        Dim vTargetDir As String = Me.basePath
        Dim vTargetFileName As String = Me.targetFileName(pFullPath)

        vTargetDir = vTargetDir.Replace("\", "/")
        vTargetFileName = vTargetFileName.Replace("\", "/")
        Dim vTargetFullPath As String = vTargetFileName
        If (Me.gDoVersioning) Then vTargetFullPath = Me.getVersionedTargetName(vTargetFileName)

        ' Path.GetDirectoryName gives backslashes on Windows, e.g. "a/b/f.txt" becomes "a\b", so
        ' makeDir converts it back to "a/b".
        Me.makeDir(IO.Path.GetDirectoryName(vTargetFullPath))
        gFtp.OpenUpload(pFullPath, vTargetFullPath, False)
        ' The transfer runs in chunks while DoUpload returns a positive value; progress is
        ' BytesTotal*100/FileSize, e.g. 512 of 2048 bytes gives 25, and delayKeepAlive is called
        ' after each chunk.
        While gFtp.DoUpload > 0
            Dim vProg As Integer = CInt((gFtp.BytesTotal * 100) / gFtp.FileSize)
            Me.setUploadProgress(vProg)
            Me.delayKeepAlive()
        End While
        ' Pruning takes the unversioned name, since removeVersions lists the name_*ext siblings of
        ' it.
        If (Me.gDoVersioning) Then Me.removeOldVersions(vTargetFileName)

        Return Enums.BackupResult.processed
    End Function

    Protected Overrides Function download(pFullPath As String) As Enums.BackupResult
        Return Enums.BackupResult.notprocessed
    End Function

    Protected Overrides Function remove(ByVal pFullPath As String) As Enums.BackupResult
        ' get structure of directories
        Dim vDir As String = IO.Path.GetDirectoryName(pFullPath)
        ' Rebuilds the remote folder from the local path: "C:\data\x\f.txt" with basePath "/bk/"
        ' gives "/bk/C\data\x", which existsDir turns into "/bk/C/data/x".
        Dim vRoot As String = IO.Path.GetPathRoot(vDir)
        vDir = Mid(vDir, vRoot.Length + 1)
        vRoot = vRoot.Replace(":", "")
        vDir = vDir.TrimStart(gTrimPathSepArr)
        vDir = vDir.TrimEnd(gTrimPathSepArr)
        Dim vPath As String = Me.basePath & vRoot & vDir
        If Not Me.existsDir(vPath) Then
            Return Enums.BackupResult.notfound
        End If
        Dim vSourceFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(pFullPath)
        Dim vTargetPath As String = vPath & CType(gPathSep, String) & vSourceFileInfo.Name
        Return Me.removeAllVersions(vTargetPath)
    End Function

    ''' <summary>
    ''' A direct change into the whole path is tried first; only if that fails does it walk down
    ''' from "/" creating each segment, so a relative path ends up rooted at "/". A 550 reply to
    ''' MakeDir is taken as an existing folder and the walk goes on; any other code is rethrown. The
    ''' working directory is left at the target.
    ''' </summary>
    Public Overrides Function makeDir(ByVal pFullPath As String) As Boolean
        If Not Me.isConnected Then Throw New AccessViolationException("Not connected to resource!")
        pFullPath = pFullPath.Replace("\", "/")
        Dim vDirArr() As String = pFullPath.TrimStart(New Char() {"/"c}).Split(New Char() {"/"c})
        Try
            gFtp.ChangeDir(pFullPath)
        Catch vEx As Exception
            gFtp.ChangeDir("/")
            For Each vDir As String In vDirArr
                Try
                    gFtp.MakeDir(vDir)
                Catch vExInner As Exception
                    If gFtp.ResponseCode <> 550 Then
                        Throw vExInner
                    End If
                End Try
                gFtp.ChangeDir(vDir)
            Next
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Probes by changing into the folder, so on success the working directory moves there; 550
    ''' means missing, other failures propagate.
    ''' </summary>
    Public Overrides Function existsDir(ByVal pFullPath As String) As Boolean
        If Not Me.isConnected Then Throw New AccessViolationException("Not connected to resource!")
        Dim vRes As Boolean = False
        pFullPath = pFullPath.Replace("\", "/")
        Try
            gFtp.ChangeDir(pFullPath)
            vRes = True
        Catch ex As Exception
            If gFtp.ResponseCode = 550 Then
                vRes = False
            Else
                Throw ex
            End If
        End Try
        Return vRes
    End Function

    ''' <summary>
    ''' Each listing line is cut to the text after its last space, taking the name as the last
    ''' column; a line with no space after its first character is kept whole. With aDir Nothing the
    ''' mask is used alone.
    ''' </summary>
    Public Overloads Overrides Function getFiles(ByVal aDir As String, ByVal aFileMask As String) As ArrayList
        If Not Me.isConnected Then Throw New AccessViolationException("Not connected to resource!")

        Dim vFileName As String
        Dim vFileMask As String = aDir & "/" & aFileMask
        If aDir Is Nothing Then vFileMask = aFileMask
        Dim vList As ArrayList = gFtp.List(vFileMask)
        Dim vRes As New ArrayList(vList.Count)
        For Each vEntry As String In vList
            vFileName = vEntry
            Dim vIndex As Integer = vEntry.LastIndexOf(" ")
            If vIndex > 0 Then vFileName = vEntry.Substring(vIndex + 1)
            vRes.Add(vFileName)
        Next
        Return vRes
    End Function

    Public Sub deleteFile(ByVal aFileName As String)
        If Not Me.isConnected Then Throw New AccessViolationException("Not connected to resource!")
        gFtp.RemoveFile(aFileName)
    End Sub

    ''' <summary>
    ''' Splits at the last dot, so "log.tar.gz" is matched as "log.tar_*.gz". Entries are deleted in
    ''' the order the server lists them until aVersionsToKeep remain, e.g. 5 listed with 3 kept
    ''' deletes the first 2; the result is processed only if something was deleted.
    ''' </summary>
    Protected Overrides Function removeVersions(ByVal aTargetName As String, ByVal aVersionsToKeep As Integer) As Enums.BackupResult
        Dim vRes As Enums.BackupResult = Enums.BackupResult.notfound
        Dim vDir As String = IO.Path.GetDirectoryName(aTargetName)
        If Not vDir Is Nothing Then vDir = vDir.Replace("\", "/")
        Dim vFile As String = IO.Path.GetFileName(aTargetName)
        Dim vIndex As Integer = vFile.LastIndexOf(".")
        Dim vFilePre As String = vFile
        Dim vFileExt As String = ""
        If vIndex >= 0 Then
            vFilePre = vFile.Substring(0, vIndex)
            vFileExt = vFile.Substring(vIndex)
        End If
        Dim vListing As String = vFilePre & "_*" & vFileExt
        Dim vList As ArrayList = Me.getFiles(vDir, vListing)
        Dim vCount As Long = vList.Count
        If vCount > aVersionsToKeep Then
            For Each vFil As String In vList
                Me.deleteFile(vDir & "/" & vFil)
                vCount -= 1
                vRes = Enums.BackupResult.processed
                If vCount <= aVersionsToKeep Then Exit For
            Next
        End If
        Return vRes
    End Function

End Class
