' Holds the settings of one backup task and reads and writes them as an XML file whose elements
' each wrap a single CDATA value. It keeps an IOResource target, FTP or network, and forwards many
' of the values to it. The constructor only records the file name. loadConfig then reads the file,
' builds the target that matches the stored Type and fills the fields, and saveConfig writes
' everything back under a file name derived from the task name. Target paths may hold date and
' user tokens that are resolved each time TargetPath is read. Members that touch gTarget need
' loadConfig or the target setter to have run first.
Option Strict Off
Option Explicit On
Imports System.Xml
Imports System.IO
Imports System.Math
Imports Solnenor.App

Public Class TaskConfiguration

    Private gXmlConfig As New XmlDocument
    Private gLoaded As Boolean = False
    Private gEditMode As App.SkillModes = App.SkillModes.Novice
    Private gTaskType As String = ""
    Private gName As String = ""
    Private gSourcePath As String = ""
    Private gSourceUser As String = ""
    Private gSourcePwd As String = ""
    Private gIncludeSubDir As Boolean = True
    Private gProcessCreateEvents As Boolean = True
    Private gProcessChangeEvents As Boolean = True
    Private gProcessDeleteEvents As Boolean = False
    ''' <summary>
    ''' Flags from System.IO.NotifyFilters OR-ed together: FileName 1, DirectoryName 2 and Size 8
    ''' give 11. loadConfig uses this as the fallback when no EventFilter element exists.
    ''' </summary>
    Public Const defaultEventFilter As Integer = NotifyFilters.FileName Or NotifyFilters.DirectoryName Or NotifyFilters.Size
    ''' <summary>
    ''' Stays 0 until loadConfig reads EventFilter or a caller sets eventFilter.
    ''' </summary>
    Private gEventFilter As Integer = 0
    Private gRemoteServer As String = ""
    Private gTargetPath As String = ""
    Private gTargetUser As String = ""
    Private gTargetPwd As String = ""
    Private gPreserveDirStructure As Boolean = True
    Private gBaseFilter As String = "*.*"
    Private gFilter As TaskFilter
    Private gFiltersLoaded As Boolean = False
    Private gGroupName As String

    ''' <summary>
    ''' Starts at construction time, so isTimeToBacklog turns true almost at once until
    ''' calcNextBacklogTime pushes it forward.
    ''' </summary>
    Private gBackLogDate As Date = Now
    Private gStartMode As StartModes = StartModes.Automatic
    Private gDescription As String = ""
    Private gBackupDelay As Integer = 3
    Private gNeedsValidation As Boolean = True
    Private gNeedsSaving As Boolean = False
    Private gConfigFile As String
    ''' <summary>
    ''' Name of the file last loaded or saved. saveConfig compares it with the new name to remove a
    ''' file left over after a rename.
    ''' </summary>
    Private gOldConfigFile As String
    Private gNrOfBackLogFiles As Integer = -1
    Private gRunMode As RunModes = RunModes.Startup
    Private gBacklogMode As BacklogModes = BacklogModes.Startup
    Private gCopyMode As App.CopyMode = App.CopyMode.None
    Private gInitialized As Boolean = False
    ''' <summary>
    ''' Holds 0 until loadConfig fills it, with cInternalBufferSize (64) as the fallback, or the
    ''' BufferSize setter runs.
    ''' </summary>
    Private gInternalBufferSize As Integer
    Private gPathSeperator As String = System.IO.Path.DirectorySeparatorChar
    Private Const cInternalBufferSize As Integer = 64
    Private gErrorHandler As ErrorHandler = ErrorHandler.GetInstance()

    ''' <summary>
    ''' Set by loadConfig from the stored Type, or from outside through target. Most forwarding
    ''' properties and saveConfig dereference it without a null check.
    ''' </summary>
    Private gTarget As IOResource = Nothing

    ''' <summary>
    ''' Case-insensitive substring test: any occurrence of the parent text inside the child text
    ''' counts, not just a leading one. For example "c:\data" inside "C:\DATA\x" gives True.
    ''' </summary>
    Private Function isParent(ByVal pParentPath As String, ByVal pChildPath As String) As Boolean
        If pChildPath.ToUpper().Contains(pParentPath.ToUpper()) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The source path is passed as the parent, so this is True when the app data folder lies
    ''' under, or textually contains, the task's source path. loadFilters uses it to add a filter on
    ''' that folder.
    ''' </summary>
    Public Function protectSysPaths() As Boolean
        If (isParent(SourcePath, App.getAppDataPath())) Then
            Return True
        End If
        Return False
    End Function


    Public Property editMode() As App.SkillModes
        Get
            Return gEditMode
        End Get
        Set(ByVal value As App.SkillModes)
            gEditMode = value
        End Set
    End Property

    ''' <summary>
    ''' The setter copies the task name onto the new resource, so the value must not be Nothing.
    ''' </summary>
    Public Property target() As IOResource
        Get
            Return gTarget
        End Get
        Set(ByVal vTarget As IOResource)
            gTarget = vTarget
            gTarget.name = gName
        End Set
    End Property

    Public Property groupName() As String
        Get
            Return gGroupName
        End Get
        Set(ByVal value As String)
            gGroupName = value
        End Set
    End Property

    Public Property nrOfBacklogFiles() As Integer
        Get
            Return gNrOfBackLogFiles
        End Get
        Set(ByVal value As Integer)
            gNrOfBackLogFiles = value
        End Set
    End Property
    Public Property runMode() As RunModes
        Get
            Return gRunMode
        End Get
        Set(ByVal value As RunModes)
            gRunMode = value
        End Set
    End Property

    Public Property backlogMode() As BacklogModes
        Get
            Return gBacklogMode
        End Get
        Set(ByVal value As BacklogModes)
            gBacklogMode = value
        End Set
    End Property

    Public Property copyMode() As App.CopyMode
        Get
            Return gCopyMode
        End Get
        Set(ByVal value As App.CopyMode)
            gCopyMode = value
        End Set
    End Property

    Public Property processCreateEvents() As Boolean
        Get
            Return gProcessCreateEvents
        End Get
        Set(ByVal value As Boolean)
            gProcessCreateEvents = value
        End Set
    End Property

    Public Property processChangeEvents() As Boolean
        Get
            Return gProcessChangeEvents
        End Get
        Set(ByVal value As Boolean)
            gProcessChangeEvents = value
        End Set
    End Property

    Public Property processDeleteEvents() As Boolean
        Get
            Return gProcessDeleteEvents
        End Get
        Set(ByVal value As Boolean)
            gProcessDeleteEvents = value
        End Set
    End Property

    Public Property eventFilter() As Integer
        Get
            Return gEventFilter
        End Get
        Set(ByVal value As Integer)
            gEventFilter = value
        End Set
    End Property

    ''' <summary>
    ''' Time after which a backlog pass is due, as last set by calcNextBacklogTime.
    ''' </summary>
    Public Function nextBacklogTime() As Date
        Return gBackLogDate
    End Function

    Public Function isTimeToBacklog() As Boolean
        ' True only once the stored time is strictly earlier than now, so a time equal to now
        ' still waits.
        Return (Date.Compare(gBackLogDate, Now) < 0)
    End Function

    Public Sub calcNextBacklogTime()
        ' The delay is floored at one second. A bufferingDelay of 0 or less schedules 1 s ahead,
        ' and 30 schedules 30 s ahead. loadConfig calls this only after bufferingDelay has been
        ' read.
        gBackLogDate = Now.AddSeconds(Max(gTarget.bufferingDelay, 1))
    End Sub

    Public Sub notifyTargetUnavailable(ByVal aForse As Boolean, ByVal aMode As BackupMode)

        ' Manual and "All" runs always warn and leave the notified flag untouched, so every retry
        ' warns again. Automatic runs warn only when the target asks for it or aForse is set, and
        ' then mark the target as notified.
        If aMode = BackupMode.BacklogManual Or aMode = BackupMode.CopyManual Or aMode = BackupMode.BacklogAll Or aMode = BackupMode.CopyAll Then
            NotificationManager.NotifyWarning(Name,
               "Target drive (" & System.IO.Path.GetPathRoot(TargetPath) & ") is not available!" & vbCrLf _
             & "Make the drive available and then try again.", False)
        ElseIf target.mustNotifyNotAvailable Or aForse Then
            NotificationManager.NotifyWarning(Name,
               "Target drive (" & System.IO.Path.GetPathRoot(TargetPath) & ") is not available!" & vbCrLf _
            & "You can keep on working." & vbCrLf _
            & "The files will be backed up when the drive becomes available.", False)
            target.setNotAvailableNotified()
        End If
    End Sub

    Public Sub notifyTargetNotValid(ByVal aForce As Boolean, ByVal aBackupMode As BackupMode)
        ' Warns once per target unless aForce is set, because notValidNotified is raised after the
        ' first message.
        If Not target.notValidNotified Or aForce Then
            Dim msg As String = ""
            ' Automatic modes tell the user the file will be saved later. Manual and "All" modes
            ' ask them to validate and retry.
            If aBackupMode = BackupMode.BacklogAutomatic Or aBackupMode = BackupMode.CopyAutomatic Then
                msg = "Target location (" & TargetPath & ") is not validated!" & vbCrLf _
                      & "Once a validated target location becomes available, the file will be saved."
            Else
                msg = "Target location (" & TargetPath & ") is not validated!" & vbCrLf _
                      & "Validate the location and then try again."
            End If
            ' The request carries a LocationValidationDialog and this configuration, so clicking
            ' the notification can open validation for this task.
            Dim lRequest As New NotificationRequest(NotificationRequest.NotifyType.Request, New LocationValidationDialog(), Me)
            NotificationManager.NotifyUrgentRequest(Name, msg & vbCrLf & vbCrLf & "If you want to validate this location now, click here!", lRequest)

            target.notValidNotified = True
        End If
    End Sub

    'The constructor sets the configfile
    Public Sub New(ByVal pConfigFile As String)
        gConfigFile = pConfigFile
    End Sub

    ''' <summary>
    ''' Shared 64, the same value loadConfig uses when no BufferSize element is present.
    ''' </summary>
    Public Shared ReadOnly Property defaultBufferSize() As Integer
        Get
            defaultBufferSize = cInternalBufferSize
        End Get
    End Property

    Public Overloads Property pathSeperator() As String
        Get
            pathSeperator = gPathSeperator
        End Get
        Set(ByVal Value As String)
            gPathSeperator = Value
        End Set
    End Property
    Public ReadOnly Property loaded() As Boolean
        Get
            loaded = gLoaded
        End Get
    End Property

    'Backup Set Type
    Public Property Type() As String
        Get
            Type = gTaskType
        End Get
        Set(ByVal Value As String)
            gTaskType = Value
            gNeedsSaving = True
        End Set
    End Property
    'Backup Set Name
    Public Property Name() As String
        Get
            Name = gName
        End Get
        Set(ByVal Value As String)
            ' A name of 33 or more characters is cut to its first 32, as many as the editor's
            ' name box takes.
            gName = Value
            ' Example: a 40-character name keeps characters 0–31. The target name and the saved
            ' file name both use the shortened value.
            If gName.Length > 32 Then gName = gName.Substring(0, 32)
            gNeedsSaving = True
            ' Keeps the target's name in step with the task when a target already exists, because
            ' the target setter only copies the name once.
            If Not gTarget Is Nothing Then gTarget.name = gName
        End Set
    End Property

    'sourceDirectory path.
    Public Property SourcePath() As String
        Get
            SourcePath = gSourcePath
        End Get
        Set(ByVal Value As String)
            gSourcePath = Value
            gNeedsSaving = True
            ' The target gets the new source path only if it exists. A target assigned later keeps
            ' whatever source path it already had.
            If Not gTarget Is Nothing Then gTarget.sourcePath = Value
        End Set
    End Property
    Public Property SourceUser() As String
        Get
            SourceUser = gSourceUser
        End Get
        Set(ByVal Value As String)
            gSourceUser = Value
            gNeedsSaving = True
        End Set
    End Property
    Public Property SourcePwd() As String
        Get
            SourcePwd = gSourcePwd
        End Get
        Set(ByVal Value As String)
            gSourcePwd = Value
            gNeedsSaving = True
        End Set
    End Property

    'backDelay after which a task is launched (in seconds)
    Public Property BackupDelay() As Integer
        Get
            BackupDelay = gBackupDelay
        End Get
        Set(ByVal Value As Integer)
            gBackupDelay = Value
        End Set
    End Property

    'includeSubDirectories for the task
    Public Property IncludeSubdirectories() As Boolean
        Get
            IncludeSubdirectories = gIncludeSubDir
        End Get
        Set(ByVal Value As Boolean)
            gIncludeSubDir = Value
        End Set
    End Property

    Public Property onlyCopyIfNewer() As Boolean
        Get
            ' Lives on the target only and has no field here, so gTarget must be set before it is
            ' read or written.
            Return gTarget.onlyCopyIfNewer
        End Get
        Set(ByVal value As Boolean)
            gTarget.onlyCopyIfNewer = value
        End Set
    End Property
    Public Property TargetPath() As String
        Get
            ' Returns the stored text untouched unless the last assignment found a token.
            ' Otherwise the tokens are resolved against the current clock and user on every read.
            If Not parseTargetPath Then Return gTargetPath

            Return parsePath(gTargetPath)
        End Get
        Set(ByVal Value As String)
            gTargetPath = Value
            If Not gTarget Is Nothing Then gTarget.basePath = Value
            ' The token flags are recomputed only here. Containment checks are case-sensitive, so
            ' "%day" or "%week" is not recognised, while "%ddd" counts through its "%dd" prefix.
            If Not gTargetPath Is Nothing Then
                parseDay = gTargetPath.Contains("%Day") Or gTargetPath.Contains("%DDD") Or gTargetPath.Contains("%dd")
                parseWeek = gTargetPath.Contains("%Week")
                parseMonth = gTargetPath.Contains("%Month") Or gTargetPath.Contains("%MM") Or gTargetPath.Contains("%mm")
                parseYear = gTargetPath.Contains("%Year")
                parseUser = gTargetPath.Contains("%User")
                ' parseTargetPath summarises the five flags so the getter can skip parsePath when
                ' the path has no tokens.
                parseTargetPath = parseDay Or parseWeek Or parseMonth Or parseYear Or parseUser
            End If

            ' saveConfig writes gTargetPath with its tokens intact, so the resolved folder can
            ' change between runs.
            gNeedsSaving = True
        End Set
    End Property

    Private parseTargetPath As Boolean = False
    Private parseDay As Boolean = False
    Private parseWeek As Boolean = False
    Private parseMonth As Boolean = False
    Private parseYear As Boolean = False
    Private parseUser As Boolean = False


    ''' <summary>
    ''' The token flags come from the last TargetPath assignment, not from aPath. For any other
    ''' string, only the token kinds that the target path contained get replaced. A path with no "%"
    ''' comes back unchanged.
    ''' </summary>
    Public Function parsePath(ByVal aPath As String) As String
        If (aPath Is Nothing) Then
            Return aPath
        End If
        If (Not aPath.Contains("%")) Then
            Return aPath
        End If

        Dim tmppath As String = aPath
        ' The day name goes first, as its token holds the day number's.
        If parseDay Then tmppath = tmppath.Replace("%ddd", Now.ToString("ddd")).Replace("%DDD", Now.ToString("ddd"))
        If parseDay Then tmppath = tmppath.Replace("%dd", Now.ToString("dd"))
        ' Replaced after "%dd", which cannot clash because "%Day" has a capital D. It gives the
        ' full day name from the current culture.
        If parseDay Then tmppath = tmppath.Replace("%Day", Now.ToString("dddd"))

        ' The week number comes from DatePart, converted with CStr and not padded, so week 7 gives
        ' "7" rather than "07".
        If parseWeek Then tmppath = tmppath.Replace("%Week", CStr(DatePart(DateInterval.WeekOfYear, Now)))

        ' "%Month" goes before "%mm" and "%MM" and yields the full month name. The two short
        ' tokens both give a two-digit month such as "05".
        If parseMonth Then tmppath = tmppath.Replace("%Month", Format(Now, "MMMM"))
        If parseMonth Then tmppath = tmppath.Replace("%mm", Format(Now, "MM")).Replace("%MM", Format(Now, "MM"))

        If parseYear Then tmppath = tmppath.Replace("%Year", Format(Now, "yyyy"))

        ' Uses the account running this process, so a service account gives its own name.
        If parseUser Then tmppath = tmppath.Replace("%User", Environment.UserName)

        parsePath = tmppath
    End Function

    Public Property TargetUser() As String
        Get
            TargetUser = gTargetUser
        End Get
        Set(ByVal Value As String)
            gTargetUser = Value
            gNeedsSaving = True
        End Set
    End Property

    Public Property TargetPwd() As String
        Get
            TargetPwd = gTargetPwd
        End Get
        Set(ByVal Value As String)
            gTargetPwd = Value
            gNeedsSaving = True
        End Set
    End Property

    Public ReadOnly Property TargetType() As App.DriveTypes
        Get
            Try
                ' Any failure in extracting the root or looking up the drive type yields Unknown
                ' instead of an exception. Tokens are resolved first because TargetPath is read.
                TargetType = App.DriveType(System.IO.Path.GetPathRoot(TargetPath))
            Catch e As Exception
                TargetType = App.DriveTypes.Unknown
            End Try
        End Get
    End Property

    Public Property MustValidateTarget() As Boolean
        Get
            MustValidateTarget = gNeedsValidation
        End Get
        Set(ByVal Value As Boolean)
            gNeedsValidation = Value
        End Set
    End Property

    'Method to preserve(default) or flatten the directory structure
    Public Property PreserveDirStruct() As Boolean
        Get
            PreserveDirStruct = gPreserveDirStructure
        End Get
        Set(ByVal Value As Boolean)
            gPreserveDirStructure = Value
            ' Updates the target as well, so gTarget must already be set or the assignment throws.
            gTarget.preserveDirStruct = Value
        End Set
    End Property

    'What is the delay before ioTasks copy from rampool to the targetlocation
    Public Property BufferingDelay() As Integer
        Get
            ' Stored only on the target and written to XML as BacklogDelay. calcNextBacklogTime
            ' reads the same value.
            BufferingDelay = gTarget.bufferingDelay
        End Get
        Set(ByVal Value As Integer)
            gTarget.bufferingDelay = Value
        End Set
    End Property

    'the filter to used to load the files that need to be included into the  given task
    Public Property Filter() As TaskFilter
        Get
            Filter = gFilter
        End Get
        Set(ByVal Value As TaskFilter)
            gFilter = Value
        End Set
    End Property

    Public ReadOnly Property BaseFilter() As String
        Get
            BaseFilter = gBaseFilter
        End Get
    End Property

    ''' <summary>
    ''' loadConfig accepts only Manual, Automatic and Backlog_Only and treats any other stored name,
    ''' including Restart, as a corrupt file.
    ''' </summary>
    Public Enum StartModes
        Automatic
        Manual
        Backlog_Only
        Restart
    End Enum

    Public Property StartMode() As StartModes
        Get
            StartMode = gStartMode
        End Get
        Set(ByVal Value As StartModes)
            gStartMode = Value
            gNeedsSaving = True
        End Set
    End Property

    Public Enum BacklogModes
        Startup
        Normal
        Gathering
        Suspended
        ShutDown
    End Enum

    Public Enum BackupMode
        CopyAutomatic
        CopyManual
        CopyAll
        BacklogAutomatic
        BacklogManual
        BacklogAll
    End Enum

    ''' <summary>
    '''     Different modes of keeping track of the backup
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ActionModes
        Manual          'Processing of the task is not started automatically
        Automatic       'Task gets proccessed automatically
        Terminate       'unrecoverable error, stoped processing files, requires manual intervention. 
        Restart         'Restard because the source folder exists again
        Failed          'recorverable error, stoped processing files, retries by itself
        Requested       'a request for manual intervention is pending.
    End Enum

    Public Enum RunModes
        Startup
        Normal
        Gathering
        BacklogOnly
        ShutDown
        Failed
    End Enum


    Public Property BufferSize() As Integer
        Get
            BufferSize = gInternalBufferSize
        End Get
        Set(ByVal Value As Integer)
            gInternalBufferSize = Value
            gNeedsSaving = True
        End Set
    End Property

    Public Property Description() As String
        Get
            Description = gDescription
        End Get
        Set(ByVal Value As String)
            gDescription = Value
        End Set
    End Property

    Public ReadOnly Property configFile() As String
        Get
            Return gConfigFile
        End Get
    End Property

    ''' <summary>
    ''' Starts optimistic. Each file that cannot be deleted is logged and makes the result False.
    ''' Exceptions from listing the folder or removing it are not caught here.
    ''' </summary>
    Public Function deleteBacklog(ByVal aFolderToo As Boolean) As Boolean
        deleteBacklog = True
        Dim lFile As String
        For Each lFile In Directory.GetFiles(getBackLogPath(Name), getBackLogFilter())
            Try
                IO.File.Delete(lFile)
            Catch e As Exception
                deleteBacklog = False
                gErrorHandler.WriteToErrorLog("Could not delete backlogfile " & e.Message, e, "Deleting configuration", True)
            End Try
        Next lFile
        ' The folder is removed only when every file went. Directory.Delete without the recursive
        ' flag fails on a folder that still holds entries.
        If aFolderToo And deleteBacklog Then
            Directory.Delete(App.getBackLogPath(Name))
        End If
    End Function

    ''' <summary>
    ''' Removes the configuration and filter files found by task name, then the backlog and its
    ''' folder, and clears gConfigFile. It reports True whatever deleteBacklog returned. File.Delete
    ''' does not complain about a missing file.
    ''' </summary>
    Public Function deleteConfig() As Boolean
        'delete Confituration
        IO.File.Delete(App.getConfigFile(Name))
        'delete filters
        IO.File.Delete(App.getFilterFile(Name))
        Dim lResult As Boolean
        lResult = deleteBacklog(True)
        gConfigFile = ""

        If lResult Then
            NotificationManager.NotifyInfo(Name, "Configuration is deleted.", False)
        Else
            NotificationManager.NotifyInfo(Name, "Configuration is deleted.", False)
        End If

        Return True
    End Function

    Public Function saveConfig(ByVal aSilent As Boolean) As Boolean
        ' The file name is recomputed from the current name every save, so a renamed task is
        ' written to a new file. Lines below then delete the old one.
        gConfigFile = getConfigName(gName)
        ' A new document is built on every save, so elements from an earlier load or save never
        ' carry over.
        gXmlConfig = New XmlDocument

        Dim lXmlElement As XmlElement = gXmlConfig.CreateElement("Config")


        Dim lXmlNameElement As XmlElement
        Dim lXmlNameCDataSection As XmlCDataSection
        lXmlNameElement = gXmlConfig.CreateElement("EditMode")
        ' Values are wrapped in CDATA so paths and text with markup characters survive unchanged.
        ' Enums are stored by name and booleans as "Y"/"N", the forms loadConfig parses back.
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gEditMode.ToString())
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("Type")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gTaskType)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("Name")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gName)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("Description")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gDescription)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("ValidationId")
        ' From here on several values are read from gTarget. Saving before a target exists
        ' therefore throws before anything is written.
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gTarget.validationId)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)


        lXmlNameElement = gXmlConfig.CreateElement("Source")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gSourcePath)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("SUsr")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gSourceUser)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("SPwd")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gSourcePwd)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("IncludeSubDirs")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(booleanToYesNo(gIncludeSubDir))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("BackupDelay")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(CStr(gBackupDelay))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("Target")
        ' The raw path is stored with its tokens, not the resolved TargetPath.
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gTargetPath)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("GroupName")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gGroupName)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("ProcessCreateEvents")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(booleanToYesNo(gProcessCreateEvents))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("ProcessChangeEvents")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(booleanToYesNo(gProcessChangeEvents))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("ProcessDeleteEvents")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(booleanToYesNo(gProcessDeleteEvents))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("EventFilter")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(CStr(gEventFilter))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("PreserveDirStruct")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(booleanToYesNo(gPreserveDirStructure))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("Buffering")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(booleanToYesNo(gTarget.buffering))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("BacklogDelay")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(CStr(gTarget.bufferingDelay))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("TAddress")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gTarget.remoteAddress)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("TPort")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gTarget.port.ToString())
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("KeepAlive")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(booleanToYesNo(gTarget.keepAlive))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("Versioning")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(booleanToYesNo(gTarget.doVersioning))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("NrOfVersions")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(CStr(gTarget.nrOfVersions))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("OnlyCopyIfNewer")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(booleanToYesNo(gTarget.onlyCopyIfNewer))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)


        lXmlNameElement = gXmlConfig.CreateElement("TUsr")
        ' Target credentials are taken from the target's crypd members, while source credentials
        ' are written from the fields as they stand.
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gTarget.crypdUser)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("TPwd")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gTarget.crypdPassWord)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("Validate")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(booleanToYesNo(gNeedsValidation))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)


        lXmlNameElement = gXmlConfig.CreateElement("Filter")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gBaseFilter)
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)


        lXmlNameElement = gXmlConfig.CreateElement("StartMode")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(gStartMode.ToString())
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        lXmlNameElement = gXmlConfig.CreateElement("BufferSize")
        lXmlNameCDataSection = gXmlConfig.CreateCDataSection(CStr(gInternalBufferSize))
        lXmlNameElement.AppendChild(lXmlNameCDataSection)
        lXmlElement.AppendChild(lXmlNameElement)

        ' The copy mode is not an XML element. It is stored through setTaskStatus under the task
        ' name, where loadConfig reads it back through getTaskStatus.
        setTaskStatus(Name, gCopyMode.ToString())

        gXmlConfig.AppendChild(lXmlElement)
        ' The document is saved only after the root is appended. The path is the config folder
        ' plus the name-derived file name.
        gXmlConfig.Save(App.getConfigPath() & App.getPathSeperator() & gConfigFile)

        ' Runs only after the new file is saved, so a failed save never deletes the previous file.
        If Not gOldConfigFile = "" And Not gConfigFile = gOldConfigFile Then
            IO.File.Delete(App.getConfigPath() & App.getPathSeperator() & gOldConfigFile)
        End If
        ' The file now stands under this name, so a later rename removes this file in turn.
        gOldConfigFile = gConfigFile
        If Not aSilent Then
            NotificationManager.NotifyInfo(gName, "Configuration is saved.", False)
        End If
        Return True 'Successful
    End Function


    ''' <summary>
    ''' Builds a fresh TaskFilter on every call, named after the task and rooted at the source path.
    ''' </summary>
    Public Function loadFilters() As Boolean
        loadFilters = False
        gFilter = New TaskFilter
        gFilter.name = Name
        gFilter.basePath = SourcePath
        loadFilters = gFilter.load
        ' Runs whether or not load succeeded, adding a filter on the app data folder with pattern
        ' "*" and flag False when that folder lies under the source path.
        If protectSysPaths() Then
            gFilter.addFilter(App.getAppDataPath(), "*", False)
        End If
        ' prepare runs only after a successful load. filtersLoaded is True only when both steps
        ' succeed.
        If loadFilters Then loadFilters = gFilter.prepare
        gFiltersLoaded = loadFilters
    End Function
    Public ReadOnly Property filtersLoaded() As Boolean
        Get
            filtersLoaded = gFiltersLoaded
        End Get
    End Property

    ''' <summary>
    ''' Only lowers the flag. gFilter stays in place until the next loadFilters replaces it.
    ''' </summary>
    Public Sub resetFilters()
        gFiltersLoaded = False
    End Sub

    'Loads the configuration from XML
    Public Function loadConfig() As Boolean
        Try
            gLoaded = False
            ' Remembers the file being read so a later save under a new name can delete it.
            gOldConfigFile = gConfigFile
            ' A missing or malformed file throws here and reaches the outer handler ("could not
            ' load config"). Errors while reading values reach the inner handler ("Config file
            ' corrupt").
            gXmlConfig.Load(App.getConfigPath() & App.getPathSeperator() & gConfigFile)
            Try

                gEditMode = stringToSkillMode(readXmlProperty("EditMode", SkillModes.Novice.ToString()))
                gTaskType = readXmlProperty("Type", "GENERAL")
                'as from v1.08 target is dynamicly defined by gTaskType
                If gTaskType = "FTP" Then
                    gTarget = New FtpResource
                Else
                    gTarget = New NetResource
                End If
                ' Name, Description, ValidationId, Source, IncludeSubDirs, Target and Filter are
                ' read without a default. A missing element throws a NullReferenceException and
                ' marks the file corrupt.
                gName = gXmlConfig.GetElementsByTagName("Name")(0).InnerText
                gTarget.name = gName
                gDescription = gXmlConfig.GetElementsByTagName("Description")(0).InnerText
                gTarget.validationId = gXmlConfig.GetElementsByTagName("ValidationId")(0).InnerText

                gSourcePath = gXmlConfig.GetElementsByTagName("Source")(0).InnerText
                gTarget.sourcePath = gSourcePath
                gTarget.skipPath = gSourcePath

                gSourceUser = readXmlProperty("SUsr", "")
                gSourcePwd = readXmlProperty("SPwd", "")
                gIncludeSubDir = yesNoToBoolean(gXmlConfig.GetElementsByTagName("IncludeSubDirs")(0).InnerText)
                ' With Option Strict Off the text is converted to Integer implicitly. Non-numeric
                ' text throws and also counts as corruption.
                gBackupDelay = readXmlProperty("BackupDelay", "3")
                ' Assigned through the property so the token flags are computed. The property also
                ' marks the task as needing a save, which is undone at the end.
                TargetPath = gXmlConfig.GetElementsByTagName("Target")(0).InnerText
                gPreserveDirStructure = yesNoToBoolean(readXmlProperty("PreserveDirStruct", "Y"))
                gTarget.preserveDirStruct = gPreserveDirStructure

                ' Repeats the base path the TargetPath setter already passed on, since gTarget
                ' exists by now.
                gTarget.basePath = gXmlConfig.GetElementsByTagName("Target")(0).InnerText

                gTarget.remoteAddress = readXmlProperty("TAddress", "")
                gTarget.port = CInt(readXmlProperty("TPort", "0"))
                gTarget.crypdUser = readXmlProperty("TUsr", "")
                gTarget.crypdPassWord = readXmlProperty("TPwd", "")
                gTarget.keepAlive = yesNoToBoolean(readXmlProperty("KeepAlive", "N"))
                gTarget.buffering = yesNoToBoolean(readXmlProperty("Buffering", "N"))
                ' Read before calcNextBacklogTime so the first backlog time uses the stored delay.
                ' The fallback is 30, giving 30 s.
                gTarget.bufferingDelay = readXmlProperty("BacklogDelay", "30")
                calcNextBacklogTime()
                gGroupName = readXmlProperty("GroupName", "My Tasks")
                gTarget.doVersioning = yesNoToBoolean(readXmlProperty("Versioning", "N"))
                gTarget.nrOfVersions = readXmlProperty("NrOfVersions", "0")

                gTarget.onlyCopyIfNewer = yesNoToBoolean(readXmlProperty("OnlyCopyIfNewer", "N"))
                gNeedsValidation = yesNoToBoolean(readXmlProperty("Validate", "Y"))
                gTarget.mustValidate = gNeedsValidation

                gProcessCreateEvents = yesNoToBoolean(readXmlProperty("ProcessCreateEvents", "Y"))
                gProcessChangeEvents = yesNoToBoolean(readXmlProperty("ProcessChangeEvents", "Y"))
                gProcessDeleteEvents = yesNoToBoolean(readXmlProperty("ProcessDeleteEvents", "N"))
                ' The integer default is converted to the string "11" for the call and back to
                ' Integer on assignment.
                gEventFilter = readXmlProperty("EventFilter", defaultEventFilter)

                gBaseFilter = gXmlConfig.GetElementsByTagName("Filter")(0).InnerText

                ' Missing StartMode falls back to "Automatic", so the throw below fires only for
                ' an unrecognised stored name.
                If readXmlProperty("StartMode", "Automatic") = "Manual" Then
                    gStartMode = StartModes.Manual
                ElseIf readXmlProperty("StartMode", "Automatic") = "Automatic" Then
                    gStartMode = StartModes.Automatic
                ElseIf readXmlProperty("StartMode", "Automatic") = "Backlog_Only" Then
                    gStartMode = StartModes.Backlog_Only
                Else
                    Throw New Exception("Unsupported StartMode " & gXmlConfig.GetElementsByTagName("StartMode")(0).InnerText)
                End If

                ' Comes from the task status store rather than the XML. "None" is used when
                ' nothing was recorded, and any other unknown text throws.
                Dim lCopyModeStr As String = getTaskStatus(Name, "None")
                If lCopyModeStr = "Full" Then
                    gCopyMode = App.CopyMode.Full
                ElseIf lCopyModeStr = "Diff" Then
                    gCopyMode = App.CopyMode.Diff
                ElseIf lCopyModeStr = "None" Then
                    gCopyMode = App.CopyMode.None
                Else
                    Throw New Exception("Unsupported BackLogMode " & lCopyModeStr)
                End If

                gInternalBufferSize = readXmlProperty("BufferSize", cInternalBufferSize)
            Catch e As Exception
                NotificationManager.NotifyError(gName, "Config file corrupt: " & vbCrLf & e.Message, False)
                gLoaded = False
                Return False
            End Try
            ' Cleared last because the TargetPath assignment above had set it. A freshly loaded
            ' task starts unmodified.
            gNeedsSaving = False
            gLoaded = True
            Return True
        Catch e As Exception
            NotificationManager.NotifyError(gName, "could not load config: " & vbCrLf & e.Message, False)
            gLoaded = False
            Return False
        End Try
    End Function

    'Validates the target location of this task
    Public Sub validateTarget()
        ' Records the raw gTargetPath, passed through App.formattedPath and not token-resolved,
        ' with the target's validation id. Every failure, including a missing id, ends in an error
        ' notification rather than an exception.
        Try
            Dim locationValidation As New LocationValidation()
            locationValidation.Name = gName
            locationValidation.TargetPath = App.formattedPath(gTargetPath)
            If gTarget.validationId Is Nothing Or gTarget.validationId = "" Then
                Throw New Exception("The configuration(target) has no validation id")
            End If
            locationValidation.ValidationId = gTarget.validationId
            locationValidation.save()
            NotificationManager.NotifyInfo(Name, "Target is validated.", False)
        Catch e As Exception
            NotificationManager.NotifyError(Name, "Could not validate the location: " & e.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' The status store is always updated. The in-memory mode changes only for a loaded task, and
    ''' an unloaded one picks the mode up in loadConfig.
    ''' </summary>
    Public Sub registerCopyAll(ByVal mode As App.CopyMode)
        setTaskStatus(Name, mode.ToString())
        If gLoaded Then
            gCopyMode = mode
        End If
    End Sub

    ''' <summary>
    ''' GetElementsByTagName(...)(0) is Nothing for a missing element, so reading InnerText raises
    ''' the NullReferenceException caught here. Only absence falls back to the default, while an
    ''' empty element returns "".
    ''' </summary>
    Private Function readXmlProperty(ByVal propertyName As String, ByVal defaultValue As String) As String
        Try
            readXmlProperty = gXmlConfig.GetElementsByTagName(propertyName)(0).InnerText
        Catch e As NullReferenceException
            readXmlProperty = defaultValue
        End Try
    End Function

    ''' <summary>
    ''' No default: a missing element throws a NullReferenceException to the caller.
    ''' </summary>
    Private Function readXmlProperty(ByVal propertyName As String) As String
        readXmlProperty = gXmlConfig.GetElementsByTagName(propertyName)(0).InnerText
    End Function

    Private Function booleanToYesNo(ByVal aBoolean As Boolean) As String
        If aBoolean Then
            Return "Y"
        Else
            Return "N"
        End If
    End Function
    ''' <summary>
    ''' Exact, case-sensitive match. "y", "" or "Yes" throws, which loadConfig reports as a corrupt
    ''' file.
    ''' </summary>
    Private Function yesNoToBoolean(ByVal aValue As String) As Boolean
        If aValue = "Y" Then
            Return True
        ElseIf aValue = "N" Then
            Return False
        End If
        Throw New Exception("Value must be 'Y' or 'N', not " & aValue)
    End Function

    Public hasBacklog As Boolean = False
    Private gFtp As MyFTP.FTP = Nothing
End Class
