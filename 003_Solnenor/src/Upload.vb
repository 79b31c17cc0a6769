' Posts a text value to an "upload.asp" endpoint in a folder named after the entry assembly and
' reports an UploadStatus. upload builds the address and calls AutoUploadInt once without the
' default proxy, then, if that throws, once with it. A failed retry is logged, shown in a message
' box unless Silent, and returned as Failure. AutoUploadInt builds a form-encoded POST, postThis
' writes the body, and the reply is read and discarded.
Imports System.Reflection
Imports System.Net
Imports System.IO

Friend Module Upload

    Public Enum UploadStatus
        Unknown = 0
        Success = 1
        Failure = 2
    End Enum


    Public Function upload(ByVal RemotePath As String, ByVal Data As String, Optional ByVal Silent As Boolean = True) As UploadStatus
        Dim sfile As String = "upload.asp"

        Dim name As String = Assembly.GetEntryAssembly().GetName().Name

        ' RemotePath is joined as it stands, so it must end with a slash; "base/" plus "MyApp"
        ' gives "base/MyApp/".
        Dim RemoteUri As String = RemotePath & name & "/"
        Dim status As UploadStatus = UploadStatus.Unknown

        Try
            Try
                status = AutoUploadInt(RemoteUri, sfile, Data, False)
            Catch ex As Exception
                status = AutoUploadInt(RemoteUri, sfile, Data, True)
            End Try
        Catch ex As Exception
            ErrorHandler.GetInstance().WriteToLog("could not upload: " & ex.Message)
            ErrorHandler.GetInstance().WriteToErrorLog("could not upload: " & ex.Message, ex, App.getAppFullName(), True)
            If Not Silent Then
                MsgBox("There was a problem uploading data." & vbCr & ex.Message & vbCr & vbCr & "Please go to www.support-portal.example/support" & vbCr & "or contact support@support-portal.example", MsgBoxStyle.Critical)
            End If
            status = UploadStatus.Failure
        End Try

        Return status
    End Function

    Private Function AutoUploadInt(ByVal RemoteUri As String, ByVal sfile As String, ByVal data As String, ByVal useDefaultProxy As Boolean) As UploadStatus
        Dim resp As WebResponse
        Dim request As WebRequest

        Dim address As String = RemoteUri & sfile

        request = WebRequest.Create(address)
        ' The retry goes through the proxy that App.getWebClient sets up for it.
        Dim lWebClient As WebClient = App.getWebClient(useDefaultProxy)
        ' With no WebClient, the request keeps its own default proxy.
        If Not lWebClient Is Nothing Then request.Proxy = lWebClient.Proxy

        request.Method = "POST"
        request.ContentType = "application/x-www-form-urlencoded"

        ' UrlEncode makes the whole value one ASCII-only "data" field, so postThis's ASCII
        ' encoding loses nothing.
        Dim postData As String = "data=" & WebUtility.UrlEncode(data)

        postThis(request, postData)

        resp = request.GetResponse()

        Dim reader As StreamReader
        reader = New StreamReader(resp.GetResponseStream())
        ' The reply body and status are ignored; only an exception marks the upload as failed.
        reader.ReadToEnd()
        reader.Close()
        resp.Close()

        Return UploadStatus.Success
    End Function

    Private Sub postThis(ByVal request As System.Net.WebRequest, ByVal data As String)
        Dim byteArray As Byte() = System.Text.Encoding.ASCII.GetBytes(data)
        ' ContentLength is set before the stream is opened and matches the bytes written.
        request.ContentLength = byteArray.Length
        Dim dataStream As System.IO.Stream = request.GetRequestStream()

        dataStream.Write(byteArray, 0, byteArray.Length)
        dataStream.Close()
    End Sub
End Module
