' Backs up files to a file-system target through plain System.IO calls, overriding the hooks of
' IOResource. Availability means the root of basePath exists, and validity means a stored
' LocationValidation for this name and path carries the same validationId. upload copies a source
' file into the target tree when isSourceNewer says so, first moving an existing copy aside under
' a versioned name when gDoVersioning is set. rename and remove carry source-side renames and
' deletions over to the target copies and their versions. Connection state is constant, so
' connect, disconnect and the isConnected guards in makeDir and existsDir never fail.
Option Strict On
Option Explicit On
Imports System.IO
Imports Solnenor.Enums

Public Class NetResource
    Inherits IOResource

    Public Overrides Function connect() As Boolean
        ' Delegates to isConnected, which always returns True, so connecting needs no work.
        Return Me.isConnected()
    End Function

    Public Overrides Function isConnected() As Boolean
        Return True
    End Function

    Public Overrides Function disconnect() As Boolean
        Return True
    End Function

    Protected Overrides Function testAvailability() As Boolean

        Dim lok As Boolean = False

        Try
            ' Only the root is checked: for basePath \\server\share\backup it tests
            ' \\server\share, and for E:\Backups it tests E:\, so a missing sub-folder still
            ' counts as available.
            If Directory.Exists((Path.GetPathRoot(Me.basePath))) Then
                lok = True
            End If

        Catch ex As Exception
            ' Any exception, such as one for a malformed path, is reported without rethrowing and
            ' counts as unavailable.
            NotificationManager.NotifyError(name, "Could not test target availability: " & ex.Message, False)
        End Try

        Return lok
    End Function

    Protected Overrides Function testValidity() As Boolean
        Dim lok As Boolean = False

        lok = False

        ' A fresh LocationValidation keyed by this resource's name and basePath is loaded; the
        ' location is valid only when loading succeeds and its ValidationId equals this resource's
        ' validationId.
        Dim lValidation As New LocationValidation
        lValidation.Name = Me.name
        lValidation.TargetPath = Me.basePath

        ' And evaluates both operands, so ValidationId is read even when load returns False; the
        ' result is False in that case either way.
        If lValidation.load() And lValidation.ValidationId = Me.validationId Then
            lok = True
        Else
            lok = False
        End If

        Return lok
    End Function

    ''' <summary>
    ''' Returns processed after a copy, targetNewer when the existing target is kept, notfound when
    ''' the source file is missing, and notprocessed after an access denial. Other exceptions,
    ''' including those from creating the target directory, propagate to the caller.
    ''' </summary>
    Protected Overrides Function upload(ByVal pFullPath As String) As BackupResult
        Dim lok As BackupResult

        lok = BackupResult.notprocessed

        '----------------------------------------------------------------------------------------------------
        Dim lBasePath As String = Me(pFullPath)
        ' Exists is checked only later, so a missing source yields notfound after the target
        ' folder has already been created.
        Dim lSourceFile As FileInfo = My.Computer.FileSystem.GetFileInfo(pFullPath)

        '----------------------------------------------------------------------------------------------------
        ' Lets see if the complete target directory structure exists
        '----------------------------------------------------------------------------------------------------
        If Directory.Exists(lBasePath) = False Then
            ' Trailing directory does not yet exist, create it on our site as well..
            Try
                ' Creates every missing folder of the target path in one call.
                Directory.CreateDirectory(lBasePath)
            Catch ex As Exception
                ' The clash is recognised only by the ending of the exception message text.
                If ex.Message.EndsWith("because a file or directory with the same name already exists.") = True Then

                    Dim lFixed As Boolean = False

                    '----------------------------------------------------------------------------------------------------
                    ' This got to be a 'damn you' to the port...
                    '----------------------------------------------------------------------------------------------------
                    Dim lBadFile As New FileInfo(lBasePath)
                    ' Only an empty file blocking the folder name is deleted and replaced by the
                    ' directory; a non-empty file, or any other failure, is rethrown, so no file
                    ' content is ever deleted here.
                    If lBadFile.Exists AndAlso lBadFile.Length = 0 Then
                        lBadFile.Delete()
                        Directory.CreateDirectory(lBasePath)
                        lFixed = True
                    End If

                    If lFixed = False Then
                        Throw ex
                    End If
                Else
                    Throw ex
                End If

            End Try
        End If

        '----------------------------------------------------------------------------------------------------
        ' Now either upload or resume
        '----------------------------------------------------------------------------------------------------
        Dim lRemoteFullPath As String = Me.targetFileName(pFullPath)

        Try
            If lSourceFile.Exists() Then
                ' The target FileInfo may describe a file that does not exist yet; isSourceNewer
                ' decides from both whether to copy.
                Dim lTargetFile As FileInfo = My.Computer.FileSystem.GetFileInfo(lRemoteFullPath)
                Dim lUpdateTarget As Boolean = Me.isSourceNewer(lSourceFile, lTargetFile)

                If lUpdateTarget = True Then
                    '----------------------------------------------------------------------------------------------------
                    ' It is newer...revision old file if versioning is enabled..
                    '----------------------------------------------------------------------------------------------------
                    If gDoVersioning = True And lTargetFile.Exists = True Then
                        ' The old copy is moved aside under a name built from its own
                        ' LastWriteTime.
                        Dim lVersionedName As String = Me.getVersionedTargetName(lRemoteFullPath, lTargetFile.LastWriteTime)
                        ' A version with the same second in its name is replaced, as MoveTo refuses it.
                        If System.IO.File.Exists(lVersionedName) Then System.IO.File.Delete(lVersionedName)
                        Me.renameTarget(lTargetFile, lVersionedName)
                        ' Called with the plain target path after the move, so the version just
                        ' created already exists when it runs.
                        Me.removeOldVersions(lRemoteFullPath)
                    End If

                    '----------------------------------------------------------------------------------------------------
                    ' And upload it...
                    '----------------------------------------------------------------------------------------------------
                    Me.copy(lSourceFile, lRemoteFullPath)
                    lok = BackupResult.processed
                Else
                    '----------------------------------------------------------------------------------------------------
                    ' nothing to upload...
                    '----------------------------------------------------------------------------------------------------
                    lok = BackupResult.targetNewer
                End If
            Else
                lok = BackupResult.notfound
            End If
        Catch uax As UnauthorizedAccessException
            ' The denial message is kept in lastError, then a full-access FileIOPermission is
            ' demanded for the source path; if that demand throws, its message is appended as
            ' well.
            Me.lastError = uax.Message
            Dim lSecErr As Boolean = False
            Try
                Dim lPerm As New Security.Permissions.FileIOPermission(Security.Permissions.FileIOPermissionAccess.AllAccess, pFullPath)
                lPerm.Demand()
            Catch ex2 As Exception
                lSecErr = True
                Me.lastError &= vbNewLine & ex2.Message
            End Try

            ' Only when the demand passed is the target's read-only flag cleared, errors ignored;
            ' the result stays notprocessed either way.
            If lSecErr = False Then
                Try
                    File.SetReadOnly(lRemoteFullPath, False)
                Catch
                End Try
            End If

            lok = BackupResult.notprocessed
        End Try

        '----------------------------------------------------------------------------------------------------
        ' finished baby..
        '----------------------------------------------------------------------------------------------------
        lSourceFile = Nothing

        '----------------------------------------------------------------------------------------------------
        ' Returning false if doing what must be done could not be done
        '----------------------------------------------------------------------------------------------------
        Return lok
    End Function

    ''' <summary>
    ''' Overwrites any existing target. When the source is read-only and the copy carries the flag
    ''' too, it is cleared on the copy, so the target stays writable for the next overwrite or
    ''' versioning move.
    ''' </summary>
    Private Sub copy(ByVal pSourceInfo As FileInfo, ByVal pTarget As String)
        pSourceInfo.CopyTo(pTarget, True)

        '----------------------------------------------------------------------------------------------------
        ' Crude attempt to take over the Readonly attribute
        '----------------------------------------------------------------------------------------------------
        If (pSourceInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            Dim lTargetInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(pTarget)
            If (lTargetInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                lTargetInfo.Attributes = lTargetInfo.Attributes And (Not FileAttributes.ReadOnly)
            End If
            lTargetInfo = Nothing
        End If
    End Sub

    Private Sub renameTarget(ByVal pSourceInfo As FileInfo, ByVal pTarget As String)
        ' Moves the existing target copy to its versioned name; MoveTo does not overwrite, which
        ' is why upload deletes a clashing version first. A read-only flag on the moved file is
        ' cleared as in copy.
        pSourceInfo.MoveTo(pTarget)

        '----------------------------------------------------------------------------------------------------
        ' Crude attempt to take over the Readonly attribute
        '----------------------------------------------------------------------------------------------------
        If (pSourceInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            Dim lTargetInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(pTarget)
            If (lTargetInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                lTargetInfo.Attributes = lTargetInfo.Attributes And (Not FileAttributes.ReadOnly)
            End If
            lTargetInfo = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Applies a source-side rename to the target. With versioning on and the new path not a
    ''' directory, the moved or copied file gets the name from the one-argument
    ''' getVersionedTargetName instead of the plain new name. Returns processed, or notprocessed
    ''' after an access denial; other exceptions propagate.
    ''' </summary>
    Protected Overrides Function rename(ByVal pOldPath As String, ByVal pNewPath As String) As BackupResult
        Dim lDirChanged As Boolean = False
        Dim lok As BackupResult

        '----------------------------------------------------------------------------------------------------
        ' Setup default
        '----------------------------------------------------------------------------------------------------
        lok = BackupResult.notprocessed

        '----------------------------------------------------------------------------------------------------
        ' Check if rename operation brings the file in another relative folder
        '----------------------------------------------------------------------------------------------------
        Dim lNewSourceInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(pNewPath)

        ' GetAttributes throws for a path that does not exist, so pNewPath must already exist on
        ' the source side when rename is called.
        If (System.IO.File.GetAttributes(pNewPath) And FileAttributes.Directory) = FileAttributes.Directory Then
            lDirChanged = True
        End If

        '----------------------------------------------------------------------------------------------------
        ' Prepare names
        '----------------------------------------------------------------------------------------------------
        Dim lOldBasePath As String = Me(pOldPath)
        Dim lNewBasePath As String = Me(pNewPath)

        Dim lOldRemoteFullPath As String = Me.targetFileName(pOldPath)
        ' Whether the old target copy exists decides between moving it and copying the renamed
        ' source afresh.
        Dim lOldRemoteFileInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(lOldRemoteFullPath)

        Dim lNewRemoteFullPath As String = Me.targetFileName(pNewPath)

        Dim lNewRemoteTmpFullPath As String = lNewRemoteFullPath

        '----------------------------------------------------------------------------------------------------
        ' Lets see if the complete target directory structure exists
        '----------------------------------------------------------------------------------------------------
        If Directory.Exists(lNewBasePath) = False Then
            ' Trailing directory does not yet exist, create it on our site as well..
            Directory.CreateDirectory(lNewBasePath)
        End If

        '----------------------------------------------------------------------------------------------------
        ' Position old versions
        '----------------------------------------------------------------------------------------------------
        If gDoVersioning = True And lDirChanged = False Then
            ' With versioning on and file.txt renamed to notes.txt, the target copy goes to the
            ' name getVersionedTargetName returns for notes.txt rather than to notes.txt itself.
            lNewRemoteTmpFullPath = Me.getVersionedTargetName(lNewRemoteFullPath)
        End If


        '----------------------------------------------------------------------------------------------------
        ' Rename or upload or resume
        '----------------------------------------------------------------------------------------------------
        Try
            If lOldRemoteFileInfo.Exists() Then

                '----------------------------------------------------------------------------------------------------
                ' Also here we gotta rename. If the file already was renames in versioning taks above..
                '----------------------------------------------------------------------------------------------------
                Dim lTmpTargetInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(lNewRemoteTmpFullPath)
                ' Anything already at the destination name is deleted first, since MoveTo does not
                ' overwrite.
                If lTmpTargetInfo.Exists Then
                    lTmpTargetInfo.Delete()
                End If

                '----------------------------------------------------------------------------------------------------
                ' Hope for the best...
                '----------------------------------------------------------------------------------------------------
                lOldRemoteFileInfo.MoveTo(lNewRemoteTmpFullPath)
                ' The FileInfo is re-read at the new location before its read-only flag is checked
                ' and cleared.
                lNewSourceInfo = My.Computer.FileSystem.GetFileInfo(lNewRemoteTmpFullPath)
                If (lNewSourceInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                    Dim lTargetInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(lNewRemoteTmpFullPath)
                    If (lTargetInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                        lTargetInfo.Attributes = lTargetInfo.Attributes And (Not FileAttributes.ReadOnly)
                    End If
                    lTargetInfo = Nothing
                End If
                lok = BackupResult.processed
                lNewSourceInfo = Nothing

            Else
                ' With no old copy on the target, the renamed source is copied instead,
                ' overwriting any file at the destination.
                lNewSourceInfo.CopyTo(lNewRemoteTmpFullPath, True)
                lok = BackupResult.processed

                '----------------------------------------------------------------------------------------------------
                ' Crude attempt to take over the Readonly attribute
                '----------------------------------------------------------------------------------------------------
                If (lNewSourceInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                    Dim lTargetInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(lNewRemoteTmpFullPath)
                    If (lTargetInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                        lTargetInfo.Attributes = lTargetInfo.Attributes And (Not FileAttributes.ReadOnly)
                    End If
                    lTargetInfo = Nothing
                End If
            End If

            '----------------------------------------------------------------------------------------------------
            ' Finally, move the versioning files
            '----------------------------------------------------------------------------------------------------
            If gDoVersioning = True Then
                ' Runs after the move or copy, whether or not the new path is a directory, and
                ' takes the old and new plain paths.
                Me.renameOldVersions(lOldRemoteFullPath, lNewRemoteFullPath)
            End If

        Catch uax As UnauthorizedAccessException
            ' Only the destination's read-only flag is cleared here, errors ignored; other
            ' exception types are not caught and leave the method.
            Me.lastError = uax.Message
            Try
                File.SetReadOnly(lNewRemoteTmpFullPath, False)
            Catch
            End Try

            lok = BackupResult.notprocessed
        End Try

        '----------------------------------------------------------------------------------------------------
        ' finished baby..
        '----------------------------------------------------------------------------------------------------
        lOldRemoteFileInfo = Nothing

        Return lok
    End Function

    Protected Overrides Function download(ByVal pFullPath As String) As BackupResult
        ' Restoring from this resource is not done; every call reports notprocessed.
        Return BackupResult.notprocessed
    End Function

    ''' <summary>
    ''' Deletes the target copies of a removed source file. A missing target directory gives
    ''' notfound without touching anything. Otherwise the result is whatever removeAllVersions
    ''' reports, set to processed when versioning is on and the plain file existed and was deleted.
    ''' </summary>
    Protected Overrides Function remove(ByVal pFullPath As String) As BackupResult
        Dim lok As BackupResult

        '----------------------------------------------------------------------------------------------------
        ' Setup default
        '----------------------------------------------------------------------------------------------------
        lok = BackupResult.notprocessed

        '----------------------------------------------------------------------------------------------------
        ' Prepare names
        '----------------------------------------------------------------------------------------------------
        Dim lOldBasePath As String = Me(pFullPath)

        Dim lOldRemoteFullPath As String = Me.targetFileName(pFullPath)

        '----------------------------------------------------------------------------------------------------
        ' Directory must exist
        '----------------------------------------------------------------------------------------------------
        If Directory.Exists(lOldBasePath) = False Then
            Return BackupResult.notfound
        End If

        lok = Me.removeAllVersions(lOldRemoteFullPath)
        ' With versioning the mask above only matches the timestamped copies, so the file itself
        ' is removed here.
        If gDoVersioning And System.IO.File.Exists(lOldRemoteFullPath) Then
            System.IO.File.Delete(lOldRemoteFullPath)
            lok = BackupResult.processed
        End If

        '----------------------------------------------------------------------------------------------------
        ' finished...
        '----------------------------------------------------------------------------------------------------
        Return lok
    End Function

    Public Overrides Function makeDir(ByVal pFullPath As String) As Boolean
        If Me.isConnected() = False Then Throw New AccessViolationException("Not connected to resource!")

        ' Creates the full path including missing parents; an existing directory is not an error.
        My.Computer.FileSystem.CreateDirectory(pFullPath)

        Return True
    End Function

    Public Overrides Function existsDir(ByVal pFullPath As String) As Boolean
        If Me.isConnected() = False Then Throw New AccessViolationException("Not connected to resource!")

        ' The path is checked as given, without resolving it against basePath.
        Return My.Computer.FileSystem.DirectoryExists(pFullPath)
    End Function

    Public Sub New()
        ' gCanCompareDates is set True on every instance before any other member can run.
        MyClass.gCanCompareDates = True
    End Sub
End Class
