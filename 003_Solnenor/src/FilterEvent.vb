''' <summary>
''' Defines an event type constructed from a text label and a 32-bit integer value.
''' </summary>
Public Class FilterEvent

    Public Sub New(ByVal aLabel As String, ByVal aValue As Int32)

    End Sub

End Class
