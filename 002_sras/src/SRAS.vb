''' <summary>
''' Empty class with no members; the startup handler does all the work.
''' </summary>
Public Class SRAS
End Class
