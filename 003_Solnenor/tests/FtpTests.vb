' Tests the FTP side of the program in two ways. First, the editor's connection-test button
' handler is invoked by reflection, and DialogAnswerer collects the message-box texts. Second, an
' FtpResource uploads a local file, and the result is checked on disk under FTP_ROOT. The upload
' test runs its steps in order on one connected target: a plain upload first, then versioning is
' switched on for three more uploads. The Finally block removes both the local source folder and
' the uploaded backup folder.
Imports System.Reflection

' Against the local FTP server (127.0.0.1:2121, user U, password P, root FTP_ROOT) started by .ci/test.
Public Class FtpTests
    ''' <summary>
    ''' FTP_ROOT is the server's root folder on local disk, so uploaded files can be read back with
    ''' plain file IO.
    ''' </summary>
    Private ReadOnly gFtpRoot As String = Environment.GetEnvironmentVariable("FTP_ROOT")

    <Fact>
    Public Sub EditorConnectionTestTellsRightFromWrongPassword()
        Dim lEditor As New TaskConfigurator()
        lEditor.tbRemoteAddress.Text = "127.0.0.1"
        lEditor.tbRemotePort.Text = "2121"
        lEditor.tbRemoteUser.Text = "U"
        ' The handler is private, so it is found by reflection and called with a Nothing sender.
        ' If it is renamed, GetMethod returns Nothing and the Invoke call fails.
        Dim lTest As MethodInfo = GetType(TaskConfigurator).GetMethod("btRemoteTest_Click", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' Each message box is answered with OK, so both clicks return without a user. The same
        ' answerer gathers the texts of both boxes.
        Using lBoxes As New DialogAnswerer(DialogResult.OK)
            lEditor.tbRemotePassword.Text = "P"
            lTest.Invoke(lEditor, {Nothing, EventArgs.Empty})
            lEditor.tbRemotePassword.Text = "wrong"
            lTest.Invoke(lEditor, {Nothing, EventArgs.Empty})
            ' Both box texts are collected before asserting, and Contains does not depend on
            ' order, so either box may come first.
            Dim lTexts As String = lBoxes.WaitFor(2)
            Assert.Contains("Connection test successful", lTexts)
            Assert.Contains("Connection test failed: ", lTexts)
        End Using
    End Sub

    <Fact>
    Public Sub UploadStoresTheFileInItsFolderAndKeepsVersions()
        ' A GUID in "N" format (32 hex digits) gives each run its own source folder.
        Dim lSource As String = Path.Combine(Path.GetTempPath(), "ftpsrc-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(lSource, "sub"))
        Dim lFile As String = Path.Combine(lSource, "sub", "report.txt")
        Dim lTarget As New FtpResource()
        lTarget.remoteAddress = "127.0.0.1"
        lTarget.port = 2121
        ' The target takes its user and password encrypted with App.ekey1, not as plain text.
        lTarget.crypdUser = Encryption.Encrypt("U", App.ekey1)
        lTarget.crypdPassWord = Encryption.Encrypt("P", App.ekey1)
        lTarget.basePath = "/backup/"
        ' With skipPath set to the source root, the part of the path below it ("sub") is kept
        ' under basePath. That is why the file is expected at backup/sub/report.txt even with
        ' preserveDirStruct off.
        lTarget.skipPath = lSource
        lTarget.preserveDirStruct = False
        lTarget.doVersioning = False
        Dim lStored As String = Path.Combine(gFtpRoot, "backup", "sub")
        Try
            Assert.True(lTarget.connect())
            IO.File.WriteAllText(lFile, "run 0")
            ' This first upload runs with versioning off and must store the file under its own
            ' name.
            Assert.Equal(Enums.BackupResult.processed, lTarget.doUpload(lFile))
            Assert.Equal("run 0", IO.File.ReadAllText(Path.Combine(lStored, "report.txt")))

            ' Versioning is switched on for the same connected target, without reconnecting, and
            ' keeps two versions.
            lTarget.doVersioning = True
            lTarget.nrOfVersions = 2
            For lRun As Integer = 1 To 3
                IO.File.WriteAllText(lFile, "run " & lRun)
                Assert.Equal(Enums.BackupResult.processed, lTarget.doUpload(lFile))
                ' A pause of over a second puts each run in a different second. Sorting the
                ' version names below is then expected to match upload order.
                Threading.Thread.Sleep(1100)
            Next
            ' Three versioned uploads with two versions kept should leave only run 2 and run 3 as
            ' report_*.txt files.
            Dim lVersions As String() = Directory.GetFiles(lStored, "report_*.txt")
            Array.Sort(lVersions)
            Assert.Equal({"run 2", "run 3"}, Array.ConvertAll(lVersions, AddressOf IO.File.ReadAllText))
        Finally
            ' The server's backup folder is deleted too, so the next run starts without old
            ' versions.
            lTarget.disconnect()
            Directory.Delete(lSource, True)
            Directory.Delete(Path.Combine(gFtpRoot, "backup"), True)
        End Try
    End Sub
End Class
