''' <summary>
''' Pairs a Panel with an arbitrary object, both held in public fields.
''' </summary>
Public Class ErrorObject

	Public panel As Panel
	Public obj As Object


	Public Sub New(ByVal aPanel As Panel, ByVal aObject As Object)
		panel = aPanel
		obj = aObject
	End Sub

End Class
