''' <summary>
''' Settings > Messages: the history of notifications kept by NotificationManager, newest first.
''' </summary>
Public Class MessageManager
    Inherits WorkSpace

    ''' <summary>
    ''' Fills the list from the history as it stands now; later messages show on the next open.
    ''' </summary>
    Public Overrides Function initialize(ByVal initMode As WorkSpace.initMode) As Boolean
        ' A copy, because other threads keep adding to the history.
        Dim lMessages() As Object = NotificationManager.getLastMessages().ToArray()
        Array.Reverse(lMessages)
        Me.lbMessages.BeginUpdate()
        Me.lbMessages.Items.Clear()
        Me.lbMessages.Items.AddRange(lMessages)
        Me.lbMessages.EndUpdate()
        Me.phMessages.title = "Messages (" & lMessages.Length & ")"
        Return True
    End Function

    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        WorkSpaceManager.getInstance.CloseMessages()
    End Sub

End Class
