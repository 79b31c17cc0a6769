''' <summary>
''' The restore page of TaskInfo. A search by name or mask lists the backed-up files of a task with
''' their versions, and restore copies the checked ones back to the place they were backed up from.
''' Only a target reached by path (NetResource) can be read back; an FTP target has no restore.
''' </summary>
Public Class FileRestorer

    Private gConfig As TaskConfiguration = Nothing
    Private gRestoreButton As Button = Nothing
    Private gShowingResults As Boolean = False
    Private gAbortSearch As Boolean = False
    Private Shared gPathSep As Char = IO.Path.DirectorySeparatorChar
    ''' <summary>
    ''' The placeholders IOResource.parsePath expands; each stands for one run of characters in a
    ''' folder name.
    ''' </summary>
    Private Const cPlaceholders As String = "%Year|%Month|%Week|%Day|%User|%DDD|%ddd|%dd|%MM|%mm"

    Public Property config() As TaskConfiguration
        Get
            Return gConfig
        End Get
        Set(ByVal value As TaskConfiguration)
            gConfig = value
        End Set
    End Property

    ''' <summary>
    ''' TaskInfo's own button. It is set in TaskInfo's Load, after the first showSearchPage, so the
    ''' setter applies the current page to it.
    ''' </summary>
    Public Property restoreButton() As Button
        Get
            Return gRestoreButton
        End Get
        Set(ByVal value As Button)
            gRestoreButton = value
            showRestoreButton()
        End Set
    End Property

    Private Sub showRestoreButton()
        If gRestoreButton IsNot Nothing Then gRestoreButton.Visible = gShowingResults And lvResults.Items.Count > 0
    End Sub

    Private Function isFtp() As Boolean
        Return TypeOf gConfig.target Is FtpResource
    End Function

    ''' <summary>
    ''' Source paths, oldest first; the newest is listed on top.
    ''' </summary>
    Public Sub loadRecentFiles(ByVal aFiles As IEnumerable)
        lbRecentFiles.Items.Clear()
        If aFiles Is Nothing Then Exit Sub
        For Each lFile As String In aFiles
            If lbRecentFiles.Items.Contains(lFile) Then lbRecentFiles.Items.Remove(lFile)
            lbRecentFiles.Items.Insert(0, lFile)
        Next
    End Sub

    Public Sub showSearchPage(ByVal aConfig As TaskConfiguration)
        gConfig = aConfig
        gAbortSearch = True
        gShowingResults = False
        lvResults.Items.Clear()
        pnResults.Visible = False
        pnSearch.Visible = True

        tbSearch.Enabled = Not isFtp()
        btSearch.Enabled = Not isFtp()
        If isFtp() Then
            lbSearchInfo.Text = "Restore is not available for FTP targets."
        Else
            lbSearchInfo.Text = ""
        End If
        showRestoreButton()
    End Sub

    Public Sub cancelResults()
        showSearchPage(gConfig)
    End Sub

    ''' <summary>
    ''' A name without * or ? finds every backed-up file whose name contains it. Versions match by
    ''' the name they restore under.
    ''' </summary>
    Public Sub search(ByVal aMask As String)
        gAbortSearch = False
        gShowingResults = True
        pnSearch.Visible = False
        pnResults.Visible = True
        lvResults.Items.Clear()
        showRestoreButton()
        lbResults.Text = "Searching..."
        Application.DoEvents()

        Dim lMask As String = aMask.Trim
        If lMask.IndexOfAny("*?".ToCharArray) < 0 Then lMask = "*" & lMask & "*"
        ' Like treats [ and # as patterns; in a file mask they are plain characters.
        lMask = LCase(lMask).Replace("[", "[[]").Replace("#", "[#]")

        Dim lFound As New SortedList
        Dim lCount As Integer = 0
        For Each lFolder As String In getBackupFolders()
            If Not IO.Directory.Exists(lFolder) Then Continue For
            Dim lDirs As New Hashtable
            Dim lFiles As New Hashtable
            fileUtils.FilesMod.CreateFileList(lFolder, "*", lDirs, lFiles, True)
            For Each lFile As String In lFiles.Keys
                lCount += 1
                If lCount = 50 Then
                    lCount = 0
                    Application.DoEvents()
                End If
                If gAbortSearch Then Exit Sub
                addResult(lFolder, lFile, lMask, lFound)
            Next
        Next

        lvResults.BeginUpdate()
        For Each lItem As ListViewItem In lFound.Values
            lvResults.Items.Add(lItem)
        Next
        lvResults.EndUpdate()

        If lvResults.Items.Count = 0 Then
            lbResults.Text = "No backed up files match '" & aMask & "'."
        Else
            lbResults.Text = lvResults.Items.Count & " backed up file(s) found. Check the ones to restore and click Restore."
        End If
        showRestoreButton()
    End Sub

    ''' <summary>
    ''' The folders basePath stands for. Each placeholder matches any folder name, so every
    ''' expansion that exists is searched (e.g. all months for "E:\Backup\%Year\%Month\").
    ''' </summary>
    Private Function getBackupFolders() As ArrayList
        Dim lFolders As New ArrayList
        Dim lRaw As String = gConfig.target.rawBasePath
        Dim lIx As Integer = lRaw.IndexOf("%")
        If lIx < 0 Then
            lFolders.Add(lRaw)
            Return lFolders
        End If

        lIx = lRaw.LastIndexOf(gPathSep, lIx)
        lFolders.Add(lRaw.Substring(0, lIx + 1))
        For Each lPart As String In lRaw.Substring(lIx + 1).Split(gPathSep)
            If lPart = "" Then Continue For
            Dim lMask As String = System.Text.RegularExpressions.Regex.Replace(lPart, cPlaceholders, "*")
            Dim lNext As New ArrayList
            For Each lFolder As String In lFolders
                If IO.Directory.Exists(lFolder) Then
                    For Each lDir As String In IO.Directory.GetDirectories(lFolder, lMask)
                        lNext.Add(lDir & gPathSep)
                    Next
                End If
            Next
            lFolders = lNext
        Next
        Return lFolders
    End Function

    ''' <summary>
    ''' NetResource keeps older copies as name_yyyyMMddHHmmss.ext; such a copy restores under the
    ''' name without its 15-character stamp.
    ''' </summary>
    Private Sub addResult(ByVal aFolder As String, ByVal aFile As String, ByVal aMask As String, ByVal aFound As SortedList)
        Dim lName As String = IO.Path.GetFileName(aFile)
        Dim lDot As Integer = lName.LastIndexOf(".")
        If lDot < 0 Then lDot = lName.Length
        Dim lVersion As Date
        Dim lIsVersion As Boolean = lDot > 15 AndAlso lName(lDot - 15) = "_" AndAlso _
            Date.TryParseExact(lName.Substring(lDot - 14, 14), "yyyyMMddHHmmss", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, lVersion)
        If lIsVersion Then lName = lName.Remove(lDot - 15, 15)

        If Not (LCase(lName) Like aMask) Or lName = App.getValidationName(gConfig.Name) Then Exit Sub
        Dim lSource As String = sourceFileOf(aFolder, IO.Path.GetDirectoryName(aFile), lName)
        If lSource Is Nothing Then Exit Sub

        Dim lItem As New ListViewItem(lName)
        Dim lOrder As String = "0"
        If lIsVersion Then
            lItem.SubItems.Add(lVersion.ToString)
            ' Newest version first, after the current copy.
            lOrder = "1" & (99999999999999L - CLng(lVersion.ToString("yyyyMMddHHmmss"))).ToString("D14")
        Else
            lItem.SubItems.Add("current (" & IO.File.GetLastWriteTime(aFile).ToString & ")")
        End If
        lItem.SubItems.Add(lSource)
        lItem.SubItems.Add(aFile)
        lItem.Tag = New String() {aFile, lSource}
        aFound(lSource & vbTab & lOrder & vbTab & aFile) = lItem
    End Sub

    ''' <summary>
    ''' The inverse of IOResource.targetDirectory. With the folder structure preserved, the first
    ''' folder below basePath is the drive letter without ":" (on Unix the folders start at the
    ''' root, and a longer first folder is a UNC server); otherwise the folders lie below skipPath.
    ''' </summary>
    Private Function sourceFileOf(ByVal aFolder As String, ByVal aTargetDir As String, ByVal aName As String) As String
        Dim lRest As String = Mid(aTargetDir, aFolder.Length + 1).Trim(gPathSep)
        If Not gConfig.target.preserveDirStruct Then Return IO.Path.Combine(gConfig.target.skipPath, lRest, aName)
        If lRest = "" Then Return Nothing
        If IO.Path.VolumeSeparatorChar = gPathSep Then Return IO.Path.Combine(gPathSep & lRest, aName)
        If lRest.Length = 1 OrElse lRest(1) = gPathSep Then Return IO.Path.Combine(lRest(0) & ":" & gPathSep & Mid(lRest, 3), aName)
        Return IO.Path.Combine(gPathSep & gPathSep & lRest, aName)
    End Function

    ''' <summary>
    ''' True when the file at the source path was written after the backup copy. Two seconds of
    ''' slack cover file systems that keep coarser times, so restoring an unchanged file asks
    ''' nothing.
    ''' </summary>
    Public Function isSourceNewer(ByVal aBackupFile As String, ByVal aSourceFile As String) As Boolean
        Return IO.File.Exists(aSourceFile) AndAlso _
            IO.File.GetLastWriteTimeUtc(aSourceFile) > IO.File.GetLastWriteTimeUtc(aBackupFile).AddSeconds(2)
    End Function

    Public Sub restore()
        If isFtp() Then
            NotificationManager.NotifyWarning(gConfig.Name, "Restore is not available for FTP targets.", False)
            Exit Sub
        End If
        If lvResults.CheckedItems.Count = 0 Then
            lbResults.Text = "Check the file(s) you want to restore first."
            Exit Sub
        End If

        Dim lItems As New ArrayList(lvResults.CheckedItems)
        Dim lRestored As Integer = 0
        Dim lFailed As Integer = 0
        For Each lItem As ListViewItem In lItems
            Dim lPaths() As String = lItem.Tag
            If isSourceNewer(lPaths(0), lPaths(1)) Then
                If MsgBox("The file " & lPaths(1) & " is newer than the backup copy (" & lItem.SubItems(1).Text & ")." & vbCrLf & vbCrLf & _
                          "Do you want to overwrite it?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, App.getDisplayName & " - Restore") <> MsgBoxResult.Yes Then Continue For
            End If
            Try
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(lPaths(1)))
                IO.File.Copy(lPaths(0), lPaths(1), True)
                lItem.Checked = False
                lRestored += 1
            Catch e As Exception
                lFailed += 1
                NotificationManager.NotifyError(gConfig.Name, "Could not restore " & lPaths(1) & ": " & e.Message, False)
            End Try
        Next

        lbResults.Text = lRestored & " file(s) restored, " & lFailed & " failed."
        NotificationManager.NotifyInfo(gConfig.Name, lRestored & " file(s) restored.", False)
    End Sub

    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        search(tbSearch.Text)
    End Sub

    Private Sub tbSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbSearch.KeyDown
        If e.KeyCode = Keys.Enter And btSearch.Enabled Then search(tbSearch.Text)
    End Sub

    Private Sub lbRecentFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbRecentFiles.DoubleClick
        If lbRecentFiles.SelectedItem Is Nothing Or Not btSearch.Enabled Then Exit Sub
        tbSearch.Text = IO.Path.GetFileName(lbRecentFiles.SelectedItem.ToString)
        search(tbSearch.Text)
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        cancelResults()
    End Sub
End Class
