''' <summary>
''' Holds a name, label and description, and shows itself as its label text.
''' </summary>
Public Class TaskGroup
  Public name As String = ""
  Public label As String = ""
  ''' <summary>
  ''' The constructor leaves this empty; callers assign it separately.
  ''' </summary>
  Public description As String = ""
  Public Sub New(ByVal aName As String, ByVal aLabel As String)
    name = aName
    label = aLabel
  End Sub
  ''' <summary>
  ''' Returns the label rather than the type name when converted to text.
  ''' </summary>
  Public Overrides Function ToString() As String
    Return label
  End Function
End Class
