''' <summary>
''' Joins every entry of the passed ArrayList, each followed by CRLF, into tbBadDirs, then blocks in
''' a modal ShowDialog until the close button closes the form.
''' </summary>
Public Class BadDirDialog
    Public Sub showBadDirs(ByVal pBadDirs As ArrayList)
        Dim gBadDirList As String
        Dim item As String
        gBadDirList = ""
        For Each item In pBadDirs
            gBadDirList = gBadDirList & item & vbCrLf
        Next
        tbBadDirs.Text = gBadDirList
        ShowDialog()
    End Sub

    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        Me.Close()
    End Sub
End Class
