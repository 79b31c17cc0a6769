''' <summary>
''' Works out, from the registry, which user may change the automatic-start setting and whether the
''' application starts with Windows, either for all users or for the current user. init fills the
''' shared fields and mayChange runs it on first use. When a per-user start entry duplicates a
''' machine-wide one, init deletes the per-user entry.
''' </summary>
Public Class StartupManag
    ''' <summary>
    ''' Nothing until init runs, which is how mayChange knows to initialize.
    ''' </summary>
    Public Shared startupManager As String = Nothing
    Public Shared doStartup As Boolean = False
    Public Shared startupForAll As Boolean = False
    Public Shared doubleRegistered As Boolean = False
    Public Shared Function mayChange() As Boolean
        If startupManager Is Nothing Then
            init()
        End If
        Return startupManager = My.User.Name
    End Function
    Public Shared Sub init()
        doubleRegistered = False
        ' Defaults to the current user when no machine-wide manager key or value exists.
        startupManager = My.User.Name

        Dim registrykey As Microsoft.Win32.RegistryKey
        Dim registrykeyCurrentUser, registrykeyLocalMachine As Microsoft.Win32.RegistryKey

        'open read-only
        registrykey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Quaritec\Solnenor\StartupManager", False)
        If Not registrykey Is Nothing Then
            startupManager = CStr(registrykey.GetValue("Manager"))
            If startupManager Is Nothing Then
                startupManager = My.User.Name
            End If
            registrykey.Close()
        End If
        'check for local machine startup
        registrykeyLocalMachine = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)
        If Not registrykeyLocalMachine Is Nothing Then
            ' Only the presence of the value matters, not its content.
            Dim o As Object = registrykeyLocalMachine.GetValue("Solnenor")
            If Not o Is Nothing Then
                doStartup = True
                startupForAll = True
            End If
            registrykeyLocalMachine.Close()
        End If
        'open read-write
        registrykeyCurrentUser = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
        If Not registrykeyCurrentUser Is Nothing Then
            Dim o As Object = registrykeyCurrentUser.GetValue("Solnenor")
            If Not o Is Nothing Then
                'check for duplicate registration
                If startupForAll Then
                    registrykeyCurrentUser.DeleteValue("Solnenor")
                    ErrorHandler.GetInstance().WriteToErrorLog("Removed Current-User startup entry because Local-Machine startup entry exists!", Nothing, "Duplicate registry startup entry found.", True)
                    doubleRegistered = True
                Else
                    doStartup = True
                End If
            End If
            registrykeyCurrentUser.Close()
        End If

    End Sub

End Class
