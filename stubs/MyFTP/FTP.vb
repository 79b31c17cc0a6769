' A small stand-in for the outside FTP client library MyFTP, which the project used and which no
' package registry serves. It holds only the members the callers use and hands the FTP work to
' FluentFTP. Paths are those of a normal FTP session: relative ones start at the folder last
' entered with ChangeDir.
Public Class FTP

    Private gHost As String
    Private gPort As Integer = 21
    Private gUser As String
    Private gPassword As String
    Private gClient As FtpClient = Nothing
    Private gLocal As FileStream = Nothing
    Private gRemote As Stream = Nothing

    ' The reply code of the last refused command, e.g. 550.
    Public Property ResponseCode As Integer = 0
    ' Bytes of the current upload sent so far, and the size of the local file.
    Public Property BytesTotal As Long = 0
    Public Property FileSize As Long = 0

    Public Sub New()
    End Sub

    Public Sub New(ByVal host As String, ByVal port As Integer, ByVal user As String, ByVal password As String)
        gHost = host
        gPort = port
        gUser = user
        gPassword = password
    End Sub

    Public Sub Connect(ByVal host As String, ByVal port As Integer, ByVal user As String, ByVal password As String)
        gHost = host
        gPort = port
        gUser = user
        gPassword = password
        Connect()
    End Sub

    ' Opens the connection and logs in; a refused login or an unreachable server throws.
    Public Sub Connect()
        If gClient IsNot Nothing Then gClient.Dispose()
        gClient = New FtpClient(gHost, gUser, gPassword, gPort)
        gClient.Connect()
    End Sub

    Public Sub Disconnect()
        If gClient IsNot Nothing Then gClient.Disconnect()
    End Sub

    Public ReadOnly Property IsConnected As Boolean
        Get
            Return gClient IsNot Nothing AndAlso gClient.IsConnected
        End Get
    End Property

    Public Sub Noop()
        Send("NOOP")
    End Sub

    Public Sub ChangeDir(ByVal path As String)
        Try
            gClient.SetWorkingDirectory(path)
        Catch ex As FtpCommandException
            ResponseCode = CInt(ex.CompletionCode)
            Throw
        End Try
    End Sub

    Public Sub MakeDir(ByVal name As String)
        Send("MKD " & name)
    End Sub

    Public Sub RemoveFile(ByVal name As String)
        Send("DELE " & name)
    End Sub

    ' Returns the raw listing lines of the files matching mask ("dir/name_*.ext" or "name_*.ext").
    ' The folder is listed whole and filtered here, as some servers refuse wildcards in LIST.
    Public Function List(ByVal mask As String) As ArrayList
        Dim vDir As String = ""
        Dim vIndex As Integer = mask.LastIndexOf("/")
        If vIndex >= 0 Then
            vDir = mask.Substring(0, vIndex + 1)
            mask = mask.Substring(vIndex + 1)
        End If
        Dim vPattern As String = "^" & Regex.Escape(mask).Replace("\*", ".*").Replace("\?", ".") & "$"
        Dim vRes As New ArrayList
        ' Listed by name, as most servers list a folder.
        For Each vItem As FtpListItem In gClient.GetListing(vDir, FtpListOption.ForceList).OrderBy(Function(i) i.Name, StringComparer.Ordinal)
            If vItem.Type = FtpObjectType.File AndAlso Regex.IsMatch(vItem.Name, vPattern) Then vRes.Add(vItem.Input)
        Next
        Return vRes
    End Function

    ' Starts storing localPath as remotePath; pResume appends to what the server already holds.
    Public Sub OpenUpload(ByVal localPath As String, ByVal remotePath As String, ByVal pResume As Boolean)
        gLocal = New FileStream(localPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        FileSize = gLocal.Length
        BytesTotal = 0
        Try
            If pResume Then BytesTotal = Math.Max(gClient.GetFileSize(remotePath, 0), 0)
            If BytesTotal > 0 Then
                gLocal.Seek(BytesTotal, SeekOrigin.Begin)
                gRemote = gClient.OpenAppend(remotePath, FtpDataType.Binary, False)
            Else
                gRemote = gClient.OpenWrite(remotePath, FtpDataType.Binary, False)
            End If
        Catch ex As Exception
            gLocal.Close()
            Throw
        End Try
    End Sub

    ' Sends one block and returns its size; once the file is sent, closes the transfer, reads the
    ' server's final reply and returns 0.
    Public Function DoUpload() As Integer
        Dim vBuffer(32767) As Byte
        Dim vCount As Integer = gLocal.Read(vBuffer, 0, vBuffer.Length)
        If vCount > 0 Then
            gRemote.Write(vBuffer, 0, vCount)
            BytesTotal += vCount
            Return vCount
        End If
        gLocal.Close()
        gRemote.Close()
        Dim vReply As FtpReply = gClient.GetReply()
        If Not vReply.Success Then
            ResponseCode = CInt(vReply.Code)
            Throw New Exception("Upload failed: " & vReply.ErrorMessage)
        End If
        Return 0
    End Function

    ' Sends a command and throws when the server refuses it.
    Private Sub Send(ByVal command As String)
        Dim vReply As FtpReply = gClient.Execute(command)
        If Not vReply.Success Then
            ResponseCode = CInt(vReply.Code)
            Throw New Exception(command.Split(" "c)(0) & " failed: " & vReply.Code & " " & vReply.ErrorMessage)
        End If
    End Sub

End Class
