''' <summary>
''' Told at start-up that another copy runs: Retry (DialogResult.Retry) goes on with this start,
''' Cancel ends it.
''' </summary>
Public Class AlreadyStarted

    Public Sub New(ByVal aAppName As String)
        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = aAppName
        Me.pbWarning.Image = My.Resources.warning
        Me.lbMessage.Text = aAppName & " is already running." & vbCrLf & vbCrLf & _
            "Close the running copy and choose Retry to start, or choose Cancel to keep the running copy."
    End Sub

End Class
