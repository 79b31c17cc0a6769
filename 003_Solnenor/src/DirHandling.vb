''' <summary>
''' Holds a path together with a display label, derived from the path's last segment, and two flags
''' that callers set; ToString returns that label, and DirHandling declares no members.
''' </summary>
Public Class DirHandling
End Class
Public Class DirData
    ''' <summary>
    ''' Setting path later does not recompute the label, because only the constructor derives it.
    ''' </summary>
    Public Property path() As String
        Get
            Return gPath
        End Get
        Set(ByVal value As String)
            gPath = value
        End Set
    End Property

    Public Property label() As String
        Get
            Return gLabel
        End Get
        Set(ByVal value As String)
            gLabel = value
        End Set
    End Property

    Public Property prepared() As Boolean
        Get
            Return gPrepared
        End Get
        Set(ByVal value As Boolean)
            gPrepared = value
        End Set
    End Property

    Public Property touched() As Boolean
        Get
            Return gTouched
        End Get
        Set(ByVal value As Boolean)
            gTouched = value
        End Set
    End Property

    Private gData As Object

    Private gLabel As String = ""
    Private gPath As String = ""
    Private gPrepared As Boolean = False
    Private gTouched As Boolean = False

    ''' <summary>
    ''' For example, "C:\data\logs" gives the label "logs", while "C:\data\" ends in a separator and
    ''' gives an empty name, so the label falls back to the whole path.
    ''' </summary>
    Public Sub New(ByVal aPath As String)

        Me.gPath = aPath
        Me.gLabel = System.IO.Path.GetFileName(Me.gPath)
        If Me.gLabel Is Nothing Then
            Me.gLabel = Me.gPath
        Else
            If Me.gLabel.Length = 0 Then
                Me.gLabel = Me.gPath
            End If
        End If
    End Sub
    ''' <summary>
    ''' Because ToString returns the label, changing label changes how the object is displayed.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.gLabel
    End Function
End Class
