Imports System.Reflection

' The task editor and the task group list, driven through their controls.
Public Class EditorTests

    ''' <summary>Key by key, as a user types.</summary>
    Private Shared Sub typeInto(ByVal aBox As TextBox, ByVal aText As String)
        aBox.Text = ""
        For lLength As Integer = 1 To aText.Length
            aBox.Text = aText.Substring(0, lLength)
        Next
    End Sub

    <Fact>
    Public Sub EditorAsksBeforeValidateTargetGoesOffAndRechecksAnEditedDelay()
        Dim lEditor As New TaskConfigurator()
        lEditor.initialize(WorkSpace.initMode.Create)
        Using lBoxes As New DialogAnswerer(DialogResult.No)
            lEditor.cbValidateTarget.Checked = False
            Assert.Contains("Security warning", lBoxes.WaitFor(1))
        End Using
        Assert.True(lEditor.cbValidateTarget.Checked)

        lEditor.tbBackupDelay.Text = "2.5"
        Dim lErrors As New List(Of String)
        For Each lNode As TreeNode In lEditor.tvErrors.Nodes
            For Each lEntry As TreeNode In lNode.Nodes
                lErrors.Add(lEntry.Text)
            Next
        Next
        Assert.Contains("The backup delay must be an integer value!", lErrors)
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
            lNew.Invoke(lGroups, {Nothing, EventArgs.Empty})
            typeInto(lGroups.tbGroupName, "Alpha")
            lNew.Invoke(lGroups, {Nothing, EventArgs.Empty})
            NotificationManager.getLastMessages().Clear()
            typeInto(lGroups.tbGroupName, "alpha")
            Assert.NotEqual("alpha", lGroups.lvGroups.SelectedItems(0).Text)
            Assert.Contains(NotificationManager.getLastMessages().ToArray(), Function(m) CStr(m).Contains("This group already exists!"))
            typeInto(lGroups.tbGroupName, "Beta")
            Assert.Equal("Beta", lGroups.lvGroups.SelectedItems(0).Text)
        End Using
    End Sub
End Class
