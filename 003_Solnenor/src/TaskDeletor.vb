' Confirms and deletes one task in its own workspace tab. initialize captures the task selected in
' the task manager and shows its name, paths and description. The delete button then removes that
' captured task and closes the tab.
Imports Solnenor.App

Public Class TaskDeletor
    Inherits WorkSpace
    Private gConfig As TaskConfiguration
    Private gTask As FileChangeMonitorV2

    Public Property config() As TaskConfiguration
        Get
            Return gConfig
        End Get
        Set(ByVal value As TaskConfiguration)
            gConfig = value
        End Set
    End Property

    Public Overrides Function initialize(ByVal initMode As WorkSpace.initMode) As Boolean
        ' Without a selected task, the user is warned and False is returned, and no fields are
        ' filled.
        If WorkSpaceManager.getInstance.gTaskManager.selectedTask Is Nothing Then
            MsgBox("First select a task to delete.", MsgBoxStyle.Exclamation, getDisplayName)
            Return False
        End If

        ' The task is held from open time, so a later change in the list's selection does not
        ' change what is deleted.
        gTask = WorkSpaceManager.getInstance.gTaskManager.selectedTask
        config = gTask.config
        lbTaskName.Text = config.Name
        lbSourcePath.Text = config.SourcePath
        lbTargetPath.Text = config.TargetPath
        lbDescription.Text = config.Description
        phDeletor.setMessage("About to delete task " & lbTaskName.Text)

        Return True
    End Function

    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        ' DeleteTask acts on the task manager's current selection, so the task this tab was opened
        ' for is selected for it, and the list's own selection is given back afterwards.
        Dim lManager As TaskManager = WorkSpaceManager.getInstance.gTaskManager
        Dim lSelected As FileChangeMonitorV2 = lManager.selectedTask
        lManager.setSelectedTask(gTask)
        lManager.DeleteTask(False)
        ' When the earlier selection was this task itself, no restore is made.
        If lSelected IsNot gTask Then lManager.setSelectedTask(lSelected)
        WorkSpaceManager.getInstance.CloseTask(Me.Parent.Name)
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        WorkSpaceManager.getInstance.CloseTask(Me.Parent.Name)
    End Sub
End Class
