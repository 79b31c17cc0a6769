' Serves as the base class for a backup target. It holds the connection and path settings, maps a
' local source file to a directory and file name on the target, caches availability and validity
' checks, and keeps timestamped versions of files. Subclasses override the protected and
' overridable hooks (upload, rename, download, remove, testAvailability, testValidity, connect and
' the directory methods). Callers go through the public do* wrappers, which restore the
' connect-attempt budget whenever a hook reports processed. basePath must be set before
' targetDirectory is read, and a subclass must enable gCanCompareDates before onlyCopyIfNewer can
' hold True.
Imports System.IO

Public Class IOResource
    Friend Shared gPathSep As Char = Path.DirectorySeparatorChar
    ''' <summary>
    ''' TrimStart and TrimEnd take a character array, so the separator is wrapped once here and
    ''' shared by every instance.
    ''' </summary>
    Friend Shared gTrimPathSepArr() As Char = {gPathSep}
    Private gRemoteAddress As String = "" 'URL or ip address
    Private gBasePath As String = "" 'Starting directory (eg. '/public_html/images/')
    Private gSourcePath As String = "" 'Source directory to backup from
    Private gSkipPath As String = "" 'Parts of sourcepath we don't need when preserving directory structure
    Private gPreserveDirStruct As Boolean = True 'Preserve the complete source directory structure on the target
    Private gUser As String = "" 'Username used for login
    ''' <summary>
    ''' The encrypted form is what the crypd properties store and return; the plain value in gUser
    ''' is only filled by decrypting it in the setter.
    ''' </summary>
    Private gCrypdUser As String = ""
    Private gPassWord As String = "" 'Password used for login
    Private gCrypdPassWord As String = ""
    Private gPort As Integer = 0 'Port to use for connection (I think usually 21)
    Private gName As String = "" 'Name that is given for this backup
    Private gBuffering As Boolean = False
    Private gBufferingDelay As Integer = 30
    Private gKeepAlive As Boolean = False
    Private gLastError As String = ""
    Private gMustValidateTarget As Boolean = True
    ''' <summary>
    ''' The Tested flags let isValid and isAvailable reuse their last result until a caller asks for
    ''' a retest.
    ''' </summary>
    Private gValidationTested As Boolean = False
    Private gIsValid As Boolean = False
    Private gValidationId As String = Nothing
    Private gNotValidNotified As Boolean = False
    Private gAvailabilityTested As Boolean = False
    Private gIsAvailable As Boolean = False
    Private gNotAvailableNotified As Boolean = False
    Private gMaxConnectAttempts As Integer = 5
    ''' <summary>
    ''' Counts down in mustNotifyNotAvailable and goes back to gMaxConnectAttempts when
    ''' resetNotAvialableNotification runs, which includes after any processed operation.
    ''' </summary>
    Private gConnectAttemptsLeft As Integer = gMaxConnectAttempts
    ''' <summary>
    ''' One-entry caches for targetDirectory and targetFileName. They use separate source keys
    ''' because targetFileName calls targetDirectory, which overwrites gLastSourceFileName.
    ''' </summary>
    Private gLastTargetDirectory As String = ""
    Private gLastTargetFileName As String = ""
    Private gLastSourceFileName As String = ""
    Private gLastSourceFileName2 As String = ""
    Protected gKeepAliveInterval As Integer = 30
    Protected gDoVersioning As Boolean = True
    Protected gNrOfVersions As Integer = 5
    ''' <summary>
    ''' Protected so a subclass that can read remote timestamps can switch date comparison on.
    ''' </summary>
    Protected gCanCompareDates As Boolean = False
    Protected gOnlyCopyIfNewer As Boolean = False
    ''' <summary>
    ''' Starts at the construction time, so keepAliveDelayed is False until delayKeepAlive is first
    ''' called.
    ''' </summary>
    Private gDelayKeepAliveUntil As Date = Now

    Public Event uploadProgress(ByVal pPercentage As Integer)

    Public Property onlyCopyIfNewer() As Boolean
        Get
            Return gOnlyCopyIfNewer
        End Get
        Set(ByVal value As Boolean)
            ' The value is ANDed with gCanCompareDates, so setting True on a target that cannot
            ' compare dates stores False. This is also why the order of setup matters.
            gOnlyCopyIfNewer = value And gCanCompareDates
        End Set
    End Property

    Public Property lastError() As String
        Get
            Return Me.gLastError
        End Get
        Set(ByVal value As String)
            Me.gLastError = value
        End Set
    End Property

    Public Property name() As String
        Get
            Return gName
        End Get
        Set(ByVal value As String)
            gName = value
        End Set
    End Property

    Public Property validationId() As String
        Get
            Return Me.gValidationId
        End Get
        Set(ByVal value As String)
            gValidationId = value
        End Set
    End Property

    Public Property remoteAddress() As String
        Get
            Return gRemoteAddress
        End Get
        Set(ByVal value As String)
            gRemoteAddress = value
        End Set
    End Property

    ''' <summary>
    ''' Set only by the basePath setter. parsePath reads them too, so it expands only the
    ''' placeholder kinds that basePath itself contains.
    ''' </summary>
    Private parseBasePath As Boolean = False
    Private parseDay As Boolean = False
    Private parseWeek As Boolean = False
    Private parseMonth As Boolean = False
    Private parseYear As Boolean = False
    Private parseUser As Boolean = False
    Public Property basePath() As String
        Get
            ' With placeholders present, the path is rebuilt from the current clock on every read,
            ' so the value can change between calls. For example, %Year becomes the four-digit
            ' current year.
            If Not parseBasePath Then Return gBasePath
            Return Me.parsePath(Me.gBasePath)
        End Get
        Set(ByVal value As String)
            gBasePath = value
            ' When the new value is Nothing the flags keep their earlier values, but parsePath
            ' returns Nothing unchanged, so the getter still yields Nothing.
            If gBasePath IsNot Nothing Then
                ' Contains("%dd") also matches "%ddd", so the short day-name token turns on day
                ' parsing as well.
                parseDay = gBasePath.Contains("%Day") Or gBasePath.Contains("%DDD") Or gBasePath.Contains("%dd")
                parseWeek = gBasePath.Contains("%Week")
                parseMonth = gBasePath.Contains("%Month") Or gBasePath.Contains("%MM") Or gBasePath.Contains("%mm")
                parseYear = gBasePath.Contains("%Year")
                parseUser = gBasePath.Contains("%User")
                parseBasePath = parseDay Or parseWeek Or parseMonth Or parseYear Or parseUser
            End If
        End Set
    End Property

    ''' <summary>
    ''' basePath as it was set, placeholders unexpanded.
    ''' </summary>
    Public ReadOnly Property rawBasePath() As String
        Get
            Return gBasePath
        End Get
    End Property

    Public Property sourcePath() As String
        Get
            Return Me.gSourcePath
        End Get
        Set(ByVal value As String)
            Me.gSourcePath = value
        End Set
    End Property

    Public Property skipPath() As String
        Get
            Return Me.gSkipPath
        End Get
        Set(ByVal value As String)
            Me.gSkipPath = value
        End Set
    End Property

    Public Property preserveDirStruct() As Boolean
        Get
            Return Me.gPreserveDirStruct
        End Get
        Set(ByVal value As Boolean)
            Me.gPreserveDirStruct = value
        End Set
    End Property

    Public Property doVersioning() As Boolean
        Get
            Return Me.gDoVersioning
        End Get
        Set(ByVal value As Boolean)
            Me.gDoVersioning = value
        End Set
    End Property
    Public Property nrOfVersions() As Integer
        Get
            Return Me.gNrOfVersions
        End Get
        Set(ByVal value As Integer)
            Me.gNrOfVersions = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the target folder as basePath followed by the source directory, with no separator
    ''' added in between. With preserveDirStruct, source "C:\data\docs\a.txt" and basePath
    ''' "/backup/" give "/backup/C\data\docs". Without it and with skipPath "C:\data", they give
    ''' "/backup/docs".
    ''' </summary>
    Default Public ReadOnly Property targetDirectory(ByVal sourceFileName As String) As String
        Get
            ' The cache is keyed only on the source name. Changes to basePath, skipPath,
            ' preserveDirStruct or the clock are not seen until a different source file is asked
            ' for.
            If sourceFileName = gLastSourceFileName Then Return gLastTargetDirectory

            Dim lResult As String
            Dim lDirInSource As String
            Dim lRoot As String
            Dim infSrc As FileInfo = My.Computer.FileSystem.GetFileInfo(sourceFileName)
            lDirInSource = infSrc.DirectoryName
            lRoot = infSrc.Directory.Root.FullName
            If Me.preserveDirStruct Then
                ' Mid is 1-based, so starting at lRoot.Length + 1 drops exactly the root;
                ' "C:\data\docs" with root "C:\" leaves "data\docs".
                lDirInSource = Mid(lDirInSource, lRoot.Length + 1)
                ' Removing the colon turns a drive letter into a plain folder name, e.g. "C:\"
                ' becomes "C\".
                lRoot = lRoot.Replace(":", "")
                lDirInSource = lDirInSource.TrimStart(gTrimPathSepArr)
                lDirInSource = lDirInSource.TrimEnd(gTrimPathSepArr)
                lResult = Me.basePath + lRoot + lDirInSource
            Else
                ' skipPath is cut by length only, not compared, so it has to be a leading part of
                ' the source directory. If it is longer than the directory, Mid returns an empty
                ' string and the file lands directly in basePath.
                lDirInSource = Mid(lDirInSource, gSkipPath.Length + 1)
                lRoot = ""
                lDirInSource = lDirInSource.TrimStart(gTrimPathSepArr)
                lDirInSource = lDirInSource.TrimEnd(gTrimPathSepArr)
                lResult = Me.basePath + lRoot + lDirInSource
            End If
            ' Strips a trailing separator left by basePath when the source directory part is
            ' empty.
            lResult = lResult.TrimEnd(gTrimPathSepArr)
            gLastSourceFileName = sourceFileName
            gLastTargetDirectory = lResult
            Return lResult
        End Get
    End Property

    Public ReadOnly Property targetFileName(ByVal sourceFileName As String) As String
        Get
            ' Uses its own key, because the targetDirectory call below replaces
            ' gLastSourceFileName.
            If sourceFileName = gLastSourceFileName2 Then Return gLastTargetFileName

            Dim lDir As String
            Dim lResult As String
            Dim inf As FileInfo = My.Computer.FileSystem.GetFileInfo(sourceFileName)
            lDir = Me.targetDirectory(sourceFileName)
            ' Joins with the platform separator, while the directory part may mix separators from
            ' basePath.
            lResult = lDir + gPathSep + inf.Name
            gLastSourceFileName2 = sourceFileName
            gLastTargetFileName = lResult
            Return lResult
        End Get
    End Property

    Public Property crypdUser() As String
        Get
            Return gCrypdUser
        End Get
        Set(ByVal value As String)
            ' The encrypted text is kept even if decryption fails; gUser then keeps its previous
            ' value and only a notification is raised.
            gCrypdUser = value
            Try
                gUser = Encryption.Decrypt(value, App.ekey1)
            Catch e As Exception
                NotificationManager.NotifyError(gName, "Could not decrypt username: " + e.Message, False)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Friend, so the decrypted name is readable only inside this assembly.
    ''' </summary>
    Friend ReadOnly Property user() As String
        Get
            Return gUser
        End Get
    End Property

    Public Property crypdPassWord() As String
        Get
            Return gCrypdPassWord
        End Get
        Set(ByVal value As String)
            ' As with crypdUser: if decryption fails, gPassWord stays unchanged and the failure is
            ' only reported.
            gCrypdPassWord = value
            Try
                gPassWord = Encryption.Decrypt(value, App.ekey1)
            Catch e As Exception
                NotificationManager.NotifyError(gName, "Could not decrypt pasword: " + e.Message, False)
            End Try
        End Set
    End Property

    Friend ReadOnly Property passWord() As String
        Get
            Return gPassWord
        End Get
    End Property

    Public Property port() As Integer
        Get
            Return gPort
        End Get
        Set(ByVal value As Integer)
            gPort = value
        End Set
    End Property

    Public Property buffering() As Boolean
        Get
            Return Me.gBuffering
        End Get
        Set(ByVal value As Boolean)
            gBuffering = value
        End Set
    End Property

    Public Property bufferingDelay() As Integer
        Get
            Return Me.gBufferingDelay
        End Get
        Set(ByVal value As Integer)
            gBufferingDelay = value
        End Set
    End Property

    Public Property keepAlive() As Boolean
        Get
            Return Me.gKeepAlive
        End Get
        Set(ByVal value As Boolean)
            gKeepAlive = value
        End Set
    End Property

    Public Property keepAliveInterval() As Integer
        Get
            Return Me.gKeepAliveInterval
        End Get
        Set(ByVal value As Integer)
            gKeepAliveInterval = value
        End Set
    End Property

    ''' <summary>
    ''' Empty in the base class; targets that need a live connection override it.
    ''' </summary>
    Public Overridable Sub doKeepAlive(ByVal aForceConnect As Boolean)

    End Sub

    Public Property mustValidate() As Boolean
        Get
            Return Me.gMustValidateTarget
        End Get
        Set(ByVal value As Boolean)
            Me.gMustValidateTarget = value
        End Set
    End Property

    Public Property notValidNotified() As Boolean
        Get
            Return Me.gNotValidNotified
        End Get
        Set(ByVal value As Boolean)
            Me.gNotValidNotified = value
        End Set
    End Property

    Public Property validated() As Boolean
        Get
            Return Me.gIsValid
        End Get
        Set(ByVal value As Boolean)
            Me.gIsValid = value
            ' Clearing validity also clears the notified flag, so the next failed validation is
            ' reported again.
            If Not value Then Me.gNotValidNotified = False
        End Set
    End Property

    Public Property validationTested() As Boolean
        Get
            Return Me.gValidationTested
        End Get
        Set(ByVal value As Boolean)
            Me.gValidationTested = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces date and user placeholders with values taken from the current clock and culture.
    ''' Each kind is handled only when the matching flag was set from basePath.
    ''' </summary>
    Public Function parsePath(ByVal aPath As String) As String
        If aPath Is Nothing Then Return aPath
        ' A path without any percent sign cannot hold a token and comes back as the same string.
        If Not aPath.Contains("%") Then Return aPath
        Dim lResult As String = aPath
        ' The day name goes first, as its token holds the day number's.
        If parseDay Then lResult = lResult.Replace("%ddd", Now().ToString("ddd")).Replace("%DDD", Now().ToString("ddd"))
        ' %dd gives the two-digit day of the month; it runs after the ddd replacement so it cannot
        ' eat part of "%ddd".
        If parseDay Then lResult = lResult.Replace("%dd", Now().ToString("dd"))
        ' "dddd" is the full day name in the current culture, while "ddd" above is the abbreviated
        ' one.
        If parseDay Then lResult = lResult.Replace("%Day", Now().ToString("dddd"))
        ' The week number uses DatePart's default first-day and first-week rules.
        If parseWeek Then lResult = lResult.Replace("%Week", CStr(DatePart(DateInterval.WeekOfYear, Now)))
        If parseMonth Then lResult = lResult.Replace("%Month", Format(Now, "MMMM"))
        ' %mm and %MM both give the two-digit month number; %Month gives the full month name and
        ' does not overlap with them.
        If parseMonth Then lResult = lResult.Replace("%mm", Format(Now, "MM")).Replace("%MM", Format(Now, "MM"))
        If parseYear Then lResult = lResult.Replace("%Year", Format(Now, "yyyy"))
        ' The name of the user running the process, not the login name stored in gUser.
        If parseUser Then lResult = lResult.Replace("%User", Environment.UserName)
        Return lResult
    End Function

    Public Function isSourceNewer(ByVal aSourceInfo As FileInfo, ByVal aTargetInfo As FileInfo) As Boolean
        ' When date comparison is off or unsupported, every source counts as newer and is copied.
        If (Not Me.gCanCompareDates) Or (Not Me.gOnlyCopyIfNewer) Then Return True
        ' Uses a strict comparison, so equal UTC write times count as not newer.
        Return (aSourceInfo.LastWriteTimeUtc > aTargetInfo.LastWriteTimeUtc)
    End Function

    ''' <summary>
    ''' Saves a LocationValidation record built from the name, the raw basePath with placeholders
    ''' unexpanded and the validation id. It returns False with a notification on any exception. It
    ''' does not change gIsValid; only isValid or the validated property do.
    ''' </summary>
    Public Function validate() As Boolean
        Dim lValidation As LocationValidation
        Try
            lValidation = New LocationValidation
            lValidation.Name = Me.gName
            lValidation.TargetPath = App.formattedPath(Me.gBasePath)
            lValidation.ValidationId = Me.gValidationId
            lValidation.save()
            NotificationManager.NotifyInfo(gName, "Target is validated.", False)
            Return True
        Catch e As Exception
            NotificationManager.NotifyError(gName, "Could not validate the location: " + e.Message, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Forces the next isValid to rerun testValidity; the cached availability result is left as it
    ''' is.
    ''' </summary>
    Public Sub inValidate()
        Me.gValidationTested = False
        Me.gIsValid = False
        Me.gNotValidNotified = False
    End Sub

    Protected Overridable Function testValidity() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' When validation is off, the target counts as valid without any test. Otherwise availability
    ''' is checked first, with the same retest flag, and an unavailable target is reported as
    ''' invalid without running testValidity.
    ''' </summary>
    Public Function isValid(ByVal retest As Boolean) As Boolean
        If Not Me.gMustValidateTarget Then Return True 'validation not needed so target is valid
        If Not Me.isAvailable(retest) Then
            Return False 'remote site not available so target is not valid
        End If
        ' Returns the cached result only when no retest was asked for and a test has already run.
        If Not (retest Or Not Me.gValidationTested) Then Return Me.gIsValid
        Me.gIsValid = Me.testValidity()
        Me.gValidationTested = True
        Return Me.gIsValid
    End Function

    Protected Overridable Function testAvailability() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Runs testAvailability only on a retest or the first call; after that the stored result is
    ''' returned.
    ''' </summary>
    Public Function isAvailable(ByVal retest As Boolean) As Boolean
        If retest Or Not Me.gAvailabilityTested Then
            Me.gIsAvailable = Me.testAvailability()
            Me.gAvailabilityTested = True
        End If
        Return Me.gIsAvailable
    End Function

    Public ReadOnly Property availabilityTested() As Boolean
        Get
            Return gAvailabilityTested
        End Get
    End Property

    Public Sub resetNotAvialableNotification()
        gConnectAttemptsLeft = gMaxConnectAttempts
        gNotAvailableNotified = False
    End Sub

    Public Sub setNotAvailableNotified()
        gNotAvailableNotified = True
    End Sub

    ''' <summary>
    ''' Uses up the attempt budget first. With the default of 5, the first five calls only count
    ''' down and return False, setting spinningup if the cached availability is False. After that it
    ''' returns True on every call until setNotAvailableNotified is called, and clears spinningup
    ''' when it does.
    ''' </summary>
    Public Function mustNotifyNotAvailable() As Boolean
        If gConnectAttemptsLeft = 0 Then
            Dim lMustNotify As Boolean = Not notAvailableNotified
            If lMustNotify Then
                spinningup = False
            End If
            Return lMustNotify
        Else
            ' isAvailable(False) reuses the cached result here, so counting down does not probe
            ' the target again.
            If Not Me.isAvailable(False) Then
                spinningup = True
            End If
            gConnectAttemptsLeft -= 1
            Return False
        End If
    End Function

    Private Property notAvailableNotified() As Boolean
        Get
            Return gNotAvailableNotified
        End Get
        Set(ByVal Value As Boolean)
            gNotAvailableNotified = Value
        End Set
    End Property

    ''' <summary>
    ''' The base class has no connection, so these checks report success by default.
    ''' </summary>
    Public Overridable Function testConnection(ByVal pRemoteAddress As String, ByVal pRemotePort As Integer, ByVal pRemoteUser As String, ByVal pRemotePassWord As String) As Boolean
        Return True
    End Function

    Public Overridable Function connect() As Boolean
        Return True
    End Function

    Public Overridable Function isConnected() As Boolean
        Return True
    End Function

    Public Overridable Function disconnect() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Set by mustNotifyNotAvailable while attempts remain and the target is unavailable, and
    ''' cleared once a notification is due.
    ''' </summary>
    Public spinningup As Boolean = False
    ''' <summary>
    ''' Each do* wrapper calls its hook, and only a processed result resets the attempt budget and
    ''' the not-available notification.
    ''' </summary>
    Public Function doRemove(ByVal pFullPath As String) As Enums.BackupResult
        Dim lResult As Enums.BackupResult = Me.remove(pFullPath)
        If lResult = Enums.BackupResult.processed Then
            resetNotAvialableNotification()
        End If
        Return lResult
    End Function

    Public Function doRename(ByVal pOldPath As String, ByVal pNewPath As String) As Enums.BackupResult
        Dim lResult As Enums.BackupResult = Me.rename(pOldPath, pNewPath)
        If lResult = Enums.BackupResult.processed Then
            resetNotAvialableNotification()
        End If
        Return lResult
    End Function

    Public Function doDownload(ByVal pFullPath As String) As Enums.BackupResult
        Dim lResult As Enums.BackupResult = Me.download(pFullPath)
        If lResult = Enums.BackupResult.processed Then
            resetNotAvialableNotification()
        End If
        Return lResult
    End Function

    Public Function doUpload(ByVal pFullPath As String) As Enums.BackupResult
        Dim lResult As Enums.BackupResult = Me.upload(pFullPath)
        If lResult = Enums.BackupResult.processed Then
            resetNotAvialableNotification()
        End If
        Return lResult
    End Function

    ''' <summary>
    ''' The base hooks return notprocessed, so on a bare IOResource the wrappers never reset the
    ''' budget.
    ''' </summary>
    Protected Overridable Function upload(ByVal pFullPath As String) As Enums.BackupResult
        Return Enums.BackupResult.notprocessed
    End Function

    Protected Overridable Function rename(ByVal pOldPath As String, ByVal pNewPath As String) As Enums.BackupResult
        Return Enums.BackupResult.notprocessed
    End Function

    Protected Overridable Function download(ByVal pFullPath As String) As Enums.BackupResult
        Return Enums.BackupResult.notprocessed
    End Function

    Protected Overridable Function remove(ByVal pFullPath As String) As Enums.BackupResult
        Return Enums.BackupResult.notprocessed
    End Function

    ''' <summary>
    ''' Base defaults report that no directory exists or can be made, and return no file list.
    ''' </summary>
    Public Overridable Function makeDir(ByVal pFullPath As String) As Boolean
        Return False
    End Function

    Public Overridable Function existsDir(ByVal pFullPath As String) As Boolean
        Return False
    End Function

    Public Overridable Function getFiles(ByVal aDir As String, ByVal aFileMask As String) As Collections.ArrayList
        Return Nothing
    End Function
    Public Overridable Sub removeFile(ByVal aDir As String, ByVal aFileMask As String)
    End Sub

    ''' <summary>
    ''' Places an underscore and a 14-digit timestamp before the last dot, or at the end if there is
    ''' none. "report.txt" becomes "report_" plus the timestamp plus ".txt". The fixed-width
    ''' year-first format makes name order match time order, which removeFileVersions relies on.
    ''' </summary>
    Public Function getVersionedTargetName(ByVal aTargetName As String) As String
        Dim lDotIx As Integer = aTargetName.LastIndexOf(".")
        Dim lTargetRoot As String = aTargetName
        Dim lTargetExt As String = ""
        If lDotIx >= 0 Then
            lTargetRoot = aTargetName.Substring(0, lDotIx)
            lTargetExt = aTargetName.Substring(lDotIx) 'include '.'
        End If
        Return lTargetRoot + "_" + Date.Now.ToString("yyyyMMddHHmmss") + lTargetExt
    End Function
    ''' <summary>
    ''' Same naming, but with a date supplied by the caller instead of the current time.
    ''' </summary>
    Public Function getVersionedTargetName(ByVal aTargetName As String, ByVal versionDate As Date) As String
        Dim lDotIx As Integer = aTargetName.LastIndexOf(".")
        Dim lTargetRoot As String = aTargetName
        Dim lTargetExt As String = ""
        If lDotIx >= 0 Then
            lTargetRoot = aTargetName.Substring(0, lDotIx)
            lTargetExt = aTargetName.Substring(lDotIx) 'include '.'
        End If
        Return lTargetRoot + "_" + versionDate.ToString("yyyyMMddHHmmss") + lTargetExt
    End Function

    ''' <summary>
    ''' Lets subclasses raise uploadProgress, since a derived class cannot raise a base-class event
    ''' directly.
    ''' </summary>
    Protected Sub setUploadProgress(ByVal pPercentage As Integer)
        RaiseEvent uploadProgress(pPercentage)
    End Sub

    Public Sub removeOldVersions(ByVal aTargetName As String)
        ' Here nrOfVersions 0 means keep everything and skip pruning, while removeAllVersions
        ' passes 0 to mean keep none.
        If gNrOfVersions = 0 Then Return
        removeVersions(aTargetName, gNrOfVersions)
    End Sub

    Public Sub renameOldVersions(ByVal aOldName As String, ByVal aNewName As String)
        If Me.gNrOfVersions = 0 Then Return
        Me.renameVersions(aOldName, aNewName, gNrOfVersions)
    End Sub

    Public Function removeAllVersions(ByVal aTargetName As String) As Enums.BackupResult
        Return Me.removeVersions(aTargetName, 0)
    End Function

    ''' <summary>
    ''' A path that is an existing local directory is deleted as a whole, with its contents, and the
    ''' keep count is not used.
    ''' </summary>
    Protected Overridable Function removeVersions(ByVal aTargetName As String, ByVal aVersionsToKeep As Integer) As Enums.BackupResult
        If Directory.Exists(aTargetName) Then
            Return removeFolder(aTargetName)
        Else
            Return Me.removeFileVersions(aTargetName, aVersionsToKeep)
        End If
    End Function

    Private Function removeFolder(ByVal aTargetName As String) As Enums.BackupResult
        Dim lResult As Enums.BackupResult = Enums.BackupResult.notfound
        Try
            Directory.Delete(aTargetName, True)
            lResult = Enums.BackupResult.processed
        Catch e As Exception
            lResult = Enums.BackupResult.notprocessed
            NotificationManager.NotifyError(gName, "Could not remove folder: " + aTargetName, False)
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Deletes the oldest versions until at most aVersionsToKeep remain. It returns notfound when
    ''' there is nothing to trim and processed once anything was attempted.
    ''' </summary>
    Private Function removeFileVersions(ByVal aTargetName As String, ByVal aVersionsToKeep As Integer) As Enums.BackupResult
        Dim lVersions() As String
        Dim lResult As Enums.BackupResult = Enums.BackupResult.notfound
        Dim lTargetDir As String = Path.GetDirectoryName(aTargetName)
        Dim lTargetName As String = Path.GetFileName(aTargetName)
        Dim lDotIx As Integer = lTargetName.LastIndexOf(".")
        Dim lTargetRoot As String = lTargetName
        Dim lTargetExt As String = ""
        If lDotIx >= 0 Then
            lTargetRoot = lTargetName.Substring(0, lDotIx)
            lTargetExt = lTargetName.Substring(lDotIx) 'include '.'
        End If
        Dim tName As String = Nothing
        ' With versioning, the pattern matches any file named root_*ext in the folder; without it,
        ' only the exact file name matches.
        If doVersioning Then
            tName = lTargetRoot + "_*" + lTargetExt
        Else
            tName = lTargetName
        End If
        lVersions = Directory.GetFiles(lTargetDir, tName, SearchOption.TopDirectoryOnly)
        ' Sorting by name puts the oldest timestamps first, so deleting from the front removes the
        ' oldest. With seven versions and five to keep, the first two are deleted.
        Array.Sort(lVersions)
        Dim lNrOfFilesToDelete As Int64 = lVersions.Length
        If lNrOfFilesToDelete > aVersionsToKeep Then
            For Each lVersionName As String In lVersions
                Try
                    System.IO.File.Delete(lVersionName)
                Catch
                    Try
                        Dim inf As FileInfo = My.Computer.FileSystem.GetFileInfo(lVersionName)
                        If Not inf.IsReadOnly Then
                            NotificationManager.NotifyError(gName, "Could not delete version of file: " + lVersionName, False)
                        End If
                    Catch e As Exception
                        NotificationManager.NotifyError(gName, "Could not delete version of file: " + lVersionName, False)
                    End Try
                End Try
                ' The count drops even when the delete failed, so a file that could not be removed
                ' still counts toward the number to delete.
                lNrOfFilesToDelete -= 1L
                lResult = Enums.BackupResult.processed
                If lNrOfFilesToDelete <= aVersionsToKeep Then
                    Exit For
                End If
            Next
        End If
        Return lResult
    End Function

    ''' <summary>
    ''' Moves every version of aOldName to the new folder and base name, keeping each version's
    ''' timestamp suffix. "a_&lt;stamp&gt;.txt" renamed to "b.log" becomes "b_&lt;stamp&gt;.log". It
    ''' then trims the new name's versions to nrOfVersions through removeOldVersions.
    ''' </summary>
    Protected Overridable Function renameVersions(ByVal aOldName As String, ByVal aNewName As String, ByVal aVersionsToKeep As Integer) As Enums.BackupResult
        Dim lOldVersions() As String
        Dim lResult As Enums.BackupResult = Enums.BackupResult.notfound
        Dim lTargetDir As String = Path.GetDirectoryName(aOldName)
        Dim lTargetName As String = Path.GetFileName(aOldName)
        Dim lDotIx As Integer = lTargetName.LastIndexOf(".")
        Dim lTargetRoot As String = lTargetName
        Dim lTargetExt As String = ""
        If lDotIx >= 0 Then
            lTargetRoot = lTargetName.Substring(0, lDotIx)
            lTargetExt = lTargetName.Substring(lDotIx) 'include '.'
        End If
        Dim lNewDir As String = Path.GetDirectoryName(aNewName)
        Dim lNewName As String = Path.GetFileName(aNewName)
        Dim lNewDotIx As Integer = lNewName.LastIndexOf(".")
        Dim lNewRoot As String = lNewName
        Dim lNewExt As String = ""
        If lNewDotIx >= 0 Then
            lNewRoot = lNewName.Substring(0, lNewDotIx)
            lNewExt = lNewName.Substring(lNewDotIx)
        End If
        Dim tName As String = lTargetRoot + "_*" + lTargetExt
        lOldVersions = Directory.GetFiles(lTargetDir, tName, SearchOption.TopDirectoryOnly)
        Array.Sort(lOldVersions)
        For Each lVersionName As String In lOldVersions
            Dim lVerDotIx As Integer = lVersionName.LastIndexOf(".")
            ' The underscore and dot are searched in the full path. When no dot follows the last
            ' underscore, the suffix runs to the end of the name.
            Dim lVerUSIx As Integer = lVersionName.LastIndexOf("_")
            If lVerDotIx < lVerUSIx Then lVerDotIx = lVersionName.Length
            Dim lVerSuffix As String = lVersionName.Substring(lVerUSIx, lVerDotIx - lVerUSIx)
            ' The new folder and file name are joined with a literal backslash rather than
            ' gPathSep.
            Dim lNewVersionName As String = lNewDir + "\" + lNewRoot + lVerSuffix + lNewExt
            Try
                System.IO.File.Move(lVersionName, lNewVersionName)
            Catch
                Try
                    Dim inf As FileInfo = My.Computer.FileSystem.GetFileInfo(lVersionName)
                    If Not inf.IsReadOnly Then
                        NotificationManager.NotifyError(gName, "Could not rename version of file: " + lVersionName, False)
                    End If
                Catch e As Exception
                    NotificationManager.NotifyError(gName, "Could not rename version of file: " + lVersionName, False)
                End Try
            End Try
            lResult = Enums.BackupResult.processed
        Next
        ' Does nothing when nrOfVersions is 0, so the renamed versions are then all kept.
        removeOldVersions(aNewName)
        Return lResult
    End Function

    Public Sub delayKeepAlive()
        ' keepAliveDelayed reports True until keepAliveInterval seconds after this call.
        Me.gDelayKeepAliveUntil = Now.AddSeconds(keepAliveInterval)
    End Sub
    Public Function keepAliveDelayed() As Boolean
        Return (Me.gDelayKeepAliveUntil > Now)
    End Function
End Class
