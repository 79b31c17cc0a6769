' FileRestorer on a backup that NetResource itself wrote in a temp folder.
Public Class RestoreTests
    Implements IDisposable

    ''' <summary>
    ''' A GUID gives each test instance its own temp root, holding both the source folder and the
    ''' backup target.
    ''' </summary>
    Private ReadOnly gTmp As String = Path.Combine(Path.GetTempPath(), "restoretest_" & Guid.NewGuid.ToString("N"))
    Private ReadOnly gSrc As String = Path.Combine(gTmp, "src")

    ''' <summary>
    ''' Deletes the whole temp root, including backups, after each test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(gTmp, True)
    End Sub

    ''' <summary>
    ''' Builds a task whose NetResource target uses the source folder as skipPath, so stored paths
    ''' are taken relative to gSrc. Versioning keeps up to five versions.
    ''' </summary>
    Private Function newTask(ByVal aTarget As String, ByVal aPreserve As Boolean) As TaskConfiguration
        Dim lConfig As New TaskConfiguration("restoretest.xml")
        lConfig.target = New NetResource
        lConfig.Name = "RestoreTest"
        lConfig.SourcePath = gSrc
        lConfig.target.skipPath = gSrc
        lConfig.TargetPath = aTarget
        lConfig.PreserveDirStruct = aPreserve
        lConfig.target.doVersioning = True
        lConfig.target.nrOfVersions = 5
        Return lConfig
    End Function

    ''' <summary>
    ''' Writes the text, backdates the file's write time by aAge hours, then uploads it and requires
    ''' the processed result. The backdating gives each copy a known age, which isSourceNewer
    ''' compares later. The path is returned so the caller can keep it.
    ''' </summary>
    Private Function backup(ByVal aConfig As TaskConfiguration, ByVal aFile As String, ByVal aText As String, ByVal aAge As Integer) As String
        Directory.CreateDirectory(Path.GetDirectoryName(aFile))
        IO.File.WriteAllText(aFile, aText)
        IO.File.SetLastWriteTime(aFile, Now.AddHours(-aAge))
        Assert.Equal(Enums.BackupResult.processed, aConfig.target.doUpload(aFile))
        Return aFile
    End Function

    Private Function results(ByVal aRestorer As FileRestorer) As ListView
        ' Finds the results list anywhere in the form's control tree and takes the first match. If
        ' no such control exists, indexing the empty result throws.
        Return aRestorer.Controls.Find("lvResults", True)(0)
    End Function

    <Fact>
    Public Sub SearchFindsVersionsAndRestoreBringsThemBack()
        ' The target path ends with a separator. The directory structure is preserved.
        Dim lConfig As TaskConfiguration = newTask(Path.Combine(gTmp, "bk") & Path.DirectorySeparatorChar, True)
        Dim lFile As String = Path.Combine(gSrc, "sub", "report.txt")
        ' report.txt is backed up twice, 3 hours old as v1 and then 2 hours old as v2, so it has a
        ' current copy and one older version. other.dat must not appear in report searches.
        backup(lConfig, lFile, "v1", 3)
        backup(lConfig, lFile, "v2", 2)
        backup(lConfig, Path.Combine(gSrc, "other.dat"), "x", 1)

        Dim lRestorer As New FileRestorer
        lRestorer.showSearchPage(lConfig)
        ' The upper-case "*.TXT" must still match report.txt's current copy and its version,
        ' giving 2 items.
        lRestorer.search("*.TXT")
        Dim lList As ListView = results(lRestorer)
        Assert.Equal(2, lList.Items.Count)
        ' A plain name part matches the same two entries.
        lRestorer.search("report")
        Assert.Equal(2, lList.Items.Count)
        ' Column 1 of the first row marks the current copy. Column 2 holds the source path the
        ' entry restores to.
        Assert.StartsWith("current", lList.Items(0).SubItems(1).Text)
        Assert.Equal(lFile, lList.Items(1).SubItems(2).Text)

        ' A deleted source file comes back from the current copy.
        IO.File.Delete(lFile)
        ' Checking the row selects it for restore(). Only checked rows are restored.
        lList.Items(0).Checked = True
        lRestorer.restore()
        Assert.Equal("v2", IO.File.ReadAllText(lFile))
        ' The notification ends with the task name, a colon and the count of restored files.
        Assert.Contains(NotificationManager.getLastMessages.ToArray, Function(m) m.ToString.EndsWith("RestoreTest:1 file(s) restored."))

        ' An older version restores its content over a source older than that version.
        IO.File.SetLastWriteTime(lFile, Now.AddHours(-4))
        ' Column 3 holds the stored version that isSourceNewer compares against the source.
        Dim lVersion As String = lList.Items(1).SubItems(3).Text
        ' The source is backdated 4 hours, which is older than v1 (written 3 hours ago), so
        ' restoring needs no question.
        Assert.False(lRestorer.isSourceNewer(lVersion, lFile))
        lList.Items(1).Checked = True
        lRestorer.restore()
        Assert.Equal("v1", IO.File.ReadAllText(lFile))

        ' Overwriting a source written after the backup copy is asked first.
        IO.File.SetLastWriteTime(lFile, Now)
        Assert.True(lRestorer.isSourceNewer(lVersion, lFile))
    End Sub

    <Fact>
    Public Sub PlaceholderFoldersAndFlatStructureMapBack()
        ' The target folder contains the %Year placeholder, and the structure is flat. The
        ' restorer must still map the stored copy back to sub/a.txt under the source.
        Dim lConfig As TaskConfiguration = newTask(Path.Combine(gTmp, "bk", "%Year") & Path.DirectorySeparatorChar, False)
        Dim lFile As String = backup(lConfig, Path.Combine(gSrc, "sub", "a.txt"), "a", 1)
        ' The source file is deleted before searching, so the restore itself must recreate the
        ' file and its sub folder.
        IO.File.Delete(lFile)

        Dim lRestorer As New FileRestorer
        lRestorer.showSearchPage(lConfig)
        lRestorer.search("a.txt")
        Dim lList As ListView = results(lRestorer)
        ' One upload gives only the current copy, so a single row is expected.
        Assert.Equal(1, lList.Items.Count)
        lList.Items(0).Checked = True
        lRestorer.restore()
        Assert.Equal("a", IO.File.ReadAllText(lFile))
    End Sub
End Class
