Option Strict On

''' <summary>
''' Holds the per-folder filters of one task. Set basePath, fill it with load or addFilter, call
''' prepare, then call match per file. Before prepare no folder is in the match list, so match leaves
''' every file out.
''' </summary>
Public Class TaskFilter
    Private gFilterDirList As New ArrayList
    Private gDirList As ArrayList = Nothing
    Private gPathSeperator As String = System.IO.Path.DirectorySeparatorChar
    Private gBasePath As String = Nothing
    Private gXmlFilter As System.Xml.XmlDocument
    Private gName As String = ""
    Private gLoaded As Boolean = False
    Private gInvalidWarned As Boolean = False

#Region "load filter from xml file "
    '-----------------------------------------------------------------------
    ' Function     : name
    ' Description  : get or set filter name
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Property name() As String
        Get
            name = gName
        End Get
        Set(ByVal aValue As String)
            gName = aValue
        End Set
    End Property

    '-----------------------------------------------------------------------
    ' Function     : load
    ' Description  : load filter from xml file
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Function load() As Boolean
        Try
            ' Reset first so that a failure part way reports False even after an earlier
            ' successful load. The folder list is cleared, but folders added before a failure stay
            ' in it.
            gLoaded = False
            If gDirList IsNot Nothing Then
                gDirList.Clear()
            End If

            'load the XML file
            gXmlFilter = New Xml.XmlDocument
            ' With no resolver the document does not fetch external DTDs or entities while
            ' loading.
            gXmlFilter.XmlResolver = Nothing

            gXmlFilter.Load(App.getConfigPath() & App.getPathSeperator() & App.getFilterName(gName))

            'look for the filter path 'filters/directory
            Dim lDirNode As Xml.XmlNode
            Dim lDefFilterDirNode As Xml.XmlNode

            Dim lDirList As Xml.XmlNodeList

            ' The file must hold exactly one filter element; zero or several raise here and make
            ' load return False.
            Dim lFilterNode As Xml.XmlNodeList = gXmlFilter.GetElementsByTagName("filter")
            If lFilterNode Is Nothing Then
                Throw New Exception("XML:Filter node not found")
            ElseIf lFilterNode.Count <> 1 Then
                Throw New Exception("XML:Filter node count wrong: found " & lFilterNode.Count & ", should be 1")
            End If

            lDirList = gXmlFilter.SelectNodes("/filter/directory")

            For Each lDirNode In lDirList
                lDefFilterDirNode = lDirNode.SelectSingleNode("name")

                ' Folder names are lower-cased on load. Every loaded folder gets level 0 and so
                ' counts as a root folder.
                Dim lFilterDir As New TaskFilter_dir(lDefFilterDirNode.InnerText.ToLower(), 0)

                ' Masks are added before the folder joins the list. A duplicate mask throws, ends
                ' the loop, and load returns False with the earlier folders still listed.
                loadFilters(lFilterDir, lDirNode)
                addFilterDir(lFilterDir)

            Next

            gLoaded = True

        Catch ex As Exception
            ' Any failure, such as a missing file or a directory node without a name child, is
            ' reported here and turned into a False result instead of an exception.
            NotificationManager.NotifyFailure(gName, "Failed loading the filter: " & ex.Message, False)
            gLoaded = False
        End Try
        load = gLoaded
    End Function

    '-----------------------------------------------------------------------
    ' Function     : addFilter
    ' Description  : add a filter path to the filter list.
    '                the only condition is that the given path sholdbe part of the basepath.
    '                then its not, it is ignored, sinc a path outside the basepath
    '                cannot be applied to this filter
    ' Parameters   : aFullPath : Full path of the filter
    '                aFileNameMask : the file name mask
    '                aInclude : whether the mask must be included or excluded
    '-----------------------------------------------------------------------
    Public Sub addFilter(ByVal aFullPath As String, ByVal aFileNameMask As String, ByVal aInclude As Boolean)
        ' Both paths are upper-cased so the containment check ignores letter case. The part kept
        ' as the folder path stays upper-case.
        Dim lBasePath As String = App.formattedPath(gBasePath.ToUpper)
        Dim lFullFilterPath As String = App.formattedPath(aFullPath.ToUpper())

        If Not lFullFilterPath.Contains(lBasePath) Then
            NotificationManager.NotifyError(gName, "Failed adding the filter path '" & aFullPath & "' because the path is not relative to the task source folder.", False)
            Exit Sub
        End If

        Dim lFilterDirPath As String = lFullFilterPath.Substring(lBasePath.Length)

        ' Each call adds a new folder entry, so several calls for the same path give several
        ' entries, not one entry with several masks.
        Dim lFilterDir As New TaskFilter_dir(lFilterDirPath, 0)
        addFilterDir(lFilterDir)

        ' Unlike load, this keeps the mask in the case it was given.
        Dim lFileFilter As New TaskFilter_file(aFileNameMask)

        If aInclude Then
            lFilterDir.addIncludeFileFilter(lFileFilter)
        Else
            lFilterDir.addExcludeFileFilter(lFileFilter)
        End If
        lFileFilter.isDefault = lFilterDir.isDefault
    End Sub


    '-----------------------------------------------------------------------
    ' Function     : loadDirectory
    ' Description  : recursivelu load the filter
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Private Sub loadDirectory(ByVal aFilterDir As TaskFilter_dir, ByVal aFilterNode As Xml.XmlNode)
        Dim lNameNode As Xml.XmlNode

        lNameNode = aFilterNode.SelectSingleNode("Name")
        aFilterDir.name = lNameNode.InnerText

        loadFilters(aFilterDir, aFilterNode)
    End Sub

    Private Sub loadFilters(ByVal aFilterDir As TaskFilter_dir, ByVal aFilterNode As Xml.XmlNode)
        Dim lFilterFileNode As Xml.XmlNode

        aFilterDir.getIncludeFileFilters().Clear()
        aFilterDir.getExcludeFileFilters().Clear()

        'load the include filters
        Dim lIncludeNode As Xml.XmlNodeList = aFilterNode.SelectNodes("include")
        For Each lFilterFileNode In lIncludeNode
            Dim lFileFilter As New TaskFilter_file(lFilterFileNode.InnerText.ToLower())
            aFilterDir.addIncludeFileFilter(lFileFilter)
            lFileFilter.isDefault = aFilterDir.isDefault
        Next

        'load the exlude filters
        Dim lExcludeNode As Xml.XmlNodeList = aFilterNode.SelectNodes("exclude")
        For Each lFilterFileNode In lExcludeNode
            Dim lFileFilter As New TaskFilter_file(lFilterFileNode.InnerText.ToLower())
            aFilterDir.addExcludeFileFilter(lFileFilter)
            lFileFilter.isDefault = aFilterDir.isDefault
        Next
    End Sub

#End Region

#Region "save filter to xml file "
    '-----------------------------------------------------------------------
    ' Function     : save
    ' Description  : save filter to xml file
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Sub save()
        ' Each save builds a fresh document and drops the previous one. It is written as load
        ' reads it: a "directory" under "filter" for every folder, with "name", "include" and
        ' "exclude" in it.
        gXmlFilter = New Xml.XmlDocument

        Dim lFilterNode As Xml.XmlElement = gXmlFilter.createElement("filter")
        Dim lDefaultNode As Xml.XmlElement = gXmlFilter.createElement("Default")
        lFilterNode.AppendChild(lDefaultNode)

        If getDirList() IsNot Nothing Then
            For Each lFilterDir As TaskFilter_dir In getDirList()
                addSubDir(lFilterDir, lFilterNode)
            Next
        End If

        gXmlFilter.AppendChild(lFilterNode)

        ' Write errors are not caught here and reach the caller.
        gXmlFilter.save(App.getConfigPath() & App.getPathSeperator() & App.getFilterName(gName))
    End Sub

    '-----------------------------------------------------------------------
    ' Function     : addSubDir
    ' Description  : add another directory node 
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Private Sub addSubDir(ByVal aFilterDir As TaskFilter_dir, ByVal aFilterNode As Xml.XmlElement)
        Dim lDirNode As Xml.XmlElement = gXmlFilter.createElement("directory")
        aFilterNode.AppendChild(lDirNode)

        Dim lNameNode As Xml.XmlElement = gXmlFilter.createElement("name")
        lDirNode.AppendChild(lNameNode)
        ' Names go into CDATA sections, so characters such as & and < in masks are stored without
        ' entity escaping.
        Dim lNameValue As Xml.XmlCDataSection = gXmlFilter.createCDataSection(aFilterDir.name)
        lNameNode.AppendChild(lNameValue)

        Dim lIncAllNode As Xml.XmlElement = gXmlFilter.createElement("IncludeAll")
        lDirNode.AppendChild(lIncAllNode)
        ' IncludeAll is stored as Y or N.
        Dim lStr As String = "Y"
        If aFilterDir.includeAll = False Then
            lStr = "N"
        End If
        Dim lIncAllValue As Xml.XmlCDataSection = gXmlFilter.createCDataSection(lStr)
        lIncAllNode.AppendChild(lIncAllValue)

        'add the filters secion
        addDirFilters(aFilterDir, lDirNode)

        ' Subfolders are listed beside their folder, as load reads no nesting.
        If aFilterDir.getSubDirs() IsNot Nothing Then
            For Each lSubDir As TaskFilter_dir In aFilterDir.getSubDirs()
                addSubDir(lSubDir, aFilterNode)
            Next
        End If

    End Sub

    '-----------------------------------------------------------------------
    ' Function     : addDirFilters
    ' Description  : add the filters to the directories
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Private Sub addDirFilters(ByVal aFilterDir As TaskFilter_dir, ByVal aDirNode As Xml.XmlElement)
        If aFilterDir.getIncludeFileFilters() IsNot Nothing Then
            For Each lFileFilter As TaskFilter_file In aFilterDir.getIncludeFileFilters()
                Dim lIncludeNode As Xml.XmlElement = gXmlFilter.createElement("include")
                aDirNode.AppendChild(lIncludeNode)

                Dim lNameValue As Xml.XmlCDataSection = gXmlFilter.createCDataSection(lFileFilter.name)
                lIncludeNode.AppendChild(lNameValue)
            Next
        End If

        If aFilterDir.getExcludeFileFilters() IsNot Nothing Then
            For Each lFileFilter As TaskFilter_file In aFilterDir.getExcludeFileFilters()
                Dim lExcludeNode As Xml.XmlElement = gXmlFilter.createElement("exclude")
                aDirNode.AppendChild(lExcludeNode)

                Dim lNameValue As Xml.XmlCDataSection = gXmlFilter.createCDataSection(lFileFilter.name)
                lExcludeNode.AppendChild(lNameValue)
            Next
        End If
    End Sub
#End Region

#Region "prepare for filtering "

    '-----------------------------------------------------------------------
    ' Function     : pathSeperator
    ' Description  : set pathseperator
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Property pathSeperator() As String
        Get
            pathSeperator = gPathSeperator
        End Get
        Set(ByVal Value As String)
            gPathSeperator = Value
        End Set
    End Property

    '-----------------------------------------------------------------------
    ' Function     : basePath
    ' Description  : set or get basepath of filter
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
    ' Function     : prepare
    ' Description  : prepare the filter 
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Function prepare() As Boolean
        ' Both values go into every prepared folder path, so prepare refuses to run without them.
        If gBasePath Is Nothing Then
            Throw New Exception("Basepath not set!!")
        End If

        If gPathSeperator Is Nothing Then
            Throw New Exception("Path seperator not set!!")
        End If

        ' Built anew, so a second prepare after a reload keeps no folders of the first.
        gFilterDirList.Clear()
        If gDirList IsNot Nothing Then
            For lIndex As Integer = 0 To gDirList.Count - 1
                ' Only the top-level folders are prepared, each with the separator as parent path.
                ' Subfolders are not walked here. After this loop the list is sorted in descending
                ' order by path, so a path that extends another comes first and "\docs\sub\" is
                ' tried before "\docs\".
                prepareLevel(gPathSeperator, DirectCast(gDirList(lIndex), TaskFilter_dir), gFilterDirList)
            Next
        End If

        ' Sort the list in reverse alphabetical order
        gFilterDirList.Sort(New TaskFilterComparer(True))

        For lDirIndex As Integer = 0 To gFilterDirList.Count - 1
            Dim lFilterDir As TaskFilter_dir = DirectCast(gFilterDirList(lDirIndex), TaskFilter_dir)
            For lFileIndex As Integer = 0 To lFilterDir.getFileFilters().Count - 1
            Next
        Next

        prepare = True
    End Function

    '-----------------------------------------------------------------------
    ' Function     : prepareLevel
    ' Description  : prepare the respective levels
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Private Sub prepareLevel(ByVal aParentPath As String, ByVal aFilterDir As TaskFilter_dir, ByRef aFilterDirList As ArrayList)
        ' Wildcard folders ("*") never enter the match list, so match never applies their masks.
        If Not aFilterDir.isWildCardDir Then
            ' Example: separator "\" and name "docs" give "\docs\".
            aFilterDir.path = aParentPath & aFilterDir.name & gPathSeperator
            aFilterDir.basePath = basePath
            aFilterDir.pathSeperator = pathSeperator
            aFilterDir.prepare()
            aFilterDirList.Add(aFilterDir)
        End If
    End Sub

    '-----------------------------------------------------------------------
    ' Function     : match
    ' Description  : match a full path against 
    ' Parameters   : aFullFilePath: the file to match
    '-----------------------------------------------------------------------
    Public Function match(ByVal aFullFilePath As String) As Boolean
        Dim lResult As Integer
        If gFilterDirList IsNot Nothing Then
            ' Folders are tried in sorted order and the first one with a matching mask decides. 1
            ' takes the file in, -1 leaves it out, and 0 moves on to the next folder.
            For lIndex As Integer = 0 To gFilterDirList.Count - 1
                lResult = DirectCast(gFilterDirList(lIndex), TaskFilter_dir).match(aFullFilePath)
                If lResult = 1 Then
                    match = True
                    Exit Function
                ElseIf lResult = -1 Then
                    match = False
                    Exit Function
                End If
            Next
        End If

        ' A file that no folder matches is left out. The warning and the log entry come only for
        ' the first such file per instance.
        If Not gInvalidWarned Then
            NotificationManager.NotifyError(gName, "The file did not match any filter! Please verify the filter settings!", False)
            ErrorHandler.GetInstance().WriteToErrorLog(aFullFilePath, New Exception, "The file did not match any filter!", True)
            gInvalidWarned = True
        End If
        match = False
    End Function

    '-----------------------------------------------------------------------
    ' Function     : dirList
    ' Description  : get or set the level-list of the filter
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Function getDirList() As ArrayList
        getDirList = gDirList
    End Function

    '-----------------------------------------------------------------------
    ' Function     : addLevel
    ' Description  : add a mask to the filter
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Sub addFilterDir(ByVal aFilterDir As TaskFilter_dir)
        ' The list is created on the first add, so getDirList returns Nothing until a folder has
        ' been added.
        If gDirList Is Nothing Then
            gDirList = New ArrayList
        End If
        gDirList.Add(aFilterDir)
    End Sub
#End Region
End Class
