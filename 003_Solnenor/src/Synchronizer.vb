' Records one owner per key in a shared table; getLock on a key that is already held throws,
' naming the current owner.
Imports System.Collections
Public Class Synchronizer
    Private Shared synclocks As New Hashtable(100)
    Public Shared Sub getLock(ByVal aKey As String, ByVal aProcess As String)
        If synclocks.Contains(aKey) Then
            Throw New Exception("Lock on " & aKey & " owned by " & synclocks.Item(aKey).ToString())
        End If
        synclocks.Add(aKey, aProcess)
    End Sub

End Class
