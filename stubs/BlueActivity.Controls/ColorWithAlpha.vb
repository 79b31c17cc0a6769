' Stand-in for ColorWithAlpha from an outside control library that no registry serves:
' the designers of TaskManager, pageHeader and TaskConfigurator create it and set
' Alpha, Color and Parent, which is all it holds.
Public Class ColorWithAlpha
    Inherits System.ComponentModel.Component

    Public Property Alpha As Integer = 255
    Public Property Color As System.Drawing.Color
    Public Property Parent As System.Windows.Forms.Control
End Class
