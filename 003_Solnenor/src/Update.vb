' Checks a web server for a newer release of the running program and, if the user agrees,
' downloads and starts a separate updater executable. AutoUpdate builds the query and runs the
' check through AutoUploadInt, first without and then with the default proxy. Any exception left
' after that becomes a logged Failure result. AutoUploadInt reads the server reply, whose first
' pipe-separated field is the remote version, and compares it with the local version.
' FormatVersion and FormatVersionPart zero-pad each dotted part to six digits so that the two
' versions compare correctly as plain strings.
Imports System.Reflection

Module Update
    ''' <summary>
    ''' Result of an update check: OutOfDate means the updater was downloaded and started, and
    ''' Failure means both attempts threw.
    ''' </summary>
    Public Enum UpdateStatus
        UpToDate
        OutOfDate
        Failure
    End Enum


    ''' <summary>
    ''' CommandLine is an output. It gets the process command line with the marker string removed,
    ''' and it is set before any network call, so it is filled even when the check fails.
    ''' </summary>
    Public Function AutoUpdate(ByRef CommandLine As String, ByVal RemotePath As String, ByVal Silent As Boolean) As UpdateStatus
        Dim lObfuscaterSpliter As String = "&**#@!"
        Dim lAssemblyName As String
        Dim lVersion As String = Application.ProductVersion
        Dim lRemoteUri As String
        Dim lStatus As UpdateStatus
        Dim lQSStr As String

        ' This query is appended to the per-assembly URL and carries the current version, serial
        ' and app name. AutoUploadInt lowercases the whole URL, including these values.
        lQSStr = "update.asp?old=" & lVersion _
            & "&sid=" & App.getAppSerial() _
            & "&app=" & App.getAppName()

        lAssemblyName = [Assembly].GetEntryAssembly.GetName.Name
        ' The remote folder is named after the entry assembly, so a RemotePath ending in "/" plus
        ' assembly Foo gives ".../Foo/".
        lRemoteUri = RemotePath & lAssemblyName & "/"
        CommandLine = Replace(Command(), lObfuscaterSpliter, "", , , CompareMethod.Binary)

        lStatus = UpdateStatus.UpToDate
        Try
            ' Any exception from the first attempt triggers one retry with the default proxy, and
            ' an exception from the retry reaches the outer handler.
            Try
                lStatus = AutoUploadInt(RemotePath, lRemoteUri, lQSStr, False)
            Catch ex1 As Exception
                lStatus = AutoUploadInt(RemotePath, lRemoteUri, lQSStr, True)
            End Try
        Catch ex As Exception
            ' The error goes to both logs, the message box is skipped when Silent is True, and the
            ' result becomes Failure.
            ErrorHandler.GetInstance().WriteToLog("could not update: " & ex.Message)
            ErrorHandler.GetInstance().WriteToErrorLog("could not update: " & ex.Message, ex, App.getAppFullName())
            If Silent = False Then MsgBox("There was a problem running the Auto Update." & Chr(13) & ex.Message & Chr(13) & Chr(13) & "Please go to www.support-site.example/support" & Chr(13) & "or contact trouble@support-site.example", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            lStatus = UpdateStatus.Failure
        End Try

        Return lStatus
    End Function

    ''' <summary>
    ''' sfile holds the query string built by AutoUpdate, not a file name.
    ''' </summary>
    Private Function AutoUploadInt(ByVal RemotePath As String, ByVal RemoteUri As String, _
                                   ByVal sfile As String, ByVal useDefaultProxy As Boolean) As UpdateStatus
        Dim sRemoteFilename As String
        Dim sReader As IO.StreamReader
        Dim lStatus As UpdateStatus = UpdateStatus.UpToDate
        Dim lWebClient As System.Net.WebClient
        lWebClient = App.getWebClient(useDefaultProxy)
        sRemoteFilename = RemoteUri & sfile
        ' The request is made before the Try, so a failed request throws straight back to
        ' AutoUpdate. The Finally closes the stream even if ReadToEnd fails.
        sReader = New IO.StreamReader(lWebClient.OpenRead(sRemoteFilename.ToLower()))

        Dim lContents As String
        Dim lVersionComponents() As String
        Dim lCurrentVersion As String
        Dim lRemoteVersion As String
        Dim lCommandLine As String
        Dim lRemoteFile As String
        Try
            ' Carriage returns and line feeds are trimmed from both ends, so a reply holding only
            ' line breaks counts as empty and leaves the status UpToDate.
            lContents = sReader.ReadToEnd.Trim(New Char() {Chr(13), Chr(13), Chr(10)})
        Finally
            sReader.Close()
        End Try

        If lContents <> "" Then
            lVersionComponents = Split(lContents, "|", , CompareMethod.Binary)
            If lVersionComponents.Length = 0 Then
                Throw New Exception("Invalid update file, please try again later.")
            End If

            ' Both sides are padded, so "1.10" becomes "000001.000010.000000.000000" and ranks
            ' above "1.9" ("000001.000009..."). A plain string compare would rank them the other
            ' way. A malformed remote version throws here, which leads to the retry and then
            ' Failure.
            lCurrentVersion = (FormatVersion(Application.ProductVersion) & "X")
            lRemoteVersion = (FormatVersion(lVersionComponents(0)) & "X")

            If lRemoteVersion > lCurrentVersion Then
                If MsgBox("A new version of " & App.getDisplayName() & " (" & lVersionComponents(0) & ") is available." & vbCrLf & _
                          "Do you want to install this version now?", CType(CInt(MsgBoxStyle.Information) _
                             + CInt(MsgBoxStyle.YesNo), MsgBoxStyle), App.getDisplayName()) = MsgBoxResult.Yes Then
                    ErrorHandler.GetInstance().WriteToLog("Getting update")
                    lCommandLine = Application.ExecutablePath & "|" & RemoteUri & "|" & App.getAppName() & "|" & _
                        Command()
                    ' Any earlier updater in the startup folder is deleted before the download
                    ' writes the new one to the same path.
                    IO.File.Delete(Application.StartupPath & "\AutoUpdate.exe")
                    lRemoteFile = RemotePath & "autoupdate/AutoUpdate.exe"
                    ErrorHandler.GetInstance().WriteToLog("Downloading " & lRemoteFile)
                    ErrorHandler.GetInstance().WriteToLog("Saving to " & Application.StartupPath & "\AutoUpdate.exe")
                    lWebClient.DownloadFile(lRemoteFile, Application.StartupPath & "\AutoUpdate.exe")
                    ' The updater receives the app name as its only argument, and this method does
                    ' not wait for it to finish.
                    Process.Start(Application.StartupPath & "\AutoUpdate.exe", App.getAppName())
                    lStatus = UpdateStatus.OutOfDate
                Else
                    lStatus = UpdateStatus.UpToDate
                End If
            Else
                lStatus = UpdateStatus.UpToDate
            End If
        End If

        Return lStatus
    End Function

    ''' <summary>
    ''' Accepts one to four parts and fills missing ones with zeros, so "2.5" gives
    ''' "000002.000005.000000.000000". Any error, such as a part longer than six characters, is
    ''' rethrown with the input version in its message.
    ''' </summary>
    Public Function FormatVersion(ByVal aVersionId As String) As String
        Dim lMajorPart As String
        Dim lMinorPart As String
        Dim lRevisionPart As String
        Dim lBuildNumberPart As String
        Dim lEmptyPart As String
        Dim lVersionParts() As String

        lEmptyPart = "000000"
        lMajorPart = lEmptyPart
        lMinorPart = lEmptyPart
        lRevisionPart = lEmptyPart
        lBuildNumberPart = lEmptyPart

        Try
            lVersionParts = aVersionId.Split(New Char() {"."c})
            If lVersionParts.Length > 4 Then
                Throw New Exception("Illegal version number: too many parts")
            ElseIf lVersionParts.Length < 1 Then
                Throw New Exception("Illegal version number: too few parts")
            End If

            If lVersionParts.Length > 0 Then
                lMajorPart = FormatVersionPart(lVersionParts(0), lEmptyPart)
            End If
            If lVersionParts.Length > 1 Then
                lMinorPart = FormatVersionPart(lVersionParts(1), lEmptyPart)
            End If
            If lVersionParts.Length > 2 Then
                lRevisionPart = FormatVersionPart(lVersionParts(2), lEmptyPart)
            End If
            If lVersionParts.Length > 3 Then
                lBuildNumberPart = FormatVersionPart(lVersionParts(3), lEmptyPart)
            End If
        Catch ex As Exception
            Throw New Exception("Could not format version id '" & aVersionId & "': " & ex.Message)
        End Try

        Return lMajorPart & "." & lMinorPart & "." & lRevisionPart & "." & lBuildNumberPart
    End Function

    ''' <summary>
    ''' Left-pads with the start of aFormat: "12" with "000000" takes Substring(2) = "0000" and
    ''' returns "000012", and an empty part returns "000000".
    ''' </summary>
    Private Function FormatVersionPart(ByVal aVersionPart As String, ByVal aFormat As String) As String
        If aVersionPart.Length > aFormat.Length Then
            Throw New Exception("Version part is too long!" & aVersionPart)
        End If
        Return aFormat.Substring(aVersionPart.Length) & aVersionPart
    End Function

End Module
