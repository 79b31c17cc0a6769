' Confirms and deletes the task currently selected in the task manager, showing its name, paths
' and description before the user commits.
Imports Solnenor.App

Public Class TaskDeletor
    Inherits WorkSpace
    Private gConfig As TaskConfiguration

    Public Property config() As TaskConfiguration
        Get
            Return gConfig
        End Get
        Set(ByVal value As TaskConfiguration)
            gConfig = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False, after a warning, when no task is selected; otherwise copies the selected
    ''' task's configuration into the labels.
    ''' </summary>
    Public Overrides Function initialize(ByVal initMode As WorkSpace.initMode) As Boolean
        If WorkSpaceManager.getInstance.gTaskManager.selectedTask Is Nothing Then
            MsgBox("First select a task to delete.", MsgBoxStyle.Exclamation, getDisplayName)
            Return False
        End If

        config = WorkSpaceManager.getInstance.gTaskManager.selectedTask.config
        lbTaskName.Text = config.Name
        lbSourcePath.Text = config.SourcePath
        lbTargetPath.Text = config.TargetPath
        lbDescription.Text = config.Description
        phDeletor.setMessage("About to delete task " & lbTaskName.Text)

        Return True
    End Function

    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        ' Deletes through the task manager's current selection, not through config, then closes
        ' this workspace.
        WorkSpaceManager.getInstance.gTaskManager.DeleteTask(False)
        WorkSpaceManager.getInstance.CloseTask(Me.Parent.Name)
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        WorkSpaceManager.getInstance.CloseTask(Me.Parent.Name)
    End Sub
End Class
