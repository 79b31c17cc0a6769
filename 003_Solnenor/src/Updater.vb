' Checks a server for a newer build of the running application and, if the user agrees, downloads
' and starts a separate updater program. AutoUpdate builds the query from the current version,
' serial, app name and OS version, then calls AutoUploadInt, first without and then with the
' default proxy. AutoUploadInt posts through the shared request field and compares the returned
' version with the local one via FormatVersion, whose zero padding lets a plain string comparison
' order versions numerically.
Imports WebIO7


Friend Class Updater

    Public Enum UpdateStatus
        UpToDate = 0
        OutOfDate = 1
        Failure = 2
    End Enum

    ''' <summary>
    ''' Reused for its proxy when the updater is downloaded, so the download follows the same route
    ''' as the query.
    ''' </summary>
    Private WithEvents request As Request

    Public Sub New()
        request = New Request()
    End Sub

    ''' <summary>
    ''' Returns OutOfDate only when the updater was downloaded and started, and Failure when both
    ''' attempts throw or the download fails. CommandLine receives the process arguments with the
    ''' delimiter removed, whatever the outcome.
    ''' </summary>
    Public Function AutoUpdate(ByRef CommandLine As String, ByVal RemotePath As String, ByVal Silent As Boolean) As UpdateStatus
        Const DEL As String = "&**#@!"
        Dim myversion As String = Application.ProductVersion
        Dim OSVersion As String = Environment.OSVersion.Version.Major.ToString + "." + Environment.OSVersion.Version.Minor.ToString
        Dim sfile As String = "update.php?old=" + myversion + "&sid=" + App.getAppSerial() + "&app=" + App.getAppName() + "&os=" + OSVersion
        Dim entryAppName As String = System.Reflection.Assembly.GetEntryAssembly().GetName().Name
        Dim dir As String = RemotePath + entryAppName + "/"

        ' get rid of the magic deliminator for the command line parameters
        CommandLine = Replace(Command(), DEL, "")

        Dim Status As UpdateStatus = UpdateStatus.UpToDate

        Try

            ' first try without a proxy
            Status = AutoUploadInt(RemotePath, dir, sfile, False)

        Catch First As Exception

            ' The first exception is discarded; only the error from the proxied retry is logged
            ' and shown.
            Try

                ' next try with a proxy
                Status = AutoUploadInt(RemotePath, dir, sfile, True)

            Catch Second As Exception

                ErrorHandler.GetInstance.WriteToLog("could not update: " + Second.Message)
                ErrorHandler.GetInstance.WriteToErrorLog("could not update: " + Second.Message, Second, App.getAppFullName(), True)

                If Not Silent Then
                    MsgBox("There was a problem running the Auto Update." + Chr(13) + Second.Message + Chr(13) + Chr(13) + "Please go to www.vendor.example/support" & vbCr & "or contact trouble@vendor.example", vbCritical)
                End If

                Status = UpdateStatus.Failure

            End Try

        End Try

        Return Status

    End Function

    ''' <summary>
    ''' An empty reply counts as up to date. Otherwise the text before the first pipe is the remote
    ''' version. Exceptions from posting or from FormatVersion reach AutoUpdate, where a first
    ''' failure triggers the proxy retry.
    ''' </summary>
    Private Function AutoUploadInt(ByVal RemotePath As String, ByVal RemoteUri As String, ByVal sfile As String, ByVal useDefaultProxy As Boolean) As UpdateStatus

        Dim Status As UpdateStatus = UpdateStatus.UpToDate

        Dim uri As String = RemoteUri + sfile
        request.setUrl(uri.ToLower())
        request.useDefaultProxy = useDefaultProxy
        Dim webClient As Net.WebClient = App.getWebClient(useDefaultProxy)
        If Not webClient Is Nothing Then request.proxy = webClient.Proxy
        Dim response As Response = request.post()

        Dim linefilter As Char() = {Chr(13), Chr(13), Chr(10)}
        ' Line breaks are trimmed from both ends so a trailing newline from the server does not
        ' become part of the version.
        Dim message As String = response.message.Trim(linefilter)

        If Not message = "" Then
            Dim data() As String = Split(message, "|")

            If data.Length = 0 Then
                Throw New Exception("Invalid update file, please try again later.")
            End If

            Dim thisversion As String = FormatVersion(Application.ProductVersion) + "X" ' to insure that a full version is always bigger
            Dim compversion As String = FormatVersion(data(0)) + "X" ' to insure that a full version is always bigger

            ' Both strings share one fixed layout, so character order matches numeric order: 1.10
            ' becomes 000001.000010.000000.000000X and sorts above 1.9, which becomes
            ' 000001.000009.000000.000000X.
            If compversion > thisversion Then

                If MsgBox("A new version of " + App.getDisplayName() + " (" + data(0) + ") is available." & vbCrLf + "Do you want to install this version now?", MsgBoxStyle.Information + vbYesNo, App.getDisplayName()) = MsgBoxResult.Yes Then

                    ErrorHandler.GetInstance.WriteToLog("Getting update")

                    Dim arg As String = Application.ExecutablePath + "|" + RemoteUri + "|" + App.getAppName() + "|" + Command()

                    Dim savePath As String = System.IO.Path.GetTempPath & "AutoUpdate.exe"
                    ' Removes any updater left in the temp folder before the new one is saved.
                    System.IO.File.Delete(savePath)

                    Dim fileUri As New Uri(RemotePath + "autoupdate/AutoUpdate.exe")
                    ErrorHandler.GetInstance.WriteToLog("Downloading " + fileUri.AbsolutePath)
                    ErrorHandler.GetInstance.WriteToLog("Saving to " + savePath)

                    ' This local Request hides the field, so the field's proxy is copied
                    ' explicitly.
                    Dim request As New WebIO7.Request()
                    request.proxy = Me.request.proxy

                    Dim response2 As Response = request.download(fileUri, savePath)

                    ' Only a status of 1 counts as a finished download. Any other value gives
                    ' Failure and starts nothing.
                    If response2.status = 1 Then

                        Process.Start(savePath, App.getAppName)
                        Status = UpdateStatus.OutOfDate

                    Else
                        Status = UpdateStatus.Failure
                    End If

                Else

                    Status = UpdateStatus.UpToDate

                End If

            Else
                Status = UpdateStatus.UpToDate
            End If

        End If

        Return Status
    End Function

    Function FormatVersion(ByVal aVersionId As String) As String
        Dim defaultPart As String = "000000"
        Dim part1 As String = defaultPart
        Dim part2 As String = defaultPart
        Dim part3 As String = defaultPart
        Dim part4 As String = defaultPart

        Try

            Dim versionParts() As String = aVersionId.Split("."c)

            If versionParts.Length > 4 Then
                Throw New Exception("Illegal version number: too many parts")
            End If

            If versionParts.Length < 1 Then
                Throw New Exception("Illegal version number: too few parts")
            End If

            If versionParts.Length > 0 Then
                part1 = FormatVersionPart(versionParts(0), defaultPart)
            End If

            If versionParts.Length > 1 Then
                part2 = FormatVersionPart(versionParts(1), defaultPart)
            End If

            If versionParts.Length > 2 Then
                part3 = FormatVersionPart(versionParts(2), defaultPart)
            End If

            If versionParts.Length > 3 Then
                part4 = FormatVersionPart(versionParts(3), defaultPart)
            End If

        Catch E As Exception

            Throw New Exception("Could not format version id '" + aVersionId + "': " + E.Message)

        End Try

        Return part1 + "." + part2 + "." + part3 + "." + part4
    End Function

    Private Function FormatVersionPart(ByVal aVersionPart As String, ByVal aFormat As String) As String
        If aVersionPart.Length > aFormat.Length Then
            Throw New Exception("Version part is too long!" + aVersionPart)
        End If

        ' Pads with zeros by dropping as many leading characters from the format as the part has:
        ' for 42, 0000 followed by 42 gives 000042.
        Return aFormat.Substring(aVersionPart.Length) + aVersionPart
    End Function

End Class
