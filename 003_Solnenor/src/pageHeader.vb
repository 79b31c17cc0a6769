''' <summary>
''' A header strip that shows a title or message with an icon in a toolstrip label, plus an optional
''' reload button that raises doReload for the hosting form to handle. Error and warning messages
''' use icons from pageHeaderImages and restart a countdown of gFadeCycles ticks of fadeTimer. Help
''' and plain messages set that countdown to zero. setMessage puts back the icon last passed to
''' setImage, so call setImage first when a plain message needs its own icon.
''' </summary>
Public Class pageHeader

    ' EVENTS
    Public Event doReload()

    Public Sub showReload()
        tsbReload.Visible = True
    End Sub

  
    Public Sub hideReload()
        tsbReload.Visible = False
    End Sub

    ''' <summary>
    ''' The last image passed to setImage; setMessage reapplies it. The error, warning and help
    ''' setters show their icons from pageHeaderImages.
    ''' </summary>
    Dim gImage As Image

    Public Sub setErrorImage()
        tsLabel.Image = pageHeaderImages.Images("Error.ico")
    End Sub
    Public Sub setWarnImage()
        tsLabel.Image = pageHeaderImages.Images("Warning.ico")
    End Sub
    Public Sub setHelpImage()
        tsLabel.Image = pageHeaderImages.Images("Help.ico")
    End Sub
    Public Sub setImage(ByVal aImage As Image)
        gImage = aImage
        tsLabel.Image = gImage
    End Sub
    Public Sub setErrorMessage(ByVal aMessage As String)
        setErrorImage()
        tsLabel.Text = aMessage
        enableFading()
    End Sub
    Public Sub setHelpMessage(ByVal aMessage As String)
        setHelpImage()
        tsLabel.Text = aMessage
        disableFading()
    End Sub
    Public Sub setWarnMessage(ByVal aMessage As String)
        setWarnImage()
        tsLabel.Text = aMessage
        enableFading()
    End Sub
    ''' <summary>
    ''' If setImage was never called, gImage is Nothing and the message shows without an icon.
    ''' </summary>
    Public Sub setMessage(ByVal aMessage As String)
        setImage(gImage)
        tsLabel.Text = aMessage
        disableFading()
    End Sub
    Public Property title() As String
        Get
            Return tsLabel.Text
        End Get
        Set(ByVal value As String)
            tsLabel.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Setting this does not update gImage, so the next setMessage replaces this icon with the one
    ''' from setImage.
    ''' </summary>
    Public Property image() As Image
        Get
            Return tsLabel.Image
        End Get
        Set(ByVal value As Image)
            tsLabel.Image = value
        End Set
    End Property
    Private Sub enableFading()
        ' Every error or warning restarts the count at 10, even while an earlier count is still
        ' running.
        gRemainingFadeCycles = gFadeCycles
        fadeTimer.Enabled = True
    End Sub
    Private Sub disableFading()
        gRemainingFadeCycles = 0

    End Sub

    Private Const gFadeCycles As Integer = 10
    Private gRemainingFadeCycles As Integer

    Private Sub fadeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fadeTimer.Tick
        ' Each tick lowers the count by one, so ten ticks after an error it reaches 0.
        gRemainingFadeCycles -= 1
    End Sub

    Private Sub pageHeader_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tsMenu.BackColor = Color.White
        tsMenu.Padding = System.Windows.Forms.Padding.Empty

        tsMenu.Renderer = New FlatToolStripRenderer
        tsMenu.Top = 0
        ' The control is 2 pixels taller than the toolstrip, the extra space sitting above it.
        tsMenu.Height = 26 'Browse
        Me.Height = 28  'Browse + Add 2 Top
        Me.BackColor = Color.Transparent
        pBack.BackColor = Color.DarkGray


    End Sub

    Private Sub tsbReload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbReload.Click
        RaiseEvent doReload()
    End Sub

End Class
