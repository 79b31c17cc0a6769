' Shared helpers read or change the read-only attribute of a file given by path. A missing file
' reads as not read-only, and a change to it reports False.
Imports System.IO

Public Class File

    ''' <summary>
    ''' Returns False both for a writable file and for a path with no file.
    ''' </summary>
    Public Shared Function IsReadOnly(ByVal aFilePath As String) As Boolean
        Dim lFileInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(aFilePath)
        If lFileInfo.Exists Then
            Return (lFileInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly
        End If
        Return False
    End Function

    ''' <summary>
    ''' Writes the attributes only when the current state differs from the requested one; any
    ''' existing file returns True, even if nothing changed.
    ''' </summary>
    Public Shared Function SetReadOnly(ByVal aFilePath As String, ByVal aSetReadOnly As Boolean) As Boolean
        Dim lFileInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(aFilePath)

        If lFileInfo.Exists Then
            Dim lIsReadOnly As Boolean = (lFileInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly
            If aSetReadOnly And Not lIsReadOnly Then
                lFileInfo.Attributes = lFileInfo.Attributes Or FileAttributes.ReadOnly
            ElseIf Not aSetReadOnly And lIsReadOnly Then
                lFileInfo.Attributes = lFileInfo.Attributes And Not FileAttributes.ReadOnly
            End If
            Return True
        End If
        Return False
    End Function

End Class
