' Defines a DirectoryNotFoundException subtype whose message names the invalid source directory.
Imports System.IO

Public Class SourceNotFound
    Inherits DirectoryNotFoundException

    Public Sub New(ByVal aDirectory As String)
        MyBase.New("The source directory name " & aDirectory & " is invalid.")
    End Sub

End Class
