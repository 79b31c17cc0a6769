' Drives MainSettings' private button and link handlers by reflection and checks what they report.
' Web jobs run against the stub vendor server, which stores uploads under VENDOR_STATE. Messages
' are read either from message boxes answered by DialogAnswerer or from NotificationManager's
' recent-message list. The startup test runs the RunAtStartup helper in between calls, so
' App.runAtStartup must read the current state each time rather than a value it remembered.
Imports System.Reflection

' General settings' jobs; the web ones against stubs/vendorserver, started by .ci/test.
Public Class MainSettingsTests
    Private ReadOnly gSettings As MainSettings

    ''' <summary>
    ''' TestHost.setUp runs before the form is built. Each test gets a new MainSettings instance.
    ''' </summary>
    Public Sub New()
        TestHost.setUp()
        gSettings = New MainSettings()
    End Sub

    ''' <summary>
    ''' Invokes a private handler by name with a Nothing sender and EventArgs.Empty, as a click
    ''' would. A wrong name makes GetMethod return Nothing and the call fail.
    ''' </summary>
    Private Sub click(ByVal aHandler As String)
        GetType(MainSettings).GetMethod(aHandler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(gSettings, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub SendLogFileUploadsTheLogAndReportsAFailure()
        Dim lLog As String = Path.Combine(Path.GetTempPath(), "errlog.log")
        ' A GUID in the content means a file left from an earlier run cannot match the upload just
        ' made.
        IO.File.WriteAllText(lLog, "log line " & Guid.NewGuid().ToString())
        gSettings.tbLogFile.Text = lLog
        click("btUpload_Click")
        Dim lReceived As String = Path.Combine(Environment.GetEnvironmentVariable("VENDOR_STATE"), "upload", "errlog.log")
        Assert.Equal(IO.File.ReadAllText(lLog), IO.File.ReadAllText(lReceived))

        ' The same upload is repeated through TestHost.throughDeadProxy and must fail, leaving a
        ' notification rather than throwing.
        TestHost.throughDeadProxy(Sub() click("btUpload_Click"))
        ' Recent messages are joined with line feeds so a single Contains can search all of them.
        Assert.Contains("Could not upload the log file", String.Join(vbLf, NotificationManager.getLastMessages().ToArray()))
    End Sub

    <Fact>
    Public Sub ProxyTestReportsSuccessAndFailureThroughTheEnteredProxy()
        ' User settings are selected so the entered address and port are used. Port 8765 must
        ' succeed and port 9 must fail.
        gSettings.rbUserSettings.Checked = True
        gSettings.tbAddress.Text = "127.0.0.1"
        gSettings.tbPort.Text = "8765"
        Using lBoxes As New DialogAnswerer(DialogResult.OK)
            click("Button1_Click")
            Assert.Contains("Connection is successful!", lBoxes.WaitFor(1))
        End Using
        gSettings.tbPort.Text = "9"
        Using lBoxes As New DialogAnswerer(DialogResult.OK)
            click("Button1_Click")
            Assert.Contains("Connection failed", lBoxes.WaitFor(1))
        End Using
    End Sub

    <Fact>
    Public Sub LinksOfSettingsAndAboutReportWhatCannotBeOpened()
        Using lAbout As New InfoScreens
            ' The message list is cleared first, so the count below sees only what these two
            ' clicks produce.
            NotificationManager.getLastMessages().Clear()
            For Each lLink As LinkLabel In {gSettings.LinkLabel2, lAbout.lbSite}
                ' OnLinkClicked is protected, so it is invoked by reflection with each label's
                ' first link. It is called for both the settings link and the About screen's site
                ' link.
                GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lLink, {New LinkLabelLinkClickedEventArgs(lLink.Links(0))})
            Next
        End Using
        ' Each of the two clicks must leave exactly one message containing "Navigator:", giving a
        ' count of 2.
        Assert.Equal(2, NotificationManager.getLastMessages().ToArray().Count(Function(m) CStr(m).Contains("Navigator:")))
    End Sub

    ''' <summary>
    ''' RunAtStartup.exe started as App.runAtStartup starts it; that looks for it beside the running
    ''' program, which in a test is the test host.
    ''' </summary>
    Private Shared Sub runHelper(ByVal aArguments As String)
        ' The helper gets fixed -name and -app arguments plus the extra ones given. The wait is
        ' capped at 10000 ms, and the exit code is not checked.
        Using lProcess As Process = Process.Start(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RunAtStartup.exe"), "-name=Solnenor -app=/opt/solnenor/Solnenor.exe" & aArguments)
            lProcess.WaitForExit(10000)
        End Using
    End Sub

    <Fact>
    Public Sub RunAtStartupReadsWhatTheHelperWroteMeanwhile()
        ' Without -unset the helper sets the entry, so runAtStartup must report True. With "
        ' -unset" (its leading space separates the arguments) it must report False.
        runHelper("")
        Assert.True(App.runAtStartup())
        runHelper(" -unset")
        Assert.False(App.runAtStartup())
    End Sub
End Class
