''' <summary>
''' Orders filters by their ToString text, which is a folder's path or a mask's name. With reverse
''' set, higher strings come first.
''' </summary>
Public Class TaskFilterComparer : Implements IComparer
    Private gReverseFactor As Integer = 1

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim x2 As String = x.ToString()
        Dim y2 As String = y.ToString()

        ' Since "*" and "?" sort in reverse alphabetical order, and since we also are 
        ' comparing complete path names, I need to make sure that the file seperator 
        ' character ("\") and the directory seperator character (".") is sorted above these
        ' non-alphanumeric characters.  This can be done by substituting these characters 
        ' with a character that falls higher up the sorting order.

        x2 = x2.Replace("*", Chr(9))
        ' Codes 9 to 12 lie below every printable character. In reversed order a letter therefore
        ' comes before "*" or "?" at the same position, and "\docs\sub\" comes before "\docs\".
        x2 = x2.Replace("?", Chr(10))
        x2 = x2.Replace(".", Chr(11))
        x2 = x2.Replace("\", Chr(12))

        y2 = y2.Replace("*", Chr(9))
        y2 = y2.Replace("?", Chr(10))
        y2 = y2.Replace(".", Chr(11))
        y2 = y2.Replace("\", Chr(12))
        ' Now do the compare

        If (x2.TrimEnd("\"c) > y2.TrimEnd("\"c)) Then
            Compare = 1 * gReverseFactor
            Exit Function
        End If
        ' Returns 0 only for equal strings. Otherwise the result is 1 or -1 times the factor.
        If (x2 = y2) Then
            Compare = 0
            Exit Function
        End If
        Compare = -1 * gReverseFactor
    End Function

    Public Sub New(ByVal reverse As Boolean)
        If (reverse) Then gReverseFactor = -1
    End Sub
End Class
