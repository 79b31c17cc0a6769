' Shows a directory tree with three-state checkboxes and loads and saves per-task include and
' exclude filter masks as XML. The checkboxes are native TreeView state images: nodes are read and
' written through TVM_GETITEM and TVM_SETITEM, and clicks are located with TVM_HITTEST. A checkbox
' change spreads down to every descendant, then up through the ancestors as an aggregate state.
' Subdirectories load lazily, one level ahead of the node being expanded. loadFilters maps each
' saved relative path back onto the tree, creating placeholder nodes for paths that are missing,
' and saveFilters writes back only the nodes that carry masks, with names relative to the first
' root node's path.
Imports System.IO.Path
Imports System.Xml
Public Class DirTree
    Inherits TreeView

#Region " Statics "

    ' Message constants
    Private Const TV_FIRST As Int32 = &H1100
    ''' <summary>
    ''' Offsets from TV_FIRST give the native TreeView message numbers that the SendMessage
    ''' overloads below send to this control's handle.
    ''' </summary>
    Private Const TVM_SETIMAGELIST = (TV_FIRST + 9)
    Private Const TVM_GETITEM = (TV_FIRST + 12)
    Private Const TVM_SETITEM = (TV_FIRST + 13)
    Private Const TVM_HITTEST = (TV_FIRST + 17)

    ' Flag constants
    Private Const TVSIL_STATE As Int32 = 2
    ''' <summary>
    ''' With TVIF_HANDLE set, the item is picked by hItem, and TVIF_STATE limits the get or set to
    ''' the state bits chosen by stateMask.
    ''' </summary>
    Private Const TVIF_STATE As Int32 = &H8
    Private Const TVIF_HANDLE As Int32 = &H10

    ' Stateimagemask for state image index
    Public Const TVIS_STATEIMAGEMASK As Int32 = &HF000

    ' Hittestinfo flag
    Public Const TVHT_ONITEMSTATEICON As Int32 = 64

    ' State images (0-Based index)
    Private Const m_IMG_CHECKBOX_NONE As Int32 = 0
    ''' <summary>
    ''' Each value is the state image index stored in bits 12–15 of an item's state, so it also
    ''' picks the image at that position in the state image list.
    ''' </summary>
    Private Const m_IMG_CHECKBOX_UNCHECKED As Int32 = 1
    Private Const m_IMG_CHECKBOX_CHECKED As Int32 = 2
    Private Const m_IMG_CHECKBOX_INDETERMINATE As Int32 = 3

    ''' <summary>
    ''' The members equal the image indices, so the Select Case conversions in GetDirTreeNodeState
    ''' and SetDirTreeNodeState map each value to itself.
    ''' </summary>
    Public Enum CheckBoxState
        None = m_IMG_CHECKBOX_NONE
        Unchecked = m_IMG_CHECKBOX_UNCHECKED
        Checked = m_IMG_CHECKBOX_CHECKED
        Indeterminate = m_IMG_CHECKBOX_INDETERMINATE
    End Enum

#End Region

#Region " Structs "

    Private Structure POINTAPI
        Dim x As Int32
        Dim y As Int32
    End Structure

    ''' <summary>
    ''' The field order must match the native hit-test structure, because TVM_HITTEST reads pt and
    ''' fills flags and hItem through the ByRef overload.
    ''' </summary>
    Private Structure TVHITTESTINFO
        Dim pt As POINTAPI
        Dim flags As Int32
        Dim hItem As IntPtr
    End Structure

    ' size = 40
    Private Structure TVITEM
        ''' <summary>
        ''' Only mask, hItem, state and stateMask are filled in by this class; the remaining fields
        ''' stay at their defaults.
        ''' </summary>
        Dim mask As Int32
        Dim hItem As IntPtr
        Dim state As Int32
        Dim stateMask As Int32
        Dim pszText As Int32  '#define LPSTR_TEXTCALLBACK      ((LPTSTR)-1L)
        Dim cchTextMax As Int32
        Dim iImage As Int32
        Dim iSelectedImage As Int32
        Dim cChildren As Int32
        Dim lParam As Int32
    End Structure

#End Region

#Region " API delarations "

    ''' <summary>
    ''' Each overload marshals a different lParam shape: a raw handle for the image list, or a ByRef
    ''' structure that the control reads and may write back.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As IntPtr) As Int32
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByRef lParam As TVITEM) As Int32
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByRef lParam As TVHITTESTINFO) As Int32

#End Region

#Region " Methods "


    ''' <summary>
    ''' Set by saveFilters before saveDirNode runs; saveDirNode uses its length to cut the root
    ''' prefix from every saved path.
    ''' </summary>
    Private gFilterRoot As String = ""
    Private gFilterRootName As String = ""

    ''' <summary>
    ''' This constructor sets no state image list, so checkbox states have no images to draw unless
    ''' one is assigned some other way.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Reading Me.Handle creates the native control if needed, so the state image list can be
    ''' attached at construction. TVSIL_STATE makes its images serve as the checkbox glyphs.
    ''' </summary>
    Public Sub New(ByVal ctlStateImageList As ImageList)
        MyBase.New()
        Dim result As Int32

        ' Set checkboxes
        result = SendMessage(Me.Handle, TVM_SETIMAGELIST, TVSIL_STATE, ctlStateImageList.Handle)

    End Sub

    ''' <summary>
    ''' Applies the state to the node first, then depth-first to each descendant, so a whole subtree
    ''' ends in one state. A Nothing node ends the recursion.
    ''' </summary>
    Private Sub SetDirTreeNodeAndChildrenStateRecursively(ByVal objDirTreeNode As DirTreeNode, ByVal eCheckBoxState As CheckBoxState)
        If Not objDirTreeNode Is Nothing Then
            ' Set state of current node
            SetDirTreeNodeState(objDirTreeNode, eCheckBoxState)
            For Each objChildDirTreeNode As DirTreeNode In objDirTreeNode.Nodes
                ' Set state of child node (+ it's children)
                SetDirTreeNodeAndChildrenStateRecursively(objChildDirTreeNode, eCheckBoxState)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Derives the parent's state from its direct children: Checked if none is Unchecked or
    ''' Indeterminate, Unchecked if none is Checked or Indeterminate, Indeterminate otherwise.
    ''' Children in state None leave both flags alone, so a parent whose children are all None, or
    ''' that has no children, becomes Checked. For example, children Checked, Unchecked and Checked
    ''' give Indeterminate.
    ''' </summary>
    Private Sub SetParentDirTreeNodeStateRecursively(ByVal objParentDirTreeNode As DirTreeNode)
        Dim bAllCheckedFlag As Boolean = True
        Dim bAllNotCheckedFlag As Boolean = True

        If Not objParentDirTreeNode Is Nothing Then
            ' A parent with no checkbox stops the upward walk, so its ancestors keep their current
            ' states.
            If GetDirTreeNodeState(objParentDirTreeNode) = CheckBoxState.None Then
                ' Do nothing
            Else
                For Each objChildDirTreeNode As DirTreeNode In objParentDirTreeNode.Nodes
                    Dim eChildCheckBoxState As CheckBoxState
                    eChildCheckBoxState = GetDirTreeNodeState(objChildDirTreeNode)
                    Select Case eChildCheckBoxState
                        Case CheckBoxState.Checked
                            bAllNotCheckedFlag = False
                        Case CheckBoxState.Indeterminate
                            bAllNotCheckedFlag = False
                            bAllCheckedFlag = False
                        Case CheckBoxState.Unchecked
                            bAllCheckedFlag = False
                    End Select
                    ' Once both flags are false the result is Indeterminate, and the remaining
                    ' children cannot change it.
                    If Not bAllCheckedFlag And Not bAllNotCheckedFlag Then Exit For
                Next

                If bAllCheckedFlag Then
                    SetDirTreeNodeState(objParentDirTreeNode, CheckBoxState.Checked)
                ElseIf bAllNotCheckedFlag Then
                    SetDirTreeNodeState(objParentDirTreeNode, CheckBoxState.Unchecked)
                Else
                    SetDirTreeNodeState(objParentDirTreeNode, CheckBoxState.Indeterminate)
                End If
                ' Each ancestor is recomputed only after its child has its new state, so the
                ' change travels all the way to the top.
                If Not objParentDirTreeNode.Parent Is Nothing Then
                    SetParentDirTreeNodeStateRecursively(objParentDirTreeNode.Parent)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns None when the message fails, and also when the decoded index is not one of the four
    ''' known values.
    ''' </summary>
    Friend Function GetDirTreeNodeState(ByVal objDirTreeNode As DirTreeNode) As CheckBoxState
        Dim objCheckBoxState As CheckBoxState = CheckBoxState.None
        Dim objTVITEM As TVITEM
        Dim result As Int32

        ' Initialize struct for TVM_GETITEM
        objTVITEM.mask = TVIF_HANDLE Or TVIF_STATE
        objTVITEM.hItem = objDirTreeNode.Handle
        objTVITEM.stateMask = TVIS_STATEIMAGEMASK

        ' A failed call leaves state at zero, but the result check below skips decoding in that
        ' case anyway.
        objTVITEM.state = 0

        ' Retrieve information of objDirTreeNode
        result = SendMessage(Me.Handle, TVM_GETITEM, 0, objTVITEM)
        If result = 0 Then
            ' Failed
        Else
            ' Success
            Select Case objTVITEM.state \ &HFFF
                Case m_IMG_CHECKBOX_NONE
                    objCheckBoxState = CheckBoxState.None
                Case m_IMG_CHECKBOX_UNCHECKED
                    objCheckBoxState = CheckBoxState.Unchecked
                Case m_IMG_CHECKBOX_CHECKED
                    objCheckBoxState = CheckBoxState.Checked
                Case m_IMG_CHECKBOX_INDETERMINATE
                    objCheckBoxState = CheckBoxState.Indeterminate
            End Select
        End If
        Return objCheckBoxState
    End Function

    ''' <summary>
    ''' Does nothing for Nothing. The node must already be in this tree, because the message
    ''' addresses it by its item handle.
    ''' </summary>
    Friend Sub SetDirTreeNodeState(ByVal objDirTreeNode As DirTreeNode, ByVal eCheckBoxState As CheckBoxState)
        Dim iCheckBoxState As Int32
        Dim objTVITEM As TVITEM
        Dim result As Int32

        If Not objDirTreeNode Is Nothing Then
            Select Case eCheckBoxState
                Case CheckBoxState.None
                    iCheckBoxState = m_IMG_CHECKBOX_NONE
                Case CheckBoxState.Unchecked
                    iCheckBoxState = m_IMG_CHECKBOX_UNCHECKED
                Case CheckBoxState.Checked
                    iCheckBoxState = m_IMG_CHECKBOX_CHECKED
                Case CheckBoxState.Indeterminate
                    iCheckBoxState = m_IMG_CHECKBOX_INDETERMINATE
            End Select

            ' Initialize struct for TVM_SETITEM
            objTVITEM.mask = TVIF_HANDLE Or TVIF_STATE
            objTVITEM.hItem = objDirTreeNode.Handle
            objTVITEM.stateMask = TVIS_STATEIMAGEMASK

            ' Highest nibble of the high-order byte defines the state image
            objTVITEM.state = iCheckBoxState * 4096

            ' Set new information to objDirTreeNode
            result = SendMessage(Me.Handle, TVM_SETITEM, 0, objTVITEM)
        End If
    End Sub

    ''' <summary>
    ''' Unchecked goes to Checked, while Checked and Indeterminate both go to Unchecked. Nodes in
    ''' state None are left alone. BeginUpdate and EndUpdate hold off repainting while the subtree
    ''' and its ancestors change.
    ''' </summary>
    Private Sub ToggleDirTreeNodeState(ByVal objDirTreeNode As DirTreeNode)
        Dim eCheckBoxState As CheckBoxState = GetDirTreeNodeState(objDirTreeNode)

        BeginUpdate()
        Select Case eCheckBoxState
            Case CheckBoxState.Unchecked
                ' Recursively set (also children)
                SetDirTreeNodeAndChildrenStateRecursively(objDirTreeNode, CheckBoxState.Checked)

                ' Recursively up    (no children)
                SetParentDirTreeNodeStateRecursively(objDirTreeNode.Parent)
            Case CheckBoxState.Checked, CheckBoxState.Indeterminate
                ' Recursively set (also children)
                SetDirTreeNodeAndChildrenStateRecursively(objDirTreeNode, CheckBoxState.Unchecked)

                ' Recursively up    (no children)
                SetParentDirTreeNodeStateRecursively(objDirTreeNode.Parent)
            Case Else
        End Select
        EndUpdate()
    End Sub

    ''' <summary>
    ''' Mouse positions from MousePosition are in screen coordinates; TVM_HITTEST needs client
    ''' coordinates, so the point is converted first.
    ''' </summary>
    Private Function GetDirTreeNodeHitAtCheckBoxByScreenPosition(ByVal iXScreenPos As Int32, ByVal iYScreenPos As Int32) As DirTreeNode
        Dim objPoint As Point = New Point(iXScreenPos, iYScreenPos)

        objPoint = Me.PointToClient(objPoint)

        Return GetDirTreeNodeHitAtCheckBoxByClientPosition(objPoint.X, objPoint.Y)
    End Function

    ''' <summary>
    ''' Returns a node only when the point lies on an item's state icon. A hit on the label, the
    ''' indent or empty space returns Nothing.
    ''' </summary>
    Private Function GetDirTreeNodeHitAtCheckBoxByClientPosition(ByVal iXClientPos As Int32, ByVal iYClientPos As Int32) As DirTreeNode
        Dim objDirTreeNode As DirTreeNode = Nothing
        Dim objTVHITTESTINFO As TVHITTESTINFO
        Dim iTreeNodeHandle As IntPtr
        Dim result As Int32

        objTVHITTESTINFO.pt.x = iXClientPos
        objTVHITTESTINFO.pt.y = iYClientPos
        result = SendMessage(Me.Handle, TVM_HITTEST, 0, objTVHITTESTINFO)
        If result = 0 Then
            ' Failed
        Else
            ' Success
            If objTVHITTESTINFO.flags And TVHT_ONITEMSTATEICON Then
                ' TVM_HITTEST returns the hit item's handle, and the handle is turned back into
                ' its managed node.
                iTreeNodeHandle = New IntPtr(result)
                objDirTreeNode = DirTreeNode.FromHandle(Me, iTreeNodeHandle)
            End If
        End If
        Return objDirTreeNode
    End Function

    ''' <summary>
    ''' The base handler runs first; the checkbox is toggled only if the release point is on a
    ''' node's state icon.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim objDirTreeNode As DirTreeNode

        MyBase.OnMouseUp(e)
        objDirTreeNode = GetDirTreeNodeHitAtCheckBoxByClientPosition(e.X, e.Y)
        If Not objDirTreeNode Is Nothing Then
            ToggleDirTreeNodeState(objDirTreeNode)
        End If
    End Sub

    ''' <summary>
    ''' Space toggles the selected node the same way a checkbox click does.
    ''' </summary>
    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyUp(e)

        ' Spacebar = 32
        If e.KeyCode = Keys.Space Then
            If Not SelectedNode Is Nothing Then
                ToggleDirTreeNodeState(SelectedNode)
            End If
        End If
    End Sub

    ''' <summary>
    ''' An expand that happens while the pointer is on a checkbox is cancelled, so clicking a
    ''' checkbox only toggles it. Otherwise the node and its children are loaded before the base
    ''' raises the event.
    ''' </summary>
    Protected Overrides Sub OnBeforeExpand(ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
        If Me.GetDirTreeNodeHitAtCheckBoxByScreenPosition(MousePosition.X, MousePosition.Y) Is Nothing Then
            prepareDirNode(e.Node, True)
            MyBase.OnBeforeExpand(e)
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same checkbox test as OnBeforeExpand. The base call also raises the BeforeCollapse
    ''' event, which DirTree_BeforeCollapse may still cancel.
    ''' </summary>
    Protected Overrides Sub OnBeforeCollapse(ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
        If Me.GetDirTreeNodeHitAtCheckBoxByScreenPosition(MousePosition.X, MousePosition.Y) Is Nothing Then
            MyBase.OnBeforeCollapse(e)
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The node is added to the collection before its state is set, because SetDirTreeNodeState
    ''' addresses the item by its handle inside this tree.
    ''' </summary>
    Friend Function AddDirTreeNode(ByVal colNodes As TreeNodeCollection, ByVal sNodeText As String, ByVal iImageIndex As Int32, ByVal eCheckBoxState As CheckBoxState) As DirTreeNode
        Dim objDirTreeNode As DirTreeNode

        objDirTreeNode = New DirTreeNode(sNodeText)
        objDirTreeNode.ImageIndex = iImageIndex
        objDirTreeNode.SelectedImageIndex = iImageIndex
        colNodes.Add(objDirTreeNode)
        SetDirTreeNodeState(objDirTreeNode, eCheckBoxState)

        Return objDirTreeNode
    End Function

    ''' <summary>
    ''' Becomes true only when a load finishes without an exception, and goes back to false on
    ''' unload or at the start of any load.
    ''' </summary>
    Dim gLoaded As Boolean = False
    Public notAvailableDirs As New ArrayList

    ''' <summary>
    ''' Clears the whole tree, so the next load starts from fresh nodes that the caller must add
    ''' again.
    ''' </summary>
    Sub unload()
        BeginUpdate()
        Nodes.Clear()
        gLoaded = False
        EndUpdate()
    End Sub

    'For lazy loading of subdirectories
    Sub prepareDirNode(ByVal aNode As DirTreeNode, ByVal aIncludeSubdirectories As Boolean)
        BeginUpdate()
        Dim data As DirData = aNode.dirData
        ' The wait cursor is shown only when the node has more than 18 children.
        Dim maxAmountOfDirs As Integer = 18
        If (Not data Is Nothing) Then
            If (Not data.prepared) Then
                prepareDirectory(aNode, aIncludeSubdirectories)
            End If
            'This is to create a calming effect.....
            If aNode.Nodes.Count > maxAmountOfDirs Then Cursor = Cursors.WaitCursor
            'Preparing the direct subdirs expanded node so that their subdirs can be expanded also....
            Dim subData As DirData
            For Each subnode As DirTreeNode In aNode.Nodes
                subData = subnode.dirData
                If (Not subData.prepared) Then
                    prepareDirectory(subnode, aIncludeSubdirectories)
                End If
            Next
            If aNode.Nodes.Count > maxAmountOfDirs Then Cursor = Cursors.Default
        End If
        EndUpdate()
    End Sub


    ''' <summary>
    ''' Adds one DimGray child for each subdirectory on disk. The node is marked prepared only when
    ''' subdirectories were asked for and the directory exists; otherwise it stays unprepared and
    ''' can be retried later.
    ''' </summary>
    Sub prepareDirectory(ByVal aDirNode As DirTreeNode, ByVal aIncludeSubdirectories As Boolean)
        Dim filepath As String = ""
        Try
            Dim dirData As DirData = aDirNode.dirData
            filepath = dirData.path
            ' Adds a trailing separator when the stored path lacks one, so the path always names
            ' the directory's contents.
            If (Not filepath.EndsWith(App.getPathSeperator())) Then filepath = filepath + App.getPathSeperator()
            If (aIncludeSubdirectories And IO.Directory.Exists(filepath)) Then
                For Each dirstr As String In IO.Directory.GetDirectories(filepath)
                    Dim newDir As New DirData(dirstr)
                    Dim newNode As New DirTreeNode(newDir.label)
                    newNode.dirData = newDir
                    newNode.ForeColor = Color.DimGray
                    aDirNode.Nodes.Add(newNode)
                Next
                dirData.prepared = True
            End If
        Catch uae As UnauthorizedAccessException
            ' An access-denied directory is marked prepared so it is not read again. It is also
            ' flagged inaccessible and shown with image 2 and a tooltip, with no notification.
            Try
                aDirNode.dirData.prepared = True
                aDirNode.accessible = False
                aDirNode.ImageIndex = 2
                aDirNode.SelectedImageIndex = 2
                aDirNode.ToolTipText = "This folder is not accessible!"
            Catch
            End Try
        Catch ex As Exception
            ' Any other read error also marks the node prepared, so it is not retried, and then
            ' reports the failure with the path that was tried.
            Try
                aDirNode.dirData.prepared = True
            Catch
            End Try
            NotificationManager.NotifyFailure("", "Could not read directory " + filepath + ": " + ex.Message, False)
        End Try
    End Sub


    ''' <summary>
    ''' Uses the first root node as the whole filter: it is marked touched, shown black with image
    ''' 1, and given the single include mask.
    ''' </summary>
    Sub loadDefaultFilters(ByVal aDefaultMask As String)
        gLoaded = False
        Dim aTask As String = "Task"
        Try
            aTask = Nodes(0).Text
            Dim aRootNode As DirTreeNode = Nodes(0)
            aRootNode.dirData.touched = True
            aRootNode.ForeColor = Color.Black
            aRootNode.ImageIndex = 1
            aRootNode.SelectedImageIndex = 1

            aRootNode.addIncludeMask(aDefaultMask, False)

            aRootNode.EnsureVisible()

            EndUpdate()
            gLoaded = True
        Catch ex As Exception
            NotificationManager.NotifyFailure(aTask, "Could not load default filter: " & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the task's filter XML and applies each directory entry to the tree under the first
    ''' root node. Loading continues past bad entries and bad masks, each reported separately.
    ''' loaded turns true only when the whole document is read without an outer exception.
    ''' </summary>
    Sub loadFilters(ByVal aTaskName As String, ByVal aIncludeSubdirectories As Boolean)
        gLoaded = False
        Try

            BeginUpdate()
            Dim hasTroubles As Boolean = False
            Dim filterDoc As New XmlDocument
            ' With no resolver, references in the document to external resources such as DTDs are
            ' not fetched while loading.
            filterDoc.XmlResolver = Nothing
            ' Builds the same file path that saveFilters and saveDefaultFilters write to.
            Dim path As String = App.getConfigPath() + App.getPathSeperator() + App.getFilterName(aTaskName)
            filterDoc.Load(path)
            Dim rootNode As DirTreeNode = Nodes(0)

            Dim currentNode As DirTreeNode = Nothing
            Dim notAllreadyPrepared As ArrayList = New ArrayList

            For Each dirNode As XmlNode In filterDoc.SelectNodes("filter/directory")

                Dim dirNameNode As XmlNode = dirNode.SelectSingleNode("name")
                Dim dirName As String = dirNameNode.InnerText

                ' An empty name stands for the root node itself. Entries for subdirectories apply
                ' only when subdirectories are included.
                If (dirName.Equals("") Or aIncludeSubdirectories) Then
                    Try
                        currentNode = findDirTreeNode(dirNameNode.InnerText, rootNode)
                    Catch ex As Exception
                        NotificationManager.NotifyError(aTaskName, "Could not load filter: " & ex.Message, False)
                        ' When the path is not in the tree, the nodes that are missing are created
                        ' as placeholders, so the entry's masks are still kept.
                        currentNode = createDirTreeNode(dirNameNode.InnerText, rootNode)
                        hasTroubles = True
                        notAllreadyPrepared.Add(rootNode.getPath() & App.getPathSeperator() & dirNameNode.InnerText)
                    End Try


                    If (currentNode IsNot Nothing) Then
                        currentNode.EnsureVisible()
                        currentNode.dirData.touched = True

                        ' Placeholder and access-denied nodes keep their warning colour and image;
                        ' only real, readable directories switch to black with image 1.
                        If (currentNode.available And currentNode.accessible) Then
                            currentNode.ForeColor = Color.Black
                            currentNode.ImageIndex = 1
                            currentNode.SelectedImageIndex = 1
                        End If

                        For Each includeNode As XmlNode In dirNode.SelectNodes("include")
                            Try
                                currentNode.addIncludeMask(includeNode.InnerText, False)
                            Catch ex2 As Exception
                                NotificationManager.NotifyError(aTaskName, "Could not load filter: " & ex2.Message, False)
                                hasTroubles = True
                            End Try
                        Next

                        For Each excludeNode As XmlNode In dirNode.SelectNodes("exclude")
                            Try
                                currentNode.addExcludeMask(excludeNode.InnerText, False)
                            Catch ex2 As Exception
                                NotificationManager.NotifyError(aTaskName, "Could not load filter: " & ex2.Message, False)
                                hasTroubles = True
                            End Try
                        Next


                    End If
                End If
            Next

            rootNode.EnsureVisible()
            EndUpdate()
            gLoaded = True
        Catch ex As Exception
            EndUpdate()
            NotificationManager.NotifyFailure(aTaskName, "Could not load filter: " & ex.Message, False)
        End Try
    End Sub

    ReadOnly Property loaded() As Boolean
        Get
            Return gLoaded
        End Get
    End Property

    'Finds a dirTreeNode if it exists...
    Function findDirTreeNode(ByVal aPath As String, ByVal aNode As DirTreeNode) As DirTreeNode
        Dim resultat As DirTreeNode = aNode
        Dim idx As Integer = aPath.IndexOf(App.getPathSeperator())
        Dim aNodeName As String = aPath
        Dim restPath As String = ""
        Dim foundIt As Boolean = False

        ' The path is split at its first separator. A leading separator (idx = 0) leaves the whole
        ' path as one name.
        If (idx > 0) Then
            aNodeName = aPath.Substring(0, idx)
            restPath = aPath.Substring(idx + 1)
        End If
        ' An empty first segment stands for aNode itself. Otherwise it must name a direct child,
        ' even one named like aNode.
        If aNodeName = "" Then
            resultat = aNode
            foundIt = True
        End If
        If Not foundIt Then
            For Each node As DirTreeNode In aNode.Nodes
                If (node.Text = aNodeName) Then
                    resultat = node
                    foundIt = True
                    Exit For
                End If
            Next
        End If
        If foundIt And restPath <> "" Then
            ' Child nodes are loaded on demand, so a match still needs its subdirectories loaded
            ' before the next segment can be found.
            If Not resultat.dirData.prepared Then prepareDirNode(resultat, True)
            resultat = findDirTreeNode(restPath, resultat)
        End If
        If Not foundIt Then
            Throw New Exception("This path does not exist: " & aNode.getPath() & App.getPathSeperator() & aNodeName)
        End If
        Return resultat
    End Function

    'Creates a dirTreeNode if it does not exist...
    Function createDirTreeNode(ByVal aPath As String, ByVal aNode As DirTreeNode) As DirTreeNode
        Dim resultat As DirTreeNode = aNode
        Dim idx As Integer = aPath.IndexOf(App.getPathSeperator())
        Dim aNodeName As String = aPath
        Dim restPath As String = ""
        Dim foundIt As Boolean = False

        If (idx > 0) Then
            aNodeName = aPath.Substring(0, idx)
            restPath = aPath.Substring(idx + 1)
        End If
        If aNodeName = "" Then
            resultat = aNode
            foundIt = True
        End If
        If Not foundIt Then
            For Each node As DirTreeNode In aNode.Nodes
                If (node.Text = aNodeName) Then
                    resultat = node
                    foundIt = True
                    Exit For
                End If
            Next
        End If
        If Not foundIt Then

            ' The placeholder's path is the parent's path plus the segment, so it sits where the
            ' missing directory would be.
            Dim newDir As New DirData(aNode.getPath & App.getPathSeperator() & aNodeName)
            Dim newNode As New DirTreeNode(newDir.label)
            newNode.dirData = newDir
            ' Placeholders are red with image 3, flagged unavailable and inaccessible, and
            ' recorded in notAvailableDirs.
            newNode.ForeColor = Color.Red
            newNode.dirData.prepared = False
            newNode.accessible = False
            newNode.available = False
            newNode.ImageIndex = 3
            newNode.SelectedImageIndex = 3
            newNode.ToolTipText = "This folder is not available!"
            aNode.Nodes.Add(newNode)
            resultat = newNode
            notAvailableDirs.Add(resultat)
            foundIt = True
        End If
        If foundIt And restPath <> "" Then
            resultat = createDirTreeNode(restPath, resultat)
        End If
        If Not foundIt Then
            Throw New Exception("This path does not exist: " & aNode.getPath() & App.getPathSeperator() & aNodeName)
        End If
        Return resultat
    End Function

    ''' <summary>
    ''' The first root node's path becomes the base for the relative names. Each top-level node is
    ''' then written recursively, and the document goes to the task's filter file. An empty tree
    ''' reports an error and writes nothing.
    ''' </summary>
    Sub saveFilters(ByVal aTaskName As String)

        If (Nodes.Count > 0) Then
            Dim filterDoc As New XmlDocument
            Dim rootElement As XmlElement = filterDoc.CreateElement("filter")
            Dim rootNode As DirTreeNode = Nodes(0)

            If (Not rootNode Is Nothing) Then
                Dim firstData As DirData = rootNode.dirData
                gFilterRoot = firstData.path
                gFilterRootName = GetFileName(gFilterRoot.TrimEnd(App.getPathSeperator))

                For Each dirNode As DirTreeNode In Nodes
                    saveDirNode(filterDoc, rootElement, dirNode, firstData.path)
                Next
            End If

            filterDoc.AppendChild(rootElement)
            Dim path As String = App.getConfigPath() + App.getPathSeperator() + App.getFilterName(aTaskName)
            filterDoc.Save(path)
        Else
            NotificationManager.NotifyError("DirTree", "Nothing to save!", False)
        End If
    End Sub

    ''' <summary>
    ''' Creates a filter with one directory entry whose empty name means the root, holding the given
    ''' include mask. An existing file is kept unless overWrite is set. Failures are only reported.
    ''' </summary>
    Shared Sub saveDefaultFilters(ByVal aTaskName As String, ByVal aDefaultMask As String, ByVal overWrite As Boolean)
        Try
            Dim path As String = App.getConfigPath() + App.getPathSeperator() + App.getFilterName(aTaskName)
            If (Not overWrite And IO.File.Exists(path)) Then Exit Sub
            Dim filterDoc As New XmlDocument
            Dim rootElement As XmlElement = filterDoc.CreateElement("filter")
            Dim dirElement As XmlElement = filterDoc.CreateElement("directory")
            Dim nameElement As XmlElement = filterDoc.CreateElement("name")
            ' An empty name is how loadFilters recognises the entry for the root node.
            Dim nameData As XmlCDataSection = filterDoc.CreateCDataSection("")

            Dim includeElement As XmlElement = filterDoc.CreateElement("include")
            Dim includeData As XmlCDataSection = filterDoc.CreateCDataSection(aDefaultMask)
            includeElement.AppendChild(includeData)

            ' The include element is placed before name; the loader looks up name with
            ' SelectSingleNode, so the order of child elements does not matter.
            dirElement.AppendChild(includeElement)
            nameElement.AppendChild(nameData)
            dirElement.AppendChild(nameElement)


            rootElement.AppendChild(dirElement)

            filterDoc.AppendChild(rootElement)
            filterDoc.Save(path)
        Catch ex As Exception
            NotificationManager.NotifyFailure(aTaskName, "Failed to create the default filters!" + vbCrLf + "Please see to the logfile for details." + vbCrLf + "Please send this logfile to " + App.getSupportEmail(), False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a directory element only for nodes that have masks, but always recurses into the
    ''' children. A node without masks can still have descendants that are saved.
    ''' </summary>
    Private Sub saveDirNode(ByVal aFilterDoc As XmlDocument, ByVal aRoot As XmlElement, ByVal aNode As DirTreeNode, ByVal aBasePath As String)
        Dim directoryElement As XmlElement = aFilterDoc.CreateElement("directory")
        Dim nameElement As XmlElement = aFilterDoc.CreateElement("name")

        If (Not aNode.dirData Is Nothing) Then
            Dim dirData As DirData = aNode.dirData
            If (aNode.hasMasks) Then
                ' Mid is 1-based, so starting at length plus 2 skips the root path and the
                ' separator after it. For a 7-character root, root plus separator plus "a" gives
                ' "a", and the root itself gives "", the name the loader maps to the root.
                Dim dataPath As String = Mid(dirData.path, gFilterRoot.Length + 2)
                dataPath = dataPath.TrimEnd(App.getPathSeperator)
                Dim nameData As XmlCDataSection = aFilterDoc.CreateCDataSection(dataPath)


                nameElement.AppendChild(nameData)
                directoryElement.AppendChild(nameElement)

                If (aNode.hasIncludeMasks) Then
                    For Each includeString As String In aNode.includeMasks
                        Dim includeElement As XmlElement = aFilterDoc.CreateElement("include")
                        ' Masks go into CDATA sections, so their text is saved as written and read
                        ' back through InnerText unchanged.
                        Dim includeData As XmlCDataSection = aFilterDoc.CreateCDataSection(includeString)

                        includeElement.AppendChild(includeData)
                        directoryElement.AppendChild(includeElement)
                    Next
                End If

                If (aNode.hasExcludeMasks) Then
                    For Each excludeString As String In aNode.excludeMasks
                        Dim excludeElement As XmlElement = aFilterDoc.CreateElement("exclude")
                        Dim excludeData As XmlCDataSection = aFilterDoc.CreateCDataSection(excludeString)

                        excludeElement.AppendChild(excludeData)
                        directoryElement.AppendChild(excludeElement)
                    Next
                End If
                aRoot.AppendChild(directoryElement)
            End If
        End If

        For Each subNode As DirTreeNode In aNode.Nodes
            saveDirNode(aFilterDoc, aRoot, subNode, aBasePath)
        Next
    End Sub


    ''' <summary>
    ''' Top-level nodes can never be collapsed, so the root stays open. This runs when the base
    ''' OnBeforeCollapse raises the event.
    ''' </summary>
    Private Sub DirTree_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles Me.BeforeCollapse
        If e.Node.Level = 0 Then
            e.Cancel = True
        End If
    End Sub

#End Region

End Class
