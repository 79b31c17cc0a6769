' Static settings and helper hub for the application: it builds the per-user data paths, keeps
' named settings in one XML property file, and records app and task status values in the
' current-user registry. It also wraps startup registration, update checks, web client creation
' and shutdown. Every data path goes through getAppDataPath, so changing gCompanyName or
' getAppName moves the config, log, group, help and backlog folders together. getProperty and
' setProperty reload the XML file on every call, so nothing is cached between them. Boolean
' settings are stored as Y/N text, and secured ones pass through Encryption with ekey1. Shared
' fields such as gRunPhase, gSerial and gCheckUpdateManual are process-wide, and checkForUpdate
' must set gCheckUpdateManual before it starts the worker thread that reads it.
Imports System.Text
Imports Microsoft.Win32
Imports System.Xml
Imports System.IO
Imports System.Security.Cryptography

' Application wide configurable and other settings.
Public Class App
    Public Shared canRestore As Boolean = True

    Public Enum ShutdownModes
        System
        User
    End Enum
    ''' <summary>
    ''' Holds the mode that the shutdownMode property exposes; checkforUpdateProcess sets it back to
    ''' User before calling shutdownApp.
    ''' </summary>
    Private Shared gShutDownMode As ShutdownModes = ShutdownModes.User

    ''' <summary>
    ''' Stored in gRunPhase, which starts at Startup and changes only through the runPhase setter.
    ''' </summary>
    Public Enum RunPhases
        Startup
        Running
        Shutting
    End Enum

    ''' <summary>
    ''' Unknown comes only from getSkillMode, when the stored text is neither Novice nor Expert;
    ''' stringToSkillMode never yields it.
    ''' </summary>
    Public Enum SkillModes
        Novice
        Expert
        Unknown
    End Enum

    ''' <summary>
    ''' DriveType maps System.IO.DriveType onto these values; Unknown also covers empty input,
    ''' invalid drive strings and any exception.
    ''' </summary>
    Public Enum DriveTypes
        Removable
        Fixed
        Network
        DVD
        RAM
        Unknown
    End Enum

    Public Enum CopyMode
        Normal
        Full
        Diff
        None
    End Enum

    'Solnenor specific version info
    Public Shared appIcon As System.Windows.Forms.NotifyIcon = Nothing
    ''' <summary>
    ''' Used both as the folder level between the application-data folder and the app folder, and as
    ''' the registry segment under Software for the status values.
    ''' </summary>
    Shared gCompanyName As String = "Quaritec"
    Shared gCheckUpdateManual As Boolean = False
    ''' <summary>
    ''' Platform separator that every path helper here concatenates; getPathSeperator returns it as
    ''' a String.
    ''' </summary>
    Shared gPathSep As Char = Path.DirectorySeparatorChar
    Shared gConfigExtention As String = ".xml"
    Shared gFilterExtention As String = ".flx"
    ''' <summary>
    ''' Shared by config and filter names, so task "Daily" gets "Task Daily.xml" and "Task
    ''' Daily.flx" in the same folder.
    ''' </summary>
    Shared gConfigPrefix As String = "Task "
    Shared gValidationExtention As String = ".xml"
    ''' <summary>
    ''' Validation names use their own prefix but the same .xml extension as config files, so task
    ''' "Daily" gives "lvf_Daily.xml".
    ''' </summary>
    Shared gValidationPrefix As String = "lvf_"
    Shared gBackLogExtention As String = ".bkl"
    Shared gRunPhase As RunPhases = RunPhases.Startup
    Shared gGuiVisible As Boolean = False

    ' General notification engine constants
    Public Const prpShowNews As String = "show_newstab"

    Shared gIsDebug As Boolean = False
    ''' <summary>
    ''' Matches on the current process name, so every other running copy with the same executable
    ''' name is killed. Exceptions from Kill are not caught here and reach the caller.
    ''' </summary>
    Shared Sub killOtherInstances()
        ' Kill all other SolnenorSync.exe processes
        For Each pProcess As Process In Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName)
            If (pProcess.Id <> Process.GetCurrentProcess().Id) Then
                pProcess.Kill()
            End If
        Next
    End Sub

    Public Shared isFirstTime As Boolean = False
    ''' <summary>
    ''' Obtained once from GetInstance when the class is first used, and shared by every method
    ''' below.
    ''' </summary>
    Public Shared errorHandler As ErrorHandler = ErrorHandler.GetInstance()

    ' Check on the existence of a log file
    Public Shared Sub createLogFile()

        ' Each step overwrites pStatus before it runs, so the error log entry names the step that
        ' failed.
        Dim pStatus As String = ""
        Try

            pStatus = "Check if log folder exists: "
            If Not Directory.Exists(getErrorLogPath) Then
                pStatus = "Create log folder: "
                ' CreateDirectory also creates any missing parent folders, so the company and app
                ' folders under application data come into being here too.
                Directory.CreateDirectory(getErrorLogPath)
            End If

            pStatus = "Check if log file exists: "
            ' Create log file entry if the file does not exist
            If Not IO.File.Exists(App.getErrorLogFile) Then
                pStatus = "Create log file: "
                Dim fs As FileStream = IO.File.Create(App.getErrorLogFile)
                Dim sw As New StreamWriter(fs)
                sw.WriteLine("===========================================================")
                sw.WriteLine("- Solnenor! Backup log file")
                sw.WriteLine("- If you experience trouble, please send this file to:")
                sw.WriteLine("  support@quaritec.com")
                sw.WriteLine("===========================================================")
                sw.WriteLine("System: " & System.Environment.OSVersion.ToString)
                sw.WriteLine("===========================================================")
                sw.WriteLine(" ")
                sw.Flush()
                ' Closing the writer also closes fs; the header lines are flushed first so they
                ' are on disk before the handles go.
                sw.Close()
                fs.Close()
            End If
        Catch ex As Exception
            ErrorHandler.GetInstance.WriteToErrorLog(pStatus, ex, ex.Message, True)
            ' The step is logged first and the exception is then rethrown, so showLogFile's catch
            ' can report it to the user.
            Throw ex
        End Try
    End Sub

    ' Use standard windows facilities to open a log file
    Public Shared Sub showLogFile()

        Dim pStatus As String = ""
        Try

            ' Open log file
            pStatus = "Checking log: "
            ' Ensures the file exists before it is handed to the shell, which would fail on a
            ' missing path.
            createLogFile()
            pStatus = "Opening log: "
            Dim proc As New Process
            ' With shell execution, a .log path opens in whatever viewer the system associates
            ' with that extension.
            proc.StartInfo.FileName = App.getErrorLogFile
            proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proc.Start()

        Catch ex As Exception
            ' Failures are only shown as a notification; nothing is rethrown to the caller.
            NotificationManager.NotifyError("Settings", pStatus & ex.Message, False)
        End Try
    End Sub

    Public Shared Function getNewsUrl() As String
        ' Appends getAppVersion as a query value.
        Return "http://www.quaritec.com/latestnews.html?app=solnenor&version=" & getAppVersion()
    End Function

    Public Shared Sub openManual()
        browse("http://www.quaritec.com/products/yadisbackup/yadismanual.html?version=" & getAppVersion())
    End Sub

    Public Shared Sub openBasicManual()
        browse("http://www.quaritec.com/products/yadisbackup/yadismanual/88-basicsteps.html?version=" & getAppVersion())
    End Sub

    Public Shared Sub openFeedback()
        browse("http://quaritec.com/index.php/support?version=" & getAppVersion())
    End Sub

    Public Shared Function isBeta() As Boolean
        ' A missing Release setting counts as a stable build; otherwise a leading "B" marks a
        ' beta, so "B3" returns True.
        If My.Settings.Release Is Nothing Then
            Return False
        Else
            Return My.Settings.Release.StartsWith("B")
        End If
    End Function

    Public Shared Sub openWhatsNew(aBeta As Boolean)
        ' True opens the beta page at its changelog anchor; False opens the same news page that
        ' getNewsUrl builds.
        If aBeta Then
            browse("http://www.quaritec.com/products/yadisbackup/betaversion.html?app=solnenor&version=" & getAppVersion() & "#changelog")
        Else
            browse("http://www.quaritec.com/latestnews.html?app=solnenor&version=" & getAppVersion())
        End If
    End Sub

    Public Shared Sub openQuaritec()
        browse("http://www.quaritec.com?app=solnenor&version=" & getAppVersion())
    End Sub

    Public Shared Sub browse(aUrl As String)
        Try
            ' Starting a URL as a process relies on the shell to open the default browser.
            System.Diagnostics.Process.Start(aUrl)
        Catch ex As Exception
            ' Every failure is both shown and logged; browse never throws.
            NotificationManager.NotifyError("Navigator", ex.Message, False)
            ErrorHandler.GetInstance.WriteToErrorLog("Could not navigate to " & aUrl, ex, "Navigation failed", True)
        End Try
    End Sub

    ' Current skill mode
    Public Shared Property skillMode() As SkillModes
        Get
            ' Key "SkilLevel" is spelled as stored and must match getSkillMode. A missing key
            ' defaults to "Novice" without a warning. The comparison is case-sensitive, so a
            ' stored "novice" raises the warning and yields Novice.
            Dim pSkillmode As String = getProperty("SkilLevel", "Novice")
            If pSkillmode = "Novice" Then
                Return SkillModes.Novice
            ElseIf pSkillmode = "Expert" Then
                Return SkillModes.Expert
            End If
            NotificationManager.NotifyWarning("General settings",
                "Could not find a skill level. Please specify!", False)
            Return SkillModes.Novice
        End Get
        Set(ByVal Value As SkillModes)
        End Set
    End Property

    ' Load skill mode
    Public Shared Function getSkillMode(ByVal aFailOnNotFound As Boolean) As SkillModes
        ' Defaults to "" so that a missing key falls through to Unknown. aFailOnNotFound decides
        ' only whether a warning is shown, since both branches return Unknown.
        Dim pSkillmode As String = getProperty("SkilLevel", "")
        If pSkillmode = "Novice" Then
            Return SkillModes.Novice
        ElseIf pSkillmode = "Expert" Then
            Return SkillModes.Expert
        Else
            If aFailOnNotFound Then
                NotificationManager.NotifyWarning("General settings",
                    "Could not find a skill level. Please specify!", False)
                Return SkillModes.Unknown
            Else
                Return SkillModes.Unknown
            End If
        End If
    End Function

    ' Derive skill mode from string and raise exception if it fails
    Public Shared Function stringToSkillMode(ByVal aSkillMode As String) As SkillModes
        ' Only Nothing throws. Matching ignores case and accepts the aliases standard and
        ' advanced, so "ADVANCED" gives Expert, while "" or any other text falls back to Novice.
        If aSkillMode Is Nothing Then
            Throw New Exception("skillmode may not be empty")
        ElseIf aSkillMode.ToLower = "novice" Or aSkillMode.ToLower = "standard" Then
            Return SkillModes.Novice
        ElseIf aSkillMode.ToLower = "expert" Or aSkillMode.ToLower = "advanced" Then
            Return SkillModes.Expert
        Else
            Return SkillModes.Novice
        End If
    End Function

    ' Load current exe folder
    Public Shared Function getExeFolder() As String
        Dim pExeInfo As IO.FileInfo
        ' Takes the folder of the running executable rather than the current directory, which may
        ' differ.
        pExeInfo = New IO.FileInfo(System.Windows.Forms.Application.ExecutablePath)
        Return pExeInfo.DirectoryName
    End Function

    Public Shared Property runPhase() As RunPhases
        Get
            ' Plain shared state with no side effects; setting it notifies no one.
            Return gRunPhase
        End Get
        Set(ByVal Value As RunPhases)
            gRunPhase = Value
        End Set
    End Property

    Public Shared Property IsDebug() As Boolean
        Get
            Return gIsDebug
        End Get
        Set(ByVal Value As Boolean)
            gIsDebug = Value
        End Set
    End Property

    Public Shared Property GuiVisible() As Boolean
        Get
            Return gGuiVisible
        End Get
        Set(ByVal Value As Boolean)
            gGuiVisible = Value
        End Set
    End Property

    Public Shared Function translate(ByVal pString As String) As String
        If Not pString Is Nothing Then
            ' Replaces every "<%APPNAME%>" with getAppName; Nothing passes through unchanged.
            pString = pString.Replace("<%APPNAME%>", getAppName)
        End If
        Return pString
    End Function

    ' Retrieve the standard error base path for the application
    Public Shared Function getErrorLogPath() As String
        ' Gives <appdata>\<company>\<app>\errors, the folder that createLogFile creates on demand.
        Return getAppDataPath() & gPathSep & "errors"
    End Function

    ' Retrieve the standard log file for the application
    Public Shared Function getErrorLogFile() As String
        Return getErrorLogPath() & gPathSep & "errlog.log"
    End Function

    ' Retrieve the standard group base path for the application
    Public Shared Function getGroupPath() As String
        Return getAppDataPath() & gPathSep & "groups"
    End Function

    ' Retrieve the standard group file for the application
    Public Shared Function getGroupFile() As String
        ' The group file sits in its own groups folder beside config, errors and backlog.
        Return getGroupPath() & gPathSep & "TaskGroups.xml"
    End Function

    ' Retrieve the standard config base path for the application
    Public Shared Function getConfigPath() As String
        Return getAppDataPath() & gPathSep & "config"
    End Function

    ' Retrieve the standard config file for a task
    Public Shared Function getConfigFile(pTaskName As String) As String
        ' For task "Daily" this gives <appdata>\<company>\<app>\config\Task Daily.xml.
        Return getConfigPath() & gPathSep & getConfigName(pTaskName)
    End Function

    ' Retrieve the standard config file name for a task
    Public Shared Function getConfigName(pTaskName As String) As String
        Return gConfigPrefix & pTaskName & gConfigExtention
    End Function

    ' Retrieve the standard filter file for a task
    Public Shared Function getFilterFile(pTaskName As String) As String
        Return getConfigPath() & gPathSep & getFilterName(pTaskName)
    End Function

    ' Retrieve the standard filter file name for a task
    Public Shared Function getFilterName(pTaskName As String) As String
        Return gConfigPrefix & pTaskName & gFilterExtention
    End Function

    ' Retrieve the standard validation key name for the application
    Public Shared Function getValidationName(pTaskName As String) As String
        Return gValidationPrefix & pTaskName & gValidationExtention
    End Function

    ' Retrieve the standard config filter to find config files
    Public Shared Function getConfigFilter() As String
        ' Yields the wildcard "Task *.xml" for listing task config files. Validation files also
        ' end in .xml but start with "lvf_", so they do not match.
        Return gConfigPrefix & "*" & gConfigExtention
    End Function

    ' Retrieve the standard filter to find backlog files
    Public Shared Function getBackLogFilter() As String
        Return "*" & gBackLogExtention
    End Function

    ' Retrieve the standard backlog base path for the application
    Public Shared Function getBackLogPath(pTaskName As String) As String
        ' VB string equality treats Nothing as "", so both tests catch the same inputs.
        If pTaskName = "" Or pTaskName = Nothing Then
            Throw New Exception("Taskname may not be empty!")
        End If
        ' Unlike most path helpers here, this one ends with a separator, so callers can append a
        ' file name directly.
        Return getAppDataPath() & gPathSep & "backlog" & gPathSep & pTaskName & gPathSep
    End Function

    ' Retrieve the standard help base path for the application
    Public Shared Function getHelpPath() As String
        ' Ends with a separator; the overload below appends "<id>.html" to it.
        Return getAppDataPath() & gPathSep & "help" & gPathSep
    End Function

    ' Retrieve the path to the help file.
    Public Shared Function getHelpPath(pHelpId As String) As String
        Return getHelpPath() & pHelpId & ".html"
    End Function

    ' Retrieve contents of a help file
    Public Shared Function getHelpContent(pHelpId As String) As String
        Dim pContent As String = Nothing
        ' Builds the same path as getHelpPath(pHelpId). A missing file yields a "not found" text
        ' instead of an exception, so callers always get displayable content.
        Dim pFile As String = getHelpPath() & pHelpId & ".html"
        If IO.File.Exists(pFile) Then
            pContent = IO.File.ReadAllText(pFile)
        Else
            pContent = pFile & " not found"
        End If
        Return pContent
    End Function


    ' Retrieve the standard application path for the application
    Public Shared Function getAppDataPath() As String
        ' Roams with the user profile: <ApplicationData>\<gCompanyName>\<getAppName>.
        Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) &
                gPathSep & gCompanyName &
                gPathSep & getAppName
    End Function

    ' Retrieve the path separator for the platform
    Public Shared Function getPathSeperator() As String
        Return gPathSep
    End Function

    ' Retrieve the appname for the application
    Public Shared Function getAppName() As String
        Return "Solnenor"
    End Function

    ' Retrieve the displayname for the application
    Public Shared Function getDisplayName() As String
        Return "Solnenor! Backup"
    End Function

    ' Retrieve the appversion for the application
    Public Shared Function getAppVersion() As String
        Return getAppProductVersion()
    End Function

    Public Shared Function getAppAssemblyVersion() As String
        Return System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
    End Function

    ' Retrieve the appversion for the application
    Public Shared Function getAppProductVersion() As String
        Return System.Windows.Forms.Application.ProductVersion.Replace("0.0", "0")
    End Function

    ' Retrieve the full name for the application
    Public Shared Function getAppFullName() As String
        Return getDisplayName() & " " & getAppVersion()
    End Function

    ' Retrieve the release label for the application
    Public Shared Function getReleaseLabel() As String
        ' Reads My.Settings.Release directly; "B12" gives "Beta 12" and any other text gives
        ' "Stable".
        If My.Settings.Release.StartsWith("B") Then
            Return "Beta " & My.Settings.Release.Substring(1)
        Else
            Return "Stable"
        End If
    End Function

    ' Retrieve the description for the application
    Public Shared Function getApplicationDescription() As String
        ' Index 0 takes the first AssemblyDescriptionAttribute; an assembly without one makes this
        ' line throw.
        Dim pDescr As System.Reflection.AssemblyDescriptionAttribute =
            CType(System.Reflection.Assembly.GetExecutingAssembly().GetCustomAttributes(
                GetType(System.Reflection.AssemblyDescriptionAttribute), False)(0), System.Reflection.AssemblyDescriptionAttribute)
        Return pDescr.Description.ToString
    End Function

    ' Retrieve the support email account for the application
    Public Shared Function getSupportEmail() As String
        Return "support@quaritec.com"
    End Function

    ' Add the path separator if needed
    Public Shared Function formattedPath(ByVal path As String) As String
        ' "C:\data" becomes "C:\data\", while a path that already ends with the separator is
        ' returned as is.
        If Not path.EndsWith(getPathSeperator) Then
            path = path & getPathSeperator()
        End If
        Return path
    End Function

    ' Retrieve the property file for the application
    Public Shared Function getAppPropertyFile() As String
        ' The single XML file that getProperty and setProperty load, named after the app and
        ' stored in the app data folder.
        Return getAppDataPath() & getPathSeperator() & getAppName() & ".xml"
    End Function

    Shared Sub createAppPropertyFile()
        Dim w As StreamWriter
        ' Writes a Config root with no children, and only when the file is missing, so existing
        ' settings are never overwritten.
        If Not IO.File.Exists(App.getAppPropertyFile) Then 'if file is not exists then we create it.
            Dim fs As FileStream = IO.File.Create(getAppPropertyFile) 'create the file
            w = New StreamWriter(fs)
            w.WriteLine("<Config>")
            w.WriteLine("</Config>")
            w.Close()
        End If
    End Sub

    ''' <summary>
    ''' Caches the serial for the process lifetime after the first getAppSerial call.
    ''' </summary>
    Shared gSerial As String = Nothing

    Public Shared Function getAppSerial() As String
        If gSerial IsNot Nothing Then
            Return gSerial.ToUpper
        End If
        gSerial = My.Settings.serial
        ' "NOTSET" is the sentinel for "no serial yet". A new one is a 36-character GUID, a dash,
        ' date digits, a dash and time digits, up to 52 characters, which Left cuts to 48. It is
        ' then stored back in My.Settings.
        If gSerial = "NOTSET" Then
            Dim gNewSerial As Guid = Guid.NewGuid()
            gSerial = gNewSerial.ToString() & "-" & Now.Year & Now.Month & Now.Day & "-" & Now.Hour & Now.Minute & Now.Second
            gSerial = Left(gSerial, 48)
            My.Settings.serial = gSerial
        End If
        ' The cached value keeps its original case; only the returned copy is upper-cased.
        Return gSerial.ToUpper
    End Function

    Public Shared Function makeRandomString(ByVal iLength As Integer) As String
        Dim iCount, iFirstCode, iSecondCode, iThirdCode, iforthCode, iRandomCode As Integer
        Dim sResult As String
        ' Seeded from the current millisecond, so the seed takes one of only 1000 values.
        Dim pRandomNumbers As New System.Random(DateTime.Now.Millisecond)
        iFirstCode = 48 ' in acii first number is 48  
        iSecondCode = 57 ' then next 9 number  
        iThirdCode = 65 ' in ascii Letters... A-Z  
        iforthCode = 90

        sResult = "" ' the final string  
        ' Draws are retried until iLength characters are kept, so an iLength of zero or less
        ' returns "".
        Do While iCount < iLength
            ' generates a integer number between first and 90  
            iRandomCode = pRandomNumbers.Next(iFirstCode, iforthCode)
            ' In VB, And binds tighter than Or, so this reads as (digit range) Or (letter range).
            ' A draw of 55 keeps "7", while 60 falls between the ranges and is discarded.
            If iRandomCode >= iFirstCode And iRandomCode <= iSecondCode Or iRandomCode >= iThirdCode And iRandomCode <= iforthCode Then
                sResult = sResult & Chr(iRandomCode) 'convert ascii to character then adding each generates numbers until it reach it's condition  
                iCount += 1
            End If
        Loop
        Return sResult
    End Function

    Public Shared Function generateHash(ByVal SourceText As String) As String
        Dim CodedString As String = Nothing
        Dim EncryptedBytes As [Byte]()
        Dim UniCode As New UnicodeEncoding()

        ' Convert the string into an array of bytes.
        Dim MessageBytes As [Byte]() = UniCode.GetBytes(SourceText)

        ' Create the service provider and encrypt the message.
        Dim Md5 As New MD5CryptoServiceProvider()
        EncryptedBytes = Md5.ComputeHash(MessageBytes)

        ' The hash is a binary value, so convert it to a hex-coded
        ' string before passing it to the return value.
        Dim CodedStringBuilder As New StringBuilder()
        For Each bNext As Byte In EncryptedBytes
            ' Each byte becomes uppercase hex with at least one digit: 255 gives "FF" and 10 gives
            ' "A". The result can therefore be anywhere from 16 to 32 characters.
            CodedStringBuilder.Append(String.Format("{0:X1}", bNext))
        Next bNext
        CodedString = CodedStringBuilder.ToString()

        Return CodedString
    End Function

    ' Check on UAC
    Public Shared Function hasUAC() As Boolean
        ' Major version 6 and above counts as having UAC.
        Return System.Environment.OSVersion.Version.Major >= 6
    End Function

    ' Set or unset the app as a startup program
    Public Shared Function runAtStartup(ByVal aAppName As String, ByVal doRun As Boolean, ByVal aAllUsers As Boolean) As Boolean
        ' Set the environment
        Dim startInfo As New ProcessStartInfo
        ' Shell execution lets the helper start with elevation if it requires it, which a direct
        ' process start would not allow.
        startInfo.UseShellExecute = True
        startInfo.WorkingDirectory = Environment.CurrentDirectory
        startInfo.FileName = getExeFolder() & "\RunAtStartup.exe"
        ' The executable path is quoted so that spaces in it survive as one argument; flags are
        ' appended below in the order -allusers, then -unset.
        startInfo.Arguments = " -name=" & aAppName & " -app=""" & Application.ExecutablePath & """"
        If aAllUsers Then
            startInfo.Arguments = startInfo.Arguments & " -allusers"
        End If
        If Not doRun Then
            startInfo.Arguments = startInfo.Arguments & " -unset"
        End If

        ' Run the setup
        Try
            Dim p As Process = System.Diagnostics.Process.Start(startInfo)
            ' Waits at most 10 seconds and does not check the exit code; after the wait the
            ' RunAtStartup property is set to doRun.
            p.WaitForExit(10000) ' Wait 10 seconds max.
            setBoolProperty("RunAtStartup", doRun)
            Return True
        Catch exception As Exception
            ' Only a failure to start the helper reaches this catch; the caller then gets False
            ' and the property stays unchanged.
            NotificationManager.NotifyFailure("RunAtStartup", "Could not set startup behaviour: " & exception.Message, False)
            Return False
        End Try

    End Function

    Public Shared Function runAtStartup() As Boolean
        'Determine whether to run this code
        Dim currentUserRegkeyRun As RegistryKey
        Dim allusersRegkeyRun As RegistryKey

        ' The key is opened read-only
        currentUserRegkeyRun = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)
        allusersRegkeyRun = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)

        'Determine whether to run this code
        Try
            ' True if the app name has a value in either the current-user or the machine-wide Run
            ' key.
            If (currentUserRegkeyRun.GetValue(App.getAppName) Is Nothing) And (allusersRegkeyRun.GetValue(App.getAppName) Is Nothing) Then
                Return False
            Else
                Return True
            End If
        Finally
            ' Closed, so that the next call reads what RunAtStartup.exe wrote meanwhile.
            currentUserRegkeyRun.Close()
            allusersRegkeyRun.Close()
        End Try
    End Function

    Public Shared Function runAtStartupAllUsers() As Boolean
        Dim allusersRegkeyRun As RegistryKey
        ' The key is opened read-only
        allusersRegkeyRun = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)
        Try
            ' Checks only the machine-wide Run key, so a current-user-only entry returns False
            ' here.
            If (allusersRegkeyRun.GetValue(App.getAppName) Is Nothing) Then
                Return False
            Else
                Return True
            End If
        Finally
            allusersRegkeyRun.Close()
        End Try
    End Function

    ' Determine if the new Info tab may be shown
    Public Shared Function mayShowNews() As Boolean
        ' Reads the Y/N property named by prpShowNews; a missing key means the tab stays hidden.
        Return getBoolProperty(prpShowNews, False)
    End Function

    ' Determine if the config file exists
    Public Shared Function checkConfigFile() As Boolean
        Dim pFileName As String = getAppPropertyFile()
        ' Same check as hasConfigFile below.
        Return (System.IO.File.Exists(pFileName))
    End Function

    ' Create initial config file
    Public Shared Function createConfigFile() As Boolean
        Dim xml As New Xml.XmlDocument
        Dim root As XmlElement
        root = xml.CreateElement("Config")
        xml.AppendChild(root)
        ' Save overwrites any existing file, so calling this while the file exists discards every
        ' stored property; getProperty calls it only after FileNotFoundException.
        xml.Save(getAppPropertyFile)
        Return True
    End Function

    ' Check config file
    Public Shared Function hasConfigFile() As Boolean
        Return IO.File.Exists(getAppPropertyFile)
    End Function

    ' Retrieve a property value
    Public Shared Function getBoolProperty(ByVal pPropertyName As String, ByVal pDefaultValue As Boolean) As Boolean
        Dim pDefaultString As String = "N"
        ' Only the exact stored text "Y" reads as True; "yes", "y" or anything else reads as
        ' False.
        If pDefaultValue Then pDefaultString = "Y"
        Dim pValueString As String = getProperty(pPropertyName, pDefaultString)
        If pValueString = "Y" Then Return True Else Return False
    End Function

    ' Retrieve a property value
    Public Shared Function getSecuredProperty(ByVal pPropertyName As String, ByVal pDefaultValue As String) As String
        ' Passes Nothing as the default so that a missing key is detected. The caller's default is
        ' then returned as plain text without decryption.
        Dim pValue As String = getProperty(pPropertyName, Nothing)
        If pValue Is Nothing Then Return pDefaultValue
        ' Values must have been written by setSecuredProperty with the same ekey1, or decryption
        ' will not return the original text.
        Return Encryption.Decrypt(pValue, ekey1())
    End Function

    ' Retrieve a property value
    Public Shared Function getProperty(ByVal pPropertyName As String, ByVal pDefaultValue As String) As String
        Dim pFileName As String = getAppPropertyFile()
        Dim pValue As String
        Dim xmlDoc As XmlDocument = New XmlDocument

        ' load the config document
        Try
            xmlDoc.Load(pFileName)
            ' Matches the first element with this tag anywhere in the document. When none exists,
            ' the index returns Nothing and InnerText throws the NullReferenceException that the
            ' next catch treats as "key not present".
            pValue = xmlDoc.GetElementsByTagName(pPropertyName)(0).InnerText
        Catch ex As NullReferenceException
            pValue = pDefaultValue
            ' Property does not exist.
            ' No notification needed.
        Catch ex As FileNotFoundException
            ' The file is recreated empty, then the event is logged and shown, and the default is
            ' returned. A missing folder raises a different exception and ends in the general
            ' catch instead.
            createConfigFile()
            errorHandler.WriteToErrorLog(ex.Message, ex, "Could not read App property " & pPropertyName, True)
            NotificationManager.NotifyError(App.getAppName, "Config file missing: " & pFileName, False)
            pValue = pDefaultValue
        Catch ex As Exception
            errorHandler.WriteToErrorLog(ex.Message, ex, "Could not read App property " & pPropertyName, True)
            NotificationManager.NotifyError(App.getAppName, "Config property could not be loaded: " & vbNewLine & ex.GetType.ToString() & vbNewLine & ex.Message, False)
            pValue = pDefaultValue
        End Try

        Return pValue
    End Function

    ' Set a property value
    Public Shared Sub setBoolProperty(ByVal pPropertyName As String, ByVal pValue As Boolean)
        If pValue Then
            setProperty(pPropertyName, "Y")
        Else
            setProperty(pPropertyName, "N")
        End If
    End Sub

    ' Set a property value
    Public Shared Sub setSecuredProperty(ByVal pPropertyName As String, ByVal pValue As String)
        Dim pEncrypted As String
        ' Stored encrypted with ekey1 so that getSecuredProperty can reverse it.
        pEncrypted = Encryption.Encrypt(pValue, ekey1())
        setProperty(pPropertyName, pEncrypted)
    End Sub

    ' Set a property value
    Public Shared Sub setProperty(ByVal pPropertyName As String, ByVal pValue As String)
        Dim pFileName As String = getAppPropertyFile()
        Dim xmlDoc As XmlDocument = New XmlDocument

        ' load the config document
        Try
            ' The whole file is loaded, edited in memory and saved back, so concurrent writers can
            ' overwrite each other's changes.
            xmlDoc.Load(pFileName)

            Dim AppNode As XmlNode = xmlDoc.GetElementsByTagName("Config")(0)

            ' Add config node if it is not present yet.
            If AppNode Is Nothing Then
                Dim appElement As XmlElement = xmlDoc.CreateElement("Config")
                AppNode = xmlDoc.DocumentElement.AppendChild(appElement)
            End If

            ' Get property node
            Dim iNode As XmlNode = xmlDoc.GetElementsByTagName(pPropertyName)(0)

            ' Add property node if it is not present
            If iNode Is Nothing Then
                Dim iElement As XmlElement = xmlDoc.CreateElement(pPropertyName)
                iElement.InnerText = pValue
                AppNode.AppendChild(iElement)
            Else
                iNode.InnerText = pValue
            End If

            xmlDoc.Save(pFileName)
            xmlDoc = Nothing

        Catch ex As NullReferenceException
            ' For example, a document without a root element makes DocumentElement Nothing and
            ' lands here.
            NotificationManager.NotifyError(App.getAppName, "Config file corrupt: " & pFileName, False)
        Catch ex As FileNotFoundException
            createAppPropertyFile()
            NotificationManager.NotifyError(App.getAppName, "Config file missing: " & pFileName, False)
        Catch ex As Exception
            NotificationManager.NotifyError(App.getAppName, "Config property could not be saved: " & vbNewLine & ex.GetType.ToString() & vbNewLine & ex.Message, False)
        End Try
    End Sub

    Public Shared Sub checkForUpdate(ByVal aCheckManual As Boolean)
        gCheckUpdateManual = aCheckManual
        ' A manual check always runs; an automatic check runs only when UpdateOnStartup is not set
        ' to N, since a missing key defaults to Y.
        If aCheckManual Or getBoolProperty("UpdateOnStartup", True) Then
            ' gCheckUpdateManual is written before Start so that the thread sees this call's
            ' value.
            Dim pThread As New System.Threading.Thread(AddressOf checkforUpdateProcess)
            pThread.Start()
        End If
    End Sub

    Private Shared Sub checkforUpdateProcess()
        Dim updater As New Updater

        Dim pUpdateStatus As Updater.UpdateStatus
        Dim pTargetFile As String = ""
        ' The check runs on its own thread, so the network call does not block the caller.
        pUpdateStatus = updater.AutoUpdate(pTargetFile, "http://update.quaritec.com/", Not gCheckUpdateManual)

        If pUpdateStatus = Updater.UpdateStatus.OutOfDate Then
            If gCheckUpdateManual Then NotificationManager.NotifyInfo(getAppFullName(), "Installing new version, " & getAppName() & " will be shut down", False)
            ' shuttingDown is set before shutdownApp, and the mode is forced to User, so an
            ' update-driven exit shuts tasks down as a user exit.
            NotificationManager.shuttingDown = True
            gShutDownMode = ShutdownModes.User
            shutdownApp(shutdownMode)
            Application.Exit()
        ElseIf pUpdateStatus = Updater.UpdateStatus.UpToDate Then
            If gCheckUpdateManual Then
                NotificationManager.NotifyInfo(getAppFullName(), "Version is up to date.", False)
                ' The message box appears only for manual checks; automatic checks that find no
                ' update stay silent.
                MsgBox("Your version of " & getDisplayName() & " is up to date.", MsgBoxStyle.Information, getAppFullName())
            End If
        ElseIf pUpdateStatus = Updater.UpdateStatus.Failure Then
            ' A blank Exception is passed because none exists at this point; the details are
            ' carried only by the message text.
            Dim ex As New Exception()
            errorHandler.WriteToErrorLog(getAppFullName() & ":Update check failed!" + vbCrLf + "See to the log file for details.", ex, "Error in " & getAppFullName(), True)
        End If
    End Sub

    Public Shared Property shutdownMode() As ShutdownModes
        Get
            Return gShutDownMode
        End Get
        Set(ByVal Value As ShutdownModes)
            gShutDownMode = Value
        End Set
    End Property

    ' Shut down the application and record its status
    Public Shared Sub shutdownApp(ByVal pMode As ShutdownModes)
        ' Flag that save changes should be ignored.
        NotificationManager.shuttingDown = True
        If Not WorkSpaceManager.getInstance.gTaskManager Is Nothing Then
            ' "rough" is written before the task manager shuts down, so if shutdown does not
            ' finish, the registry keeps "rough". Without a task manager, this step and the task
            ' and notification shutdown are skipped.
            setAppStatus("rough")
            WorkSpaceManager.getInstance.gTaskManager.shutDown(pMode, True)
            NotificationManager.shutdown(pMode)
        End If
        ' The final status depends only on criticalErrorOccured and replaces the earlier "rough"
        ' value.
        If errorHandler.criticalErrorOccured = False Then
            setAppStatus("gracefull")
        Else
            setAppStatus("error")
        End If
    End Sub

    ' Determine drive type
    Public Shared Function DriveType(ByVal Drive As String) As DriveTypes
        Try
            If String.IsNullOrEmpty(Drive) Then Return DriveTypes.Unknown
            ' UNC paths such as "\\server\share" are reported as Network without any query.
            If Drive.StartsWith("\\") Then Return DriveTypes.Network
            ' Normalises "D" and "D:" to "D:\" so that DriveInfo receives a root path.
            If Len(Drive) = 1 Then Drive = Drive + ":\"
            If Len(Drive) = 2 And Drive.EndsWith(":") Then Drive = Drive + "\"

            Dim drives As DriveInfo = New DriveInfo(Drive)

            ' NoRootDirectory, Unknown and any other value not listed here map to Unknown.
            Select Case drives.DriveType
                Case Is = System.IO.DriveType.Removable : Return DriveTypes.Removable 'USB, floppy drive, mobile drive, iPod, phone as USB storage, etc.
                Case Is = System.IO.DriveType.Fixed : Return DriveTypes.Fixed
                Case Is = System.IO.DriveType.Network : Return DriveTypes.Network
                Case Is = System.IO.DriveType.CDRom : Return DriveTypes.DVD
                Case Is = System.IO.DriveType.Ram : Return DriveTypes.RAM
                Case Else : Return DriveTypes.Unknown
            End Select
        Catch ex As Exception
            Return DriveTypes.Unknown
        End Try
    End Function

    ' Determine drive volume label
    Public Shared Function DriveVolume(ByVal Drive As String) As String
        Try
            ' Empty and UNC input return "", while any failure returns "?", for example an empty
            ' DVD drive whose label cannot be read.
            If String.IsNullOrEmpty(Drive) Then Return ""
            If Drive.StartsWith("\\") Then Return ""
            If Len(Drive) = 1 Then Drive = Drive + ":\"
            If Len(Drive) = 2 And Drive.EndsWith(":") Then Drive = Drive + "\"

            Dim drives As DriveInfo = New DriveInfo(Drive)
            Return drives.VolumeLabel
        Catch ex As Exception
            Return "?"
        End Try
    End Function

    ''' <summary>
    ''' Key for every secured property; changing what it returns leaves previously stored secured
    ''' values unreadable.
    ''' </summary>
    Public Shared Function ekey1() As String
        'random string used as key
        Return "YOUR_ENCRYPTION_KEY"
    End Function

    Public Shared Function setAppStatus(ByVal aStatus As String) As Boolean
        Try
            ' Opens HKCU\Software\<company>\<app> for writing; OpenSubKey returns Nothing when the
            ' key is missing, which leads into the block below.
            Dim pTaskRegistry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\" & App.gCompanyName & "\" & App.getAppName, True)

            ' Regkey missing, make sure it is present
            If pTaskRegistry Is Nothing Then
                ' Create tree
                pTaskRegistry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
                ' Both levels are created from the Software key, and the target is then reopened
                ' writable, because SetValue needs a key opened with write access.
                pTaskRegistry.CreateSubKey(App.gCompanyName)
                pTaskRegistry.CreateSubKey(App.gCompanyName & "\" & App.getAppName)
                pTaskRegistry.Close()
                pTaskRegistry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\" & App.gCompanyName & "\" & App.getAppName, True)
            End If

            ' Set status value in regkey.
            pTaskRegistry.SetValue("status", aStatus)

            pTaskRegistry.Close()
            Return True
        Catch ex As Exception
            NotificationManager.NotifyError(App.getAppName(), "Cannot set object status: " & ex.Message, False)
            Return False
        End Try

    End Function

    Public Shared Function setTaskStatus(ByVal aTaskName As String, ByVal aStatus As String) As Boolean
        Try
            ' Task keys live under Software\<company>\Tasks\<task>; a backslash in the task name
            ' would produce nested keys.
            Dim pTaskRegistry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\" & App.gCompanyName & "\Tasks\" & aTaskName, True)

            ' Regkey missing, make sure it is present
            If pTaskRegistry Is Nothing Then
                ' Create tree
                pTaskRegistry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
                ' CreateSubKey opens a level that already exists instead of failing, so repeating
                ' the company and Tasks levels is harmless.
                pTaskRegistry.CreateSubKey(App.gCompanyName)
                pTaskRegistry.CreateSubKey(App.gCompanyName & "\Tasks")
                pTaskRegistry.CreateSubKey(App.gCompanyName & "\Tasks\" & aTaskName)
                pTaskRegistry.Close()
                pTaskRegistry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\" & App.gCompanyName & "\Tasks\" & aTaskName, True)
            End If

            ' Set status value in regkey.
            pTaskRegistry.SetValue("status", aStatus)

            pTaskRegistry.Close()
            Return True
        Catch ex As Exception
            NotificationManager.NotifyError(aTaskName, "Cannot set object status: " & ex.Message, False)
            Return False
        End Try

    End Function

    Public Shared Function getAppStatus(ByVal aDefaultStatus As String) As String
        Try
            ' Reads the key written by setAppStatus; a missing key, value or any exception yields
            ' aDefaultStatus.
            Dim pTaskRegistry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\" & App.gCompanyName & "\" & App.getAppName, True)

            ' Regkey missing, return the default
            If pTaskRegistry Is Nothing Then Return aDefaultStatus

            ' Check status value in regkey. 
            Dim pStatus As String = CStr(pTaskRegistry.GetValue("status"))

            ' Status field missing or empty
            If pStatus Is Nothing Then Return aDefaultStatus

            Return pStatus
        Catch ex As Exception
            NotificationManager.NotifyError(App.getAppName, "Cannot set object status: " & ex.Message, False)
            Return aDefaultStatus
        End Try

    End Function

    Public Shared Function getTaskStatus(ByVal aObject As String, ByVal aDefaultStatus As String) As String
        Try
            ' Mirrors getAppStatus for a task key written by setTaskStatus.
            Dim pTaskRegistry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\" & App.gCompanyName & "\Tasks\" & aObject, True)

            ' Regkey missing, return the default
            If pTaskRegistry Is Nothing Then Return aDefaultStatus

            ' Check status value in regkey. 
            Dim pStatus As String = CStr(pTaskRegistry.GetValue("status"))

            ' Status field missing or empty
            If pStatus Is Nothing Then Return aDefaultStatus

            Return pStatus
        Catch ex As Exception
            NotificationManager.NotifyError(aObject, "Cannot set object status: " & ex.Message, False)
            Return aDefaultStatus
        End Try

    End Function


    ''' <summary>
    ''' Checks proxy modes in a fixed order: the default system proxy if either the stored flag or
    ''' the argument asks for it, then the browser proxy, then user-set proxy values. When none
    ''' applies or creation fails, it returns Nothing, which callers must handle.
    ''' </summary>
    Public Shared Function getWebClient(ByVal useDefaultProxy As Boolean) As System.Net.WebClient
        Try
            Dim pUseDefaultProxy As Boolean = getBoolProperty("UseDefaultProxy", True)
            Dim pUseBrowserProxy As Boolean = getBoolProperty("UseBrowserProxy", False)
            Dim pUserProxy As Boolean = getBoolProperty("UseUserSetProxy", False)

            ' UseDefaultProxy defaults to Y, so on a fresh config the default proxy branch wins
            ' even when the argument is False.
            If pUseDefaultProxy Or useDefaultProxy Then

                Dim pWebClient As New Net.WebClient
                Try
                    pWebClient.UseDefaultCredentials = True
                    pWebClient.Proxy.Credentials = System.Net.CredentialCache.DefaultNetworkCredentials
                Catch ex As Exception
                    ' A failure to set credentials is logged, but the client is still returned
                    ' without them.
                    ErrorHandler.GetInstance.WriteToErrorLog(ex.Message, ex, "Could not set default credentials for WebClient", True)
                    If Not ex.InnerException Is Nothing Then
                        ErrorHandler.GetInstance.WriteToErrorLog(ex.InnerException.Message, ex.InnerException, "Could not set default credentials for WebClient - InnerException", True)
                    End If
                End Try
                Return pWebClient

            ElseIf pUseBrowserProxy Then

                Dim pWebClient As New Net.WebClient
                pWebClient.Proxy.Credentials = System.Net.CredentialCache.DefaultNetworkCredentials
                Return pWebClient

            ElseIf pUserProxy Then

                Dim pAddress, pUserName, pPassWord, pDomain, pPort As String

                ' Every proxy value is stored encrypted, the port included; when no port is
                ' stored, "80" is used.
                pPort = getSecuredProperty("ProxyPort", "80")

                ' Rejects a non-numeric port before CInt, so "abc" produces a notification and
                ' Nothing instead of a conversion error.
                If Not IsNumeric(pPort) Then
                    NotificationManager.NotifyError("Proxy settings", "Port number must be numeric, not " & pPort, False)
                    Return Nothing
                End If

                pAddress = getSecuredProperty("ProxyAddress", "")
                pUserName = getSecuredProperty("ProxyUserName", "")
                pPassWord = getSecuredProperty("ProxyPassWord", "")
                pDomain = getSecuredProperty("ProxyDomain", "")

                Dim pWebProxy As New System.Net.WebProxy(pAddress, CInt(pPort))

                ' A non-empty domain selects the three-argument credential; otherwise only the
                ' user name and password are used.
                If Not pDomain = "" Or pDomain.Length > 0 Then
                    pWebProxy.Credentials = New System.Net.NetworkCredential(pUserName, pPassWord, pDomain)
                Else
                    pWebProxy.Credentials = New System.Net.NetworkCredential(pUserName, pPassWord)
                End If

                Dim pWebClient As New Net.WebClient
                ' Replaces the client's proxy with the configured WebProxy; for example, a port of
                ' "8080" yields WebProxy(address, 8080).
                pWebClient.Proxy = pWebProxy
                Return pWebClient

            Else

                NotificationManager.NotifyError("Proxy settings", "No proxy type specified!", False)
                Return Nothing

            End If

        Catch ex As Exception
            NotificationManager.NotifyError("Proxy settings", "WebClient creation failed: " & ex.Message, False)
            ErrorHandler.GetInstance.WriteToErrorLog(ex.Message, ex, "Could not create WebClient", True)
            If Not ex.InnerException Is Nothing Then
                ErrorHandler.GetInstance.WriteToErrorLog(ex.InnerException.Message, ex.InnerException, "Could not create WebClient - InnerException", True)
            End If
            Return Nothing
        End Try
    End Function

    Public Shared Function createObjectName(ByVal aName As String) As String
        ' Only spaces are replaced, so "My Task" becomes "My_Task" and other characters pass
        ' through.
        Return aName.Replace(" ", "_")
    End Function

    Public Shared Sub Hide()
        For Each form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            ' Each form is minimised before it is hidden, so it comes back minimised when shown
            ' again.
            form.WindowState = FormWindowState.Minimized
            form.Hide()
        Next
        ' Forces a full garbage collection after the forms are hidden.
        GC.Collect()
    End Sub

End Class
