''' <summary>
''' Describes one folder of a task filter and the include and exclude masks that apply in it. Masks
''' enter through addIncludeFileFilter or addExcludeFileFilter, which forbid a name already in
''' either list; prepare then gives each mask its folder prefix and merges both lists into one
''' sorted list, and match asks the masks in that order until one answers. The level, default flag
''' and name decide how the folder is labelled and coloured, and whether TaskFilter skips it.
''' Subfolders are only stored; match never looks at them.
''' </summary>
Public Class TaskFilter_dir
    Private gDirName As String = Nothing
    Private gBasePath As String = Nothing
    Private gPath As String = Nothing
    Private gPathSeperator As String = Nothing
    Private gisDefault As Boolean = False
    Private gLevel As Integer
    ''' <summary>
    ''' Created at construction and filled only through the add methods; getIncludeFileFilters and
    ''' getExcludeFileFilters hand out these same lists, which TaskFilter.loadFilters clears in
    ''' place.
    ''' </summary>
    Private gIncludeList As New ArrayList
    Private gExcludeList As New ArrayList
    ''' <summary>
    ''' Nothing until prepare runs, then both kinds of mask together, so match must not be called
    ''' before prepare.
    ''' </summary>
    Private gFileFilterList As ArrayList = Nothing
    Private gSubDirs As ArrayList = Nothing

    'for display
    Private gDirFont As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
    Private gDirColor As Color = Color.White
    Private gSubFont As New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
    Private gSubColor As Color = Color.Khaki
    Private gOthFont As New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
    Private gOthColor As Color = Color.White
    ''' <summary>
    ''' Only stored here; TaskFilter.save writes it as Y or N in the IncludeAll element.
    ''' </summary>
    Private gIncludeAll As Boolean = True

#Region "constructors"
    ''' <summary>
    ''' TaskFilter.load and addFilter both pass level 0, so folders they create count as root
    ''' folders.
    ''' </summary>
    Public Sub New(ByVal aDirName As String, ByVal aLevel As Integer)
        name = aDirName
        gLevel = aLevel
    End Sub
#End Region

#Region "properties for the filter mask "
    '-----------------------------------------------------------------------
    ' Function     : name
    ' Description  : sets or gets the directory name
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Property name() As String
        Get
            name = gDirName
        End Get
        Set(ByVal aDirName As String)
            gDirName = aDirName
        End Set
    End Property

    '-----------------------------------------------------------------------
    ' Function     : basePath
    ' Description  : gets or sets the filter path (not the one with the wildcard)
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Property basePath() As String
        Get
            basePath = gBasePath
        End Get
        Set(ByVal aBasePath As String)
            gBasePath = aBasePath
        End Set
    End Property

    '-----------------------------------------------------------------------
    ' Function     : path
    ' Description  : gets or sets the filter level path; (replacing teh wildcard with the correct dir)
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Property path() As String
        Get
            path = gPath
        End Get
        Set(ByVal aPath As String)
            gPath = aPath
        End Set
    End Property

    '-----------------------------------------------------------------------
    ' Function     : pathSeperator
    ' Description  : gets or sets the path seperator for the filter
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Property pathSeperator() As String
        Get
            pathSeperator = gPathSeperator
        End Get
        Set(ByVal aPathSeperator As String)
            gPathSeperator = aPathSeperator
        End Set
    End Property

    '-----------------------------------------------------------------------
    ' Function     : level
    ' Description  : gets readonly the filter depth level
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public ReadOnly Property level() As Integer
        Get
            level = gLevel
        End Get
    End Property

    Public Property includeAll() As Boolean
        Get
            includeAll = gIncludeAll
        End Get
        Set(ByVal aInlcudeAll As Boolean)
            gIncludeAll = aInlcudeAll
        End Set
    End Property
#End Region

#Region "set the filter options to the current value"
    '-----------------------------------------------------------------------
    ' Function     : prepare
    ' Description  : Prepare the filters
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Sub prepare()
        ' A default folder may lack base path and path; any other folder needs both, because each
        ' mask is anchored to their join.
        If Not Me.isDefault Then
            If gBasePath Is Nothing Then
                Throw New Exception("Filter Basepath not set!!")
            End If

            If gPath Is Nothing Then
                Throw New Exception("Filter Path not set!!")
            End If
        End If

        ' Rebuilt on every call, so preparing twice does not double the masks.
        gFileFilterList = New ArrayList
        If gIncludeList IsNot Nothing Then
            For lIncludeIndex As Integer = 0 To gIncludeList.Count - 1
                Dim lFileFilter As TaskFilter_file = CType(gIncludeList(lIncludeIndex), TaskFilter_file)
                gFileFilterList.Add(lFileFilter)
                lFileFilter.pathSeperator = Me.pathSeperator
                If Me.isDefault Then
                    lFileFilter.prepare("")
                Else
                    ' Example: base path "C:\src\", path "\docs\" and separator "\" give the
                    ' prefix "C:\src\docs\", with one separator at the join whatever the two ends
                    ' carry.
                    lFileFilter.prepare(gBasePath.TrimEnd(pathSeperator) & pathSeperator & gPath.TrimStart(pathSeperator))
                End If
            Next
        End If
        If gExcludeList IsNot Nothing Then
            For lExcludeIndex As Integer = 0 To gExcludeList.Count - 1
                Dim lFileFilter As TaskFilter_file = CType(gExcludeList(lExcludeIndex), TaskFilter_file)
                gFileFilterList.Add(lFileFilter)
                lFileFilter.pathSeperator = Me.pathSeperator
                ' For a default folder, include masks get an empty prefix, while exclude masks are
                ' anchored at the base path plus one separator.
                If Me.isDefault Then
                    lFileFilter.prepare(gBasePath.TrimEnd(pathSeperator) & pathSeperator)
                Else
                    lFileFilter.prepare(gBasePath.TrimEnd(pathSeperator) & pathSeperator & gPath.TrimStart(pathSeperator))
                End If
            Next
        End If

        ' Sort the list in reverse alphabetical order
        gFileFilterList.Sort(New TaskFilterComparer(True))
    End Sub

    '-----------------------------------------------------------------------
    ' Function     : match
    ' Description  : match against a directory
    ' Parameters   : aFullFile
    '-----------------------------------------------------------------------
    Public Function match(ByVal aFullFile As String) As Integer
        Dim lFullPath As String = aFullFile
        ' An existing folder gets a trailing backslash so it is tested in the form "...\name\";
        ' this backslash is fixed and does not follow pathSeperator.
        If IO.Directory.Exists(lFullPath) Then
            lFullPath &= "\"
        End If

        Dim lResult As Integer
        ' The list is in the reverse order TaskFilterComparer gives mask names, includes and
        ' excludes mixed, so the first hit decides; "*.txt.bak" extends "*.txt" and is tried
        ' first. The result is 1 for an include hit, -1 for an exclude hit and 0 for none, which
        ' lets TaskFilter.match go on to the next folder.
        For lIndex As Integer = 0 To gFileFilterList.Count - 1
            lResult = DirectCast(gFileFilterList(lIndex), TaskFilter_file).match(lFullPath)
            If lResult <> 0 Then
                match = lResult
                Exit Function
            End If
        Next
        match = 0
    End Function

    Public Function displayName() As String
        ' Labels are "default" for the default folder, "\name" at level 0 and "..\name" below; a
        ' root folder docs shows as "\docs".
        If Me.isDefault Then
            displayName = "default"
        ElseIf isRootDir() Then
            displayName = "\" & gDirName
        Else
            displayName = "..\" & gDirName
        End If
    End Function

    Public Function displayFont() As Drawing.Font
        ' Default, root and plain folders all use the bold font; only a non-root wildcard folder
        ' gets the regular one.
        If Me.isDefault Then
            displayFont = gDirFont
        ElseIf isRootDir() Then
            displayFont = gDirFont
        ElseIf isWildCardDir() Then
            displayFont = gSubFont
        Else
            displayFont = gDirFont
        End If
    End Function

    Public Function displayBackColor() As Color
        ' Default and root folders use gDirColor, a non-root wildcard folder gets khaki, and the
        ' rest use gOthColor, which holds the same white.
        If Me.isDefault Then
            displayBackColor = gDirColor
        ElseIf isRootDir() Then
            displayBackColor = gDirColor
        ElseIf isWildCardDir() Then
            displayBackColor = gSubColor
        Else
            displayBackColor = gOthColor
        End If
    End Function

    Public Function displayIncludeFilter() As String
        ' Joins the include mask names after the marker: "*.txt" and "*.doc" give "[+] *.txt,
        ' *.doc"; with no masks only "[+] " comes back.
        displayIncludeFilter = "[+] "
        If gIncludeList IsNot Nothing Then
            For lInd As Integer = 0 To gIncludeList.Count - 1
                displayIncludeFilter &= DirectCast(gIncludeList(lInd), TaskFilter_file).name
                If lInd < gIncludeList.Count - 1 Then
                    displayIncludeFilter &= ", "
                End If
            Next
        End If
    End Function

    Public Function displayExcludeFilter() As String
        ' Same layout with the "[ - ] " marker for the exclude masks.
        displayExcludeFilter = "[ - ] "
        If gExcludeList IsNot Nothing Then
            For lInd As Integer = 0 To gExcludeList.Count - 1
                displayExcludeFilter &= DirectCast(gExcludeList(lInd), TaskFilter_file).name
                If lInd < gExcludeList.Count - 1 Then
                    displayExcludeFilter &= ", "
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Copied into each mask when it is added, so setting it afterwards does not change masks
    ''' already in the lists.
    ''' </summary>
    Public Property isDefault() As Boolean
        Get
            isDefault = gisDefault
        End Get
        Set(ByVal aIsDefault As Boolean)
            gisDefault = aIsDefault
        End Set
    End Property

    Public Function isRootDir() As Boolean
        If gLevel = 0 Then
            isRootDir = True
        Else
            isRootDir = False
        End If
    End Function

    Public Function isWildCardDir() As Boolean
        ' Only the name "*" on a non-default folder counts; TaskFilter.prepareLevel skips such
        ' folders, so they never take part in matching.
        If gDirName = "*" And Me.isDefault = False Then
            isWildCardDir = True
        Else
            isWildCardDir = False
        End If
    End Function
#End Region


#Region "manage the subdirs"
    Public Sub setSubDirs(ByVal aDirList As ArrayList)
        ' Keeps the caller's list object itself, so later changes to it show here; TaskFilter.save
        ' writes these subfolders beside this folder, not nested.
        gSubDirs = aDirList
    End Sub

    Public Function getSubDirs() As ArrayList
        getSubDirs = gSubDirs
    End Function


    Public Sub addSubDir(ByVal aDir As TaskFilter_dir)
        ' Creates the list on first use, so getSubDirs returns Nothing until a subfolder is added
        ' or set.
        If gSubDirs Is Nothing Then
            gSubDirs = New ArrayList
        End If
        gSubDirs.Add(aDir)
    End Sub
#End Region

#Region "add include and exclude filters to the dir"
    '-----------------------------------------------------------------------
    ' Function     : addFile
    ' Description  : add a file mask to the filter
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Sub addIncludeFileFilter(ByVal aFileFilter As TaskFilter_file)
        If gIncludeList Is Nothing Then
            gIncludeList = New ArrayList
        End If

        ' A name already in either list throws, so no mask name is both included and excluded in
        ' one folder; names are compared as stored.
        If getIncludeMaskIndex(aFileFilter) > -1 Then
            Throw New Exception("Mask " & aFileFilter.name & " already exists for filter " & Me.name)
        End If
        If getExcludeMaskIndex(aFileFilter) > -1 Then
            Throw New Exception("Mask " & aFileFilter.name & " already exists for filter as an exclude mask" & Me.name)
        End If

        ' Setting include also makes the mask's match return 1 on a hit.
        aFileFilter.include = True
        aFileFilter.isDefault = Me.isDefault
        gIncludeList.Add(aFileFilter)
    End Sub
    Public Sub addExcludeFileFilter(ByVal aFileFilter As TaskFilter_file)
        If gExcludeList Is Nothing Then
            gExcludeList = New ArrayList
        End If

        If getExcludeMaskIndex(aFileFilter) > -1 Then
            Throw New Exception("Mask " & aFileFilter.name & " already exists for filter " & Me.name)
        End If
        If getIncludeMaskIndex(aFileFilter) > -1 Then
            Throw New Exception("Mask " & aFileFilter.name & " already exists for filter as an include mask" & Me.name)
        End If

        ' Setting exclude makes the mask's match return -1 on a hit.
        aFileFilter.exclude = True
        aFileFilter.isDefault = Me.isDefault
        gExcludeList.Add(aFileFilter)
    End Sub

    Public Function getIncludeMaskIndex(ByVal aFileFilter As TaskFilter_file) As Integer
        ' Linear search by mask name; gives the first index, or -1 when absent.
        For INDEX As Integer = 0 To gIncludeList.Count - 1
            If DirectCast(gIncludeList(INDEX), TaskFilter_file).name = aFileFilter.name Then
                getIncludeMaskIndex = INDEX
                Exit Function
            End If
        Next
        getIncludeMaskIndex = -1
    End Function

    Public Function getExcludeMaskIndex(ByVal aFileFilter As TaskFilter_file) As Integer
        For INDEX As Integer = 0 To gExcludeList.Count - 1
            If DirectCast(gExcludeList(INDEX), TaskFilter_file).name = aFileFilter.name Then
                getExcludeMaskIndex = INDEX
                Exit Function
            End If
        Next
        getExcludeMaskIndex = -1
    End Function

    '-----------------------------------------------------------------------
    ' Function     : fileMasks
    ' Description  : get the list of file Masks 
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Function getFileFilters() As ArrayList
        ' Nothing before prepare; afterwards the merged, sorted list that match walks.
        getFileFilters = gFileFilterList
    End Function

    Public Function getIncludeFileFilters() As ArrayList
        getIncludeFileFilters = gIncludeList
    End Function

    Public Function getExcludeFileFilters() As ArrayList
        getExcludeFileFilters = gExcludeList
    End Function

#End Region

    Public Overrides Function ToString() As String
        ' The path, set by TaskFilter.prepareLevel and Nothing until then, is what
        ' TaskFilterComparer sorts folders by; "\docs\sub\" extends "\docs\" and so is tried
        ' before it.
        ToString = path
    End Function
End Class
