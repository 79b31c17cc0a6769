' Against stubs/vendorserver, started by .ci/test and reached through http_proxy.
Public Class UpdateTests
    Private Const UpdateServer As String = "http://update.quaritec.com/"

    Public Sub New()
        TestHost.setUp()
    End Sub

    ''' <summary>
    ''' Writes the version the vendor server should report into a file named "version" in the folder
    ''' given by VENDOR_STATE. Path.Combine throws if that variable is unset.
    ''' </summary>
    Friend Shared Sub holdVersion(ByVal aVersion As String)
        IO.File.WriteAllText(Path.Combine(Environment.GetEnvironmentVariable("VENDOR_STATE"), "version"), aVersion)
    End Sub

    <Fact>
    Public Sub CheckNowSaysUpToDateWhenTheServerHoldsTheRunningVersion()
        holdVersion(Application.ProductVersion)
        ' Answering OK closes the up-to-date box. WaitFor(1) returns once one box's title and
        ' string fields have been collected, joined by "|", so Contains can find the message.
        Using lBoxes As New DialogAnswerer(DialogResult.OK)
            App.checkForUpdate(True)
            Assert.Contains("Your version of " & App.getDisplayName & " is up to date.", lBoxes.WaitFor(1))
        End Using
    End Sub

    <Fact>
    Public Sub NewerVersionIsOfferedAndOnlyYesStartsTheUpdater()
        ' 99.1 is above the running version, so the server offers an update.
        holdVersion("99.1")
        Dim lRecord As String = Environment.GetEnvironmentVariable("AUTOUPDATE_RECORD")
        ' Removing the record first lets the test see whether the updater ran.
        IO.File.Delete(lRecord)
        ' Answering No declines the offer, so AutoUpdate returns UpToDate and no record may
        ' appear.
        Using lBoxes As New DialogAnswerer(DialogResult.No)
            Assert.Equal(Updater.UpdateStatus.UpToDate, New Updater().AutoUpdate("", UpdateServer, False))
            Assert.Contains("(99.1) is available", lBoxes.WaitFor(1))
        End Using
        Assert.False(IO.File.Exists(lRecord))
        Using lBoxes As New DialogAnswerer(DialogResult.Yes)
            ' Yes makes AutoUpdate return OutOfDate. The updater then runs separately, so the next
            ' line polls up to 30 seconds for its record.
            Assert.Equal(Updater.UpdateStatus.OutOfDate, New Updater().AutoUpdate("", UpdateServer, False))
        End Using
        TestHost.waitFor(Function() IO.File.Exists(lRecord), 30)
        Assert.Contains(App.getAppName, IO.File.ReadAllText(lRecord))
    End Sub

    <Fact>
    Public Sub UnreachableServerIsLoggedAndShown()
        ' The default proxy points at loopback port 9, where nothing listens, and is restored even
        ' if an assertion fails.
        TestHost.throughDeadProxy(Sub()
                                      Using lBoxes As New DialogAnswerer(DialogResult.OK)
                                          Assert.Equal(Updater.UpdateStatus.Failure, New Updater().AutoUpdate("", UpdateServer, False))
                                          Assert.Contains("There was a problem running the Auto Update.", lBoxes.WaitFor(1))
                                      End Using
                                  End Sub)
        Assert.Contains("could not update", IO.File.ReadAllText(App.getErrorLogFile))
    End Sub

    <Fact>
    Public Sub UserSetProxyFromTheSettingsCarriesTheCheck()
        holdVersion(Application.ProductVersion)
        ' A fresh, uniquely named profile keeps these settings away from other tests. Finally
        ' restores the variable and deletes the folder.
        Dim lOldConfigHome As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Dim lProfile As String = Path.Combine(Path.GetTempPath(), "updateproxy-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", lProfile)
        Try
            Directory.CreateDirectory(App.getAppDataPath)
            ' Turns off the default proxy and turns on the user-set one.
            IO.File.WriteAllText(App.getAppPropertyFile, "<Config><UseDefaultProxy>N</UseDefaultProxy><UseUserSetProxy>Y</UseUserSetProxy></Config>")
            App.setSecuredProperty("ProxyAddress", "127.0.0.1")
            ' The check can only succeed if this saved address and port reach the server, because
            ' the default proxy is dead.
            App.setSecuredProperty("ProxyPort", "8765")
            ' the system proxy is dead, so only the saved one reaches the server
            TestHost.throughDeadProxy(Sub() Assert.Equal(Updater.UpdateStatus.UpToDate, New Updater().AutoUpdate("", UpdateServer, True)))
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", lOldConfigHome)
            Directory.Delete(lProfile, True)
        End Try
    End Sub
End Class
