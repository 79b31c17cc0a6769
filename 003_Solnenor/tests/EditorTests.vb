' Drives the task editor, the filter list and the task group list through their controls and
' private handlers, as a user would, and checks the error tree, the notifications and the files
' that are left behind. Private handlers are reached by reflection through invoke. Typed input
' goes through typeInto so that every partial text raises the change handlers. The errors helper
' flattens the editor's error tree into plain strings. Tests that save a task create its folders
' and the config path first, and remove the config, filter and backlog files and folders in a
' Finally block, so a failed assertion leaves nothing behind.
Imports System.Reflection

' The task editor and the task group list, driven through their controls.
Public Class EditorTests

    ''' <summary>Key by key, as a user types.</summary>
    Private Shared Sub typeInto(ByVal aBox As TextBox, ByVal aText As String)
        ' Clearing first means the loop always starts from an empty box. Each pass then sets a
        ' prefix one character longer, so "Alpha" arrives as "A", "Al", "Alp", "Alph" and "Alpha",
        ' and every change handler sees each step.
        aBox.Text = ""
        For lLength As Integer = 1 To aText.Length
            aBox.Text = aText.Substring(0, lLength)
        Next
    End Sub

    ''' <summary>
    ''' Only the second level of the tree is collected: the texts of the top-level nodes are left
    ''' out, and the texts of their children are returned in tree order. An empty tree gives an
    ''' empty list.
    ''' </summary>
    Private Shared Function errors(ByVal aEditor As TaskConfigurator) As List(Of String)
        Dim lErrors As New List(Of String)
        For Each lNode As TreeNode In aEditor.tvErrors.Nodes
            For Each lEntry As TreeNode In lNode.Nodes
                lErrors.Add(lEntry.Text)
            Next
        Next
        Return lErrors
    End Function

    ''' <summary>
    ''' The overload is chosen from the runtime types of the arguments, so no argument may be
    ''' Nothing, because Type.GetTypeArray rejects null elements. Only private instance methods are
    ''' searched; if no match is found, GetMethod returns Nothing and the Invoke call throws.
    ''' </summary>
    Private Shared Sub invoke(ByVal aTarget As Object, ByVal aMethod As String, ParamArray aArguments() As Object)
        aTarget.GetType.GetMethod(aMethod, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, Type.GetTypeArray(aArguments), Nothing).Invoke(aTarget, aArguments)
    End Sub

    <Fact>
    Public Sub EditorAsksBeforeValidateTargetGoesOffAndRechecksAnEditedDelay()
        Dim lEditor As New TaskConfigurator()
        lEditor.initialize(WorkSpace.initMode.Create)
        ' Answering No to the security warning must leave the box ticked, which the line after
        ' this block checks.
        Using lBoxes As New DialogAnswerer(DialogResult.No)
            lEditor.cbValidateTarget.Checked = False
            Assert.Contains("Security warning", lBoxes.WaitFor(1))
        End Using
        Assert.True(lEditor.cbValidateTarget.Checked)

        ' "2.5" fails because it is not a whole number.
        lEditor.tbBackupDelay.Text = "2.5"
        Assert.Contains("The backup delay must be an integer value!", errors(lEditor))
        ' 99999999999 is a whole number but lies beyond Int32's maximum of 2147483647, so it must
        ' get the same integer message.
        lEditor.tbBackupDelay.Text = "99999999999"
        Assert.Contains("The backup delay must be an integer value!", errors(lEditor))

        ' a task saved with it off asks the trust question once it is ticked in the task's editor
        Dim lTask As String = "Validate " & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim lRoot As String = Path.Combine(Path.GetTempPath(), lTask)
        ' The validation marker the task writes into its target folder. It is deleted after the
        ' first save, so its presence at the end proves the second save wrote it after the trust
        ' question.
        Dim lMarker As String = Path.Combine(lRoot & "-tgt", App.getValidationName(lTask))
        Directory.CreateDirectory(lRoot)
        Directory.CreateDirectory(App.getConfigPath)
        Try
            lEditor.tbBackupDelay.Text = "3"
            lEditor.tbTaskName.Text = lTask
            lEditor.tbSourcePath.Text = lRoot
            lEditor.tbTargetPath.Text = lRoot & "-tgt"
            Using lBoxes As New DialogAnswerer(DialogResult.Yes)
                ' The drive type detector can tick or untick the box when it finishes, so the test
                ' waits for it to go idle; a change made earlier could be overwritten.
                Assert.True(TestHost.waitFor(Function() Not lEditor.bgwDriveTypeDetector.IsBusy))
                lEditor.cbValidateTarget.Checked = False
            End Using
            Using lBoxes As New DialogAnswerer(DialogResult.No)
                ' Save is answered No to whatever box it shows, and must still report success.
                Assert.True(lEditor.save(True))
            End Using
            IO.File.Delete(lMarker)
            Using lSpaces As New WorkSpaceManager
                ' The Edit-mode editor loads the task the manager has selected, so the freshly
                ' saved task is selected first.
                lSpaces.gTaskManager.setSelectedTask(New FileChangeMonitorV2(App.getConfigName(lTask)))
                Dim lEdit As New TaskConfigurator()
                lEdit.initialize(WorkSpace.initMode.Edit)
                ' The same wait as above, so the detector cannot change the box after it has been
                ' ticked.
                Assert.True(TestHost.waitFor(Function() Not lEdit.bgwDriveTypeDetector.IsBusy))
                lEdit.cbValidateTarget.Checked = True
                Using lBoxes As New DialogAnswerer(DialogResult.Yes)
                    Assert.True(lEdit.save(True))
                    Assert.Contains("Do you trust this", String.Join(vbLf, lBoxes.Texts))
                End Using
            End Using
            Assert.True(IO.File.Exists(lMarker))
        Finally
            ' Cleanup runs even when an assertion fails: the config, the filter and every folder
            ' the test or the save created.
            IO.File.Delete(App.getConfigFile(lTask))
            IO.File.Delete(App.getFilterFile(lTask))
            For Each lFolder As String In {App.getBackLogPath(lTask), lRoot, lRoot & "-tgt"}
                If Directory.Exists(lFolder) Then Directory.Delete(lFolder, True)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub TargetBesideTheSourceIsNoSubfolderOfIt()
        Dim lEditor As New TaskConfigurator()
        lEditor.initialize(WorkSpace.initMode.Create)
        ' off already, so the drive check that each path starts (a fixed disk turns it off) asks nothing
        Using lBoxes As New DialogAnswerer(DialogResult.Yes)
            ' Answered Yes, the warning turns validation off, so the drive checks started by the
            ' path changes below show no box.
            lEditor.cbValidateTarget.Checked = False
            Assert.Contains("Security warning", lBoxes.WaitFor(1))
        End Using
        ' "data" and "data2" share a string prefix, so a plain prefix test would wrongly call
        ' "data2" a subfolder; Path.Combine(lSource, "2") is a real child and must be reported.
        Dim lSource As String = Path.Combine(Path.GetTempPath(), "data")
        lEditor.tbSourcePath.Text = lSource
        lEditor.tbTargetPath.Text = lSource & "2"
        ' The test relies on each verifyTask call refilling the error tree, so the second check
        ' sees only the result for the new target.
        lEditor.verifyTask(TaskConfigurator.ValidateMode.save)
        Assert.DoesNotContain("Target can not be subdirectory of source!", errors(lEditor))
        lEditor.tbTargetPath.Text = Path.Combine(lSource, "2")
        lEditor.verifyTask(TaskConfigurator.ValidateMode.save)
        Assert.Contains("Target can not be subdirectory of source!", errors(lEditor))
    End Sub

    ''' <summary>
    ''' The masks of the folder list as they are stored on its node; a row is edited as the list
    ''' reports an ended label edit.
    ''' </summary>
    <Fact>
    Public Sub FilterListAddsRenamesAndDeletesTheMasksOfItsFolder()
        ' The source folder ends in "data" and gets a subfolder also named "data". The filter
        ' file's "data" entry must bind to that child node, not to the root, which the second
        ' assertion after loading checks.
        Dim lSource As String = Path.Combine(Path.GetTempPath(), "filterlist-" & Guid.NewGuid.ToString("N"), "data")
        Dim lTask As String = "FilterList " & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' the subfolder has the name of its parent
        Directory.CreateDirectory(Path.Combine(lSource, "data", "old"))
        Directory.CreateDirectory(App.getConfigPath)
        ' The entry with an empty name stands for the source folder itself; the "data" entry
        ' stands for its subfolder.
        IO.File.WriteAllText(App.getFilterFile(lTask), "<filter><directory><name></name><include>*.*</include></directory>" &
                             "<directory><name>data</name><include>*.doc</include></directory></filter>")
        Try
            Using lForm As New Form, lFilters As New FilterConfigurator
                lForm.Controls.Add(lFilters)
                lForm.Show()
                ' before a folder is loaded only the designer's sample rows are listed
                lFilters.lvDirIncMasks.Items(0).Selected = True
                invoke(lFilters, "deleteIncludeMask")
                lFilters.initialize(True)
                ' The source path and the task name are set before loadFilters, which reads the
                ' filter file and folder tree they name.
                lFilters.sourcePath = lSource
                lFilters.taskName = lTask
                lFilters.loadFilters(True)
                Dim lRoot As DirTreeNode = lFilters.DirTree1.Nodes(0)
                Assert.Equal({"*.*"}, lRoot.includeMasks.ToArray)
                Assert.Equal({"*.doc"}, DirectCast(lRoot.Nodes(0), DirTreeNode).includeMasks.ToArray)

                For Each lList As ListView In {lFilters.lvDirIncMasks, lFilters.lvDirExcMasks}
                    ' The kind picks the handler names: "Include" gives addIncludeMask,
                    ' deleteIncludeMask and, through its first three letters,
                    ' lvDirIncMasks_AfterLabelEdit; "Exclude" gives the Exc counterparts.
                    Dim lKind As String = If(lList Is lFilters.lvDirIncMasks, "Include", "Exclude")
                    Dim lMasks As Func(Of Object()) = Function() If(lList Is lFilters.lvDirIncMasks, lRoot.includeMasks, lRoot.excludeMasks).ToArray
                    invoke(lFilters, "add" & lKind & "Mask")
                    ' The add handler appends its row at the end, so the last item is the one to
                    ' edit.
                    Dim lRow As ListViewItem = lList.Items(lList.Items.Count - 1)
                    invoke(lFilters, "lvDir" & lKind.Substring(0, 3) & "Masks_AfterLabelEdit", lList, New LabelEditEventArgs(lRow.Index, "*.txt"))
                    ' The second edit on the same row must replace "*.txt" rather than add a mask,
                    ' so afterwards only "*.log" is present.
                    invoke(lFilters, "lvDir" & lKind.Substring(0, 3) & "Masks_AfterLabelEdit", lList, New LabelEditEventArgs(lRow.Index, "*.log"))
                    Assert.Contains("*.log", lMasks())
                    Assert.DoesNotContain("*.txt", lMasks())
                    ' Only this row is selected, so the delete removes just its mask.
                    lList.SelectedItems.Clear()
                    lRow.Selected = True
                    invoke(lFilters, "delete" & lKind & "Mask")
                    Assert.DoesNotContain("*.log", lMasks())
                Next

                ' the masks of a subfolder and of its own subfolder come back on their folders
                Dim lSub As DirTreeNode = DirectCast(lRoot.Nodes(0), DirTreeNode)
                ' A mask with a plus sign and parentheses is stored on the subfolder, and "*.bak"
                ' on the subfolder's own child.
                lSub.addExcludeMask("secret+(1).txt", False)
                DirectCast(lSub.Nodes(0), DirTreeNode).addExcludeMask("*.bak", False)
                lFilters.saveFilters(lTask)
                ' Reloading rebuilds the tree from the saved file, so the checks below read what
                ' was written, not the nodes edited above.
                lFilters.loadFilters(True)
                ' Saving must not add a second folder entry under the root.
                Assert.Equal(1, lFilters.DirTree1.Nodes(0).Nodes.Count)
                lSub = DirectCast(lFilters.DirTree1.Nodes(0).Nodes(0), DirTreeNode)
                Assert.Equal({"secret+(1).txt"}, lSub.excludeMasks.ToArray)
                Assert.Equal({"*.bak"}, DirectCast(lSub.Nodes(0), DirTreeNode).excludeMasks.ToArray)

                ' a right click on empty space leaves no folder selected; the last row still goes
                lFilters.DirTree1.SelectedNode = Nothing
                lFilters.lvDirIncMasks.Items(0).Selected = True
                invoke(lFilters, "deleteIncludeMask")
                Assert.Equal(0, lFilters.lvDirIncMasks.Items.Count)
            End Using
        Finally
            ' Deleting the parent of the source removes the whole random filterlist folder with
            ' its nested data folders.
            IO.File.Delete(App.getFilterFile(lTask))
            Directory.Delete(Path.GetDirectoryName(lSource), True)
        End Try
    End Sub

    <Fact>
    Public Sub NewGroupCannotTakeTheNameOfAnotherGroup()
        ' shown, as on its tab: the list selects only once it is on screen
        Using lForm As New Form
            Dim lGroups As New TaskGroupManager
            lForm.Controls.Add(lGroups)
            lForm.Show()
            lGroups.initialize(WorkSpace.initMode.Edit)
            Dim lNew As MethodInfo = GetType(TaskGroupManager).GetMethod("tsbNewTask_Click", BindingFlags.Instance Or BindingFlags.NonPublic)
            ' Each call adds a new group row, which the following typeInto names through the name
            ' box.
            lNew.Invoke(lGroups, {Nothing, EventArgs.Empty})
            typeInto(lGroups.tbGroupName, "Alpha")
            lNew.Invoke(lGroups, {Nothing, EventArgs.Empty})
            ' Earlier notifications are cleared so the assertion below sees only those raised by
            ' the duplicate name.
            NotificationManager.getLastMessages().Clear()
            ' "alpha" differs from the existing "Alpha" only in case and must still be refused:
            ' the row does not take the name and a notification says so.
            typeInto(lGroups.tbGroupName, "alpha")
            Assert.NotEqual("alpha", lGroups.lvGroups.SelectedItems(0).Text)
            Assert.Contains(NotificationManager.getLastMessages().ToArray(), Function(m) CStr(m).Contains("This group already exists!"))
            ' The same row then accepts a name no other group has.
            typeInto(lGroups.tbGroupName, "Beta")
            Assert.Equal("Beta", lGroups.lvGroups.SelectedItems(0).Text)
        End Using
    End Sub
End Class
