''' <summary>
''' Base form that keeps one request object of any type, stored with setRequestObject and read back
''' with getRequestObject, and offers an empty overridable initialize for derived forms.
''' </summary>
Public Class RequestForm
    Inherits Form

    Private gObject As Object = Nothing

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Public Sub setRequestObject(ByVal aObject As Object)
        gObject = aObject
    End Sub
    Public Function getRequestObject() As Object
        Return gObject
    End Function

    Public Overridable Sub initialize()
    End Sub

    Private Sub RequestForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
