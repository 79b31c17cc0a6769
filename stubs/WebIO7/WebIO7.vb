' Stand-in for the outside WebIO7 library (web requests for the update check), which is not
' in the tree and which no package registry serves. Written from its callers (Updater.vb,
' ErrorHandler.vb): only the members they use, doing the HTTP work with .NET's WebClient.
' Requests go through proxy when one is handed in, else through the system's default proxy
' (under Mono: the http_proxy variable); useDefaultProxy = True adds the default credentials.
Namespace WebIO7

    Public Class Request

        Public useDefaultProxy As Boolean = False
        Public proxy As IWebProxy = Nothing
        Private url As String

        Public Sub setUrl(ByVal aUrl As String)
            url = aUrl
        End Sub

        Private Function getClient() As WebClient
            Dim client As New WebClient()
            If Not proxy Is Nothing Then client.Proxy = proxy
            If useDefaultProxy Then
                client.UseDefaultCredentials = True
                If Not client.Proxy Is Nothing Then client.Proxy.Credentials = CredentialCache.DefaultNetworkCredentials
            End If
            Return client
        End Function

        ' HTTP POST with an empty body; network and HTTP errors are thrown to the caller.
        Public Function post() As Response
            Dim client As WebClient = getClient()
            Dim result As New Response()
            result.message = Text.Encoding.UTF8.GetString(client.UploadData(url, "POST", New Byte() {}))
            result.status = 1
            Return result
        End Function

        ' Saves the file at uri to path; status 1 when it succeeded, 0 (and the error as message) when not.
        Public Function download(ByVal uri As Uri, ByVal path As String) As Response
            Dim result As New Response()
            Try
                getClient().DownloadFile(uri, path)
                result.status = 1
            Catch ex As Exception
                result.status = 0
                result.message = ex.Message
            End Try
            Return result
        End Function

    End Class

    Public Class Response
        Public message As String = ""
        Public status As Integer = 0
    End Class

    ' Only created by ErrorHandler; none of its members are used.
    Public Class Dispatcher
    End Class

End Namespace
