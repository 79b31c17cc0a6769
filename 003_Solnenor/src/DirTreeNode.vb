Public Class DirTreeNode
    Inherits System.Windows.Forms.TreeNode

    Private gDirData As DirData = Nothing
    Private gFilterMasks As TaskFilter_Masks = Nothing
    Private gAccessible As Boolean = True
    Private gAvailable As Boolean = True

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal aText As String)
        MyBase.New(aText)
    End Sub

    Public Property dirData() As DirData
        Get
            Return gDirData
        End Get
        Set(ByVal value As DirData)
            gDirData = value
        End Set
    End Property

    Public Sub removeAllMasks()
        If gFilterMasks IsNot Nothing Then gFilterMasks.reset()
    End Sub

    ''' <summary>
    ''' Return path of this dir (is also the key)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getPath() As String
        If gDirData Is Nothing Then Return Nothing
        Return gDirData.path
    End Function


    ''' <summary>'
    ''' Return collection of masks to be INCLUDED for save
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property includeMasks() As ArrayList
        Get
            If gFilterMasks IsNot Nothing Then Return gFilterMasks.includeMasks
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Return collection of masks to be EXCLUDED for save
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property excludeMasks() As ArrayList
        Get
            If gFilterMasks IsNot Nothing Then Return gFilterMasks.excludeMasks
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Check if dir has any INCLUDE masks
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property hasIncludeMasks() As Boolean
        Get
            If gFilterMasks Is Nothing Then Return False
            If gFilterMasks.includeMasks Is Nothing Then Return False
            If gFilterMasks.includeMasks.Count = 0 Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Check if dir has any EXCLUDE masks
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property hasExcludeMasks() As Boolean
        Get
            If gFilterMasks Is Nothing Then Return False
            If gFilterMasks.excludeMasks Is Nothing Then Return False
            If gFilterMasks.excludeMasks.Count = 0 Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Check if dir has any (EXCLUDE/INCLUDE) masks
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property hasMasks() As Boolean
        Get
            Return hasIncludeMasks Or hasExcludeMasks
        End Get
    End Property

    ''' <summary>
    ''' Specify whether this dir is accessible.
    ''' An invalid (removed/uncrawled) dir is also an inaccessible dir! 
    ''' </summary>
    ''' <remarks></remarks>
    Public Property accessible() As Boolean
        Get
            Return gAccessible
        End Get
        Set(ByVal value As Boolean)
            gAccessible = value
        End Set
    End Property


    ''' <summary>
    ''' Specify whether this drive is available
    ''' A drive is considered NOT available when:
    ''' - already detached (disconnected, unmounted, ...)
    ''' - powered off
    ''' - even not existent on the system at the time of opening a new project
    '''   (should be no longer the case in v2 of portable backup)
    ''' </summary>
    ''' <remarks></remarks>
    Public Property available() As Boolean
        Get
            Return gAvailable
        End Get
        Set(ByVal value As Boolean)
            gAvailable = value
        End Set
    End Property

    ''' <summary>
    ''' Add a mask to the collection of masks to be INCLUDED for save
    ''' </summary>
    ''' <param name="aMask"></param>
    ''' <param name="aWarnOnExists"></param>
    ''' <remarks></remarks>
    Public Sub addIncludeMask(ByVal aMask As String, ByVal aWarnOnExists As Boolean)

        If gFilterMasks Is Nothing Then gFilterMasks = New TaskFilter_Masks

        'In this version, every addition automatically set these type of masks to 'available' 
        'This will always be the case when loading masks in a project file because in this model
        'support for disabling specific masks will not be available (anymore)
        If available() Then
            ForeColor = System.Drawing.Color.Black
            ImageIndex = 1
            SelectedImageIndex = 1
        End If

        Try
            gFilterMasks.addIncludeMask(aMask, aWarnOnExists)
            gDirData.touched = True
        Catch ex As Exception
            Throw New Exception(gDirData.path & ": " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' delete the specific mask from the collection of masks to be INCLUDED for save
    ''' </summary>
    ''' <param name="aMask"></param>
    ''' <remarks></remarks>
    Public Sub delIncludeMask(ByVal aMask As String, ByVal aWarnOnNotFound As Boolean)

        If gFilterMasks Is Nothing Then
            If aWarnOnNotFound Then Throw New Exception("No masks defined yet!")
            'We can just as well let this go through inspite of the fact that there won't be any effect on the DirData settings for this mask
            'because this issue is caused by an error in the program design (and is not the responsibility of of user of the app)
            Exit Sub
        End If

        gFilterMasks.delIncludeMask(aMask, aWarnOnNotFound)

        If hasMasks = False Then
            ForeColor = System.Drawing.Color.DarkGray
            ImageIndex = 0
            SelectedImageIndex = 0
        End If
        gDirData.touched = True
    End Sub

    ''' <summary>
    ''' Add a mask to the collection of masks to be EXLCLUDED for save
    ''' </summary>
    ''' <param name="aMask"></param>
    ''' <param name="aWarnOnExists"></param>
    ''' <remarks></remarks>
    Public Sub addExcludeMask(ByVal aMask As String, ByVal aWarnOnExists As Boolean)

        If gFilterMasks Is Nothing Then gFilterMasks = New TaskFilter_Masks

        'In this version, every addition automatically set these type of masks to 'available' 
        'This will always be the case when loading masks in a project file because in this model
        'support for disabling specific masks will not be available (anymore)
        If available() Then
            ForeColor = System.Drawing.Color.Black
            ImageIndex = 1
            SelectedImageIndex = 1
        End If

        Try
            gFilterMasks.addExcludeMask(aMask, aWarnOnExists)
            gDirData.touched = True
        Catch ex As Exception
            Throw New Exception(gDirData.path & ": " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' delete the specific mask from the collection of masks to be EXCLUDED for save
    ''' </summary>
    ''' <param name="aMask"></param>
    ''' <remarks></remarks>
    Public Sub delExcludeMask(ByVal aMask As String, ByVal aWarnOnNotFound As Boolean)

        If gFilterMasks Is Nothing Then
            If aWarnOnNotFound Then Throw New Exception("No masks defined yet!")
            'We can just as well let this go through inspite of the fact that there won't be any effect on the DirData settings for this mask
            'because this issue is caused by an error in the program design (and is not the responsibility of of user of the app)
            Exit Sub
        End If

        gFilterMasks.delExcludeMask(aMask, aWarnOnNotFound)

        If hasMasks = False Then
            ForeColor = System.Drawing.Color.DarkGray
            ImageIndex = 0
            SelectedImageIndex = 0
        End If
        gDirData.touched = True
    End Sub

    Public Shadows Property Parent() As DirTreeNode
        Get
            Return DirectCast(MyBase.Parent, DirTreeNode)
        End Get
        Set(ByVal value As DirTreeNode)
        End Set
    End Property

    Public Shadows Shared Function FromHandle(ByVal aTreeView As TreeView, ByVal aPtr As System.IntPtr) As DirTreeNode
        Return DirectCast(System.Windows.Forms.TreeNode.FromHandle(aTreeView, aPtr), DirTreeNode)
    End Function

End Class
