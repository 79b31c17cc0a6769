''' <summary>
''' Splash screen the application framework shows while the main window loads, when the
''' "show_splashscreen" property is set.
''' </summary>
Public NotInheritable Class SolnenorSplash

    Private Sub SolnenorSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.pbLogo.Image = My.Resources.SolnenorLogo
        Me.lbAppName.Text = App.getAppFullName
        Me.lbRelease.Text = App.getReleaseLabel
    End Sub

End Class
