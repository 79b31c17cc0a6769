' Host-setup step standing in for what Windows always has: Mono's fresh registry has no
' Run keys, which RunAtStartup and Solnenor's App.runAtStartup open without creating them.
Module HostSetup
    Sub Main()
        Const lRunKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(lRunKey).Close()
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey(lRunKey).Close()
    End Sub
End Module
