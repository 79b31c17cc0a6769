' Runs RunAtStartup.exe as Solnenor does and reads the Run keys afterwards. The host-setup
' step (stubs/HostSetup) must have created the Run keys first, as .ci/test does.
Public Class RunAtStartupTests
    Private Const RunKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"

    Private Shared Sub runTool(ByVal aArguments As String)
        Dim lExe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RunAtStartup.exe")
        Dim lInfo As New ProcessStartInfo(lExe, aArguments) With {.UseShellExecute = False}
        Using lProcess As Process = Process.Start(lInfo)
            ' WaitForExit returns False when the tool is still running after 60 seconds, so a hung
            ' tool fails the test instead of blocking it.
            Assert.True(lProcess.WaitForExit(60000))
        End Using
    End Sub

    Private Shared Function readRun(ByVal aRoot As RegistryKey, ByVal aName As String) As Object
        Using lKey As RegistryKey = aRoot.OpenSubKey(RunKey)
            ' GetValue returns Nothing for a value that does not exist, which is what the
            ' Assert.Null checks below rely on.
            Return lKey.GetValue(aName)
        End Using
    End Function

    <Fact>
    Public Sub SetsAndUnsetsCurrentUserEntryNamedAfterTheFile()
        runTool("-app=/opt/tools/sraswidget.exe")
        ' Without -name the value name is expected to be the file name without its extension, with
        ' its first letter upper-cased.
        Assert.Equal("/opt/tools/sraswidget.exe", readRun(Registry.CurrentUser, "Sraswidget"))
        runTool("-app=/opt/tools/sraswidget.exe -unset")
        Assert.Null(readRun(Registry.CurrentUser, "Sraswidget"))
    End Sub

    <Fact>
    Public Sub AllUsersMovesTheEntryToTheMachineAndBack()
        runTool("-app=/opt/tools/b.exe -name=SrasAll")
        ' The same entry run again with -allusers must move from the current user to the machine,
        ' not be copied.
        runTool("-app=/opt/tools/b.exe -name=SrasAll -allusers")
        Assert.Equal("/opt/tools/b.exe", readRun(Registry.LocalMachine, "SrasAll"))
        Assert.Null(readRun(Registry.CurrentUser, "SrasAll"))
        runTool("-app=/opt/tools/b.exe -name=SrasAll")
        Assert.Null(readRun(Registry.LocalMachine, "SrasAll"))
        Assert.Equal("/opt/tools/b.exe", readRun(Registry.CurrentUser, "SrasAll"))
        ' Removes the entry so the Run key ends as it began; this result is not checked.
        runTool("-app=/opt/tools/b.exe -name=SrasAll -unset")
    End Sub
End Class
