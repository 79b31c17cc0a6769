' Maintains the task groups kept in the group XML file in two forms: a shared cache of TaskGroup
' objects for other code, and an editable list view in this workspace. getGroups reads the file
' into the shared list, and loadGroups reads it into the list view. Edits in the text boxes go
' straight onto the list view items. saveGroups then writes every item back to the file, clears
' and rebuilds the cache, and tells the TaskManager instance to refresh. Each list item keeps the
' group's key in Name, its label in Text and its description in its second subitem, matching the
' name, label and desc elements.
Imports System.Xml

Public Class TaskGroupManager
    Inherits WorkSpace

    ''' <summary>
    ''' Shared cache built lazily by getGroups. Nothing means it has not been read yet, and
    ''' saveGroups sets it back to Nothing to force a fresh read.
    ''' </summary>
    Private Shared gGroups As ArrayList

    Public Shared DefaultGroup As TaskGroup = New TaskGroup("tgMyTasks", "My Tasks")

    Public Overrides Function initialize( _
         ByVal initMode As initMode) As Boolean

        ' The folder is created before loading so that later saves of the group file have a
        ' directory to write into.
        If Not System.IO.Directory.Exists(App.getGroupPath) Then
            System.IO.Directory.CreateDirectory(App.getGroupPath)
        End If

        loadGroups()

        Return False
    End Function

    Private Sub Button1_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs)

        loadGroups()
    End Sub

    Public Shared Function getGroups() As ArrayList

        ' The file is read only on the first call, or the first call after saveGroups clears the
        ' cache. Later calls return the same list object, so all callers share it.
        If gGroups Is Nothing Then
            Try

                gGroups = New ArrayList

                Dim docGroups As XmlDocument = _
                    New XmlDocument

                ' TASKS.XML
                ' Load file containing tasks
                Dim sFile As String = App.getGroupFile()

                ' A missing file yields an empty list that is not Nothing, so the file is not
                ' looked for again until the cache is cleared.
                If Not IO.File.Exists(sFile) Then Return gGroups

                docGroups.Load(sFile)

                For Each node As XmlNode In docGroups.SelectNodes("groups/group")
                    Dim tdata As XmlNode
                    Dim tname As XmlNode

                    tname = node.SelectSingleNode("name")
                    tdata = node.SelectSingleNode("label")

                    ' Each group node needs name and label children. If one is missing, InnerText
                    ' throws and the failure is reported. The list then keeps only the groups read
                    ' before that node and is not read again.
                    gGroups.Add(New TaskGroup(tname.InnerText, tdata.InnerText))
                Next
            Catch ex As Exception
                NotificationManager.NotifyFailure("TaskGroupManager", _
                    "Could not load groups: " & ex.Message, False)
            End Try
        End If

        Return gGroups
    End Function

    Public Shared Function getGroupByName(ByVal aName As String) As TaskGroup

        If gGroups Is Nothing Then
            getGroups()
        End If

        Dim i As Integer
        For i = 0 To gGroups.Count - 1
            ' Matches the key, not the label, exactly and case-sensitively. No match returns
            ' Nothing.
            If CType(gGroups(i), TaskGroup).name = aName Then
                Return CType(gGroups(i), TaskGroup)
            End If
        Next

        Return Nothing
    End Function

    Dim justSelected As Boolean = False

    Public Sub loadGroups()
        Try
            ' The panel is hidden and the boxes disabled so that no edit stays open while the
            ' items are rebuilt. The shared cache is not touched here.
            pAddEditGroup.Visible = False
            tbGroupName.Enabled = False
            tbDescription.Enabled = False


            lvGroups.BeginUpdate()
            lvGroups.Items.Clear()


            Dim docGroups As XmlDocument = _
                New XmlDocument

            ' TASKS.XML
            ' Load file containing tasks
            Dim sFile As String = App.getGroupFile()

            If IO.File.Exists(sFile) Then

                docGroups.Load(sFile)

                For Each node As XmlNode In docGroups.SelectNodes("groups/group")
                    Dim tdata As XmlNode
                    Dim ddata As XmlNode
                    Dim tname As XmlNode

                    tname = node.SelectSingleNode("name")
                    tdata = node.SelectSingleNode("label")
                    ' Unlike getGroups, this also requires desc. A group with name and label but
                    ' no desc reaches the cache but stops the list view load at that point.
                    ddata = node.SelectSingleNode("desc")

                    Dim lvi As ListViewItem = New ListViewItem(tdata.InnerText)
                    lvi.SubItems.Add(ddata.InnerText)
                    ' Every item goes into the list view's first group, so that group must exist.
                    lvi.Group = lvGroups.Groups(0)
                    lvi.Name = tname.InnerText
                    lvGroups.Items.Add(lvi)
                Next
            End If

            lvGroups.EndUpdate()
        Catch ex As Exception
            ' EndUpdate is repeated here so the list view redraws even if reading stopped part
            ' way.
            lvGroups.EndUpdate()
            NotificationManager.NotifyFailure("TaskGroupManager", _
                "Could not load groups: " & ex.Message, False)
        End Try
    End Sub

    Public Sub saveGroups()
        Try
            ' TASKS.XML
            Dim docGroups As XmlDocument = _
                New XmlDocument

            Dim eroot As XmlElement

            eroot = docGroups.CreateElement("groups")

            ' The file is rebuilt wholly from the list, in list view order, so any group removed
            ' from the list is dropped from the file.
            For Each item As ListViewItem In lvGroups.Items
                ' Create element group
                Dim egroup As XmlElement
                Dim elabel As XmlElement
                Dim ename As XmlElement
                Dim edesc As XmlElement

                Dim elabel2 As XmlCDataSection
                Dim ename2 As XmlCDataSection
                Dim edesc2 As XmlCDataSection

                egroup = docGroups.CreateElement("group")
                ename = docGroups.CreateElement("name")
                ' CDATA sections keep text containing characters such as < or & exactly as typed.
                ename2 = docGroups.CreateCDataSection(item.Name)
                ename.AppendChild(ename2)

                elabel = docGroups.CreateElement("label")
                elabel2 = docGroups.CreateCDataSection(item.Text)
                elabel.AppendChild(elabel2)

                edesc = docGroups.CreateElement("desc")
                ' Relies on every item having a second subitem, which both loadGroups and
                ' createNewGroup add.
                edesc2 = docGroups.CreateCDataSection(item.SubItems(1).Text)
                edesc.AppendChild(edesc2)

                egroup.AppendChild(ename)
                egroup.AppendChild(elabel)
                egroup.AppendChild(edesc)

                eroot.AppendChild(egroup)
            Next

            docGroups.AppendChild(eroot)
            docGroups.Save(App.getGroupFile)

            ' Reload Groups
            gGroups = Nothing
            ' The cache is rebuilt from the saved file before TaskManager is told to refresh, so a
            ' getGroups call made during that refresh already sees the new set.
            getGroups()
            sendMessage(TaskManager.getInstance, "REFRESH:GROUPS")

        Catch ex As Exception
            NotificationManager.NotifyFailure("TaskGroupManager", _
                "Could not load groups: " & ex.Message, False)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, _
        ByVal e As System.EventArgs)

        saveGroups()
    End Sub

    Private Sub createNewGroup()

        Dim aguid As Guid
        Dim lvi As ListViewItem

        ' A new GUID string becomes the group's key, so two groups with the same label still have
        ' distinct names.
        aguid = Guid.NewGuid()
        lvi = New ListViewItem("[New Group]")
        lvi.Group = lvGroups.Groups(0)
        lvi.Name = aguid.ToString()
        lvi.SubItems.Add("")

        lvGroups.Items.Add(lvi)
        ' Selecting the item raises SelectedIndexChanged, which hides the panel and disables the
        ' boxes. The lines below run after it and show and enable them again.
        lvi.Selected = True
        tbDescription.Text = ""
        ' The placeholder text makes the name TextChanged handler return early, so the item's
        ' label is left alone until the user types something else.
        tbGroupName.Text = lvi.Text
        tbGroupName.SelectAll()
        tbGroupName.Focus()

        tbGroupName.Enabled = True
        tbDescription.Enabled = True
        pAddEditGroup.Visible = True

        ' Hide the delete button, show the save button
        btDeleteGroup.Visible = False
        btApplyChanges.Visible = True

        tbGroupName.SelectAll()
        tbGroupName.Focus()
    End Sub

    ''' <summary>
    ''' Only opens the panel in a confirm state showing the delete button. The item itself is
    ''' removed in btDeleteGroup_Click.
    ''' </summary>
    Private Sub removeGroup()

        If lvGroups.SelectedItems.Count = 0 Then
            Return
        End If

        pAddEditGroup.Visible = True
        tbGroupName.Enabled = False
        tbDescription.Enabled = False

        btDeleteGroup.Visible = True
        btApplyChanges.Visible = False
    End Sub

    Private Sub btApplyChanges_Click( _
         ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles btApplyChanges.Click

        ' Edits were already copied into the list items while typing, so applying only writes the
        ' list to the file.
        saveGroups()
    End Sub


    Private Sub lvGroups_SelectedIndexChanged( _
            ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles lvGroups.SelectedIndexChanged

        tbGroupName.Enabled = False
        tbDescription.Enabled = False
        pAddEditGroup.Visible = False

        If lvGroups.SelectedItems.Count = 0 Then
            Return
        End If
        Dim itm As ListViewItem = lvGroups.SelectedItems.Item(0)
        ' Setting the name box text below raises TextChanged. This flag makes that handler skip
        ' it, so selecting an item does not rewrite it; it is cleared after, as an unchanged text
        ' raises nothing.
        justSelected = True
        tbGroupName.Text = itm.Text
        justSelected = False
        tbDescription.Text = itm.SubItems(1).Text
    End Sub

    ''' <summary>
    ''' Renames the selected item live as the user types. It skips the placeholder, an empty box,
    ''' the text set by the selection handler, and any label another item already uses.
    ''' </summary>
    Private Sub tbGroupName_TextChanged( _
        ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tbGroupName.TextChanged

        If lvGroups.SelectedItems.Count = 0 Then
            Return
        End If

        If tbGroupName.Text = "[New Group]" Then
            Return
        End If

        If tbGroupName.Text = "" Then
            Return
        End If

        If justSelected Then
            justSelected = False
            Return
        End If

        ' The typed name is compared with the labels of the other groups, ignoring case.
        For Each lvi As ListViewItem In lvGroups.Items
            ' Example: with "Work" already in the list, typing "work" is refused, and the selected
            ' item keeps its last accepted label.
            If lvi IsNot lvGroups.SelectedItems.Item(0) AndAlso String.Compare(lvi.Text, tbGroupName.Text, True) = 0 Then
                NotificationManager.NotifyFailure("TaskGroupManager", "This group already exists!", False)
                lvGroups.EndUpdate()
                Return
            End If
        Next


        lvGroups.BeginUpdate()
        Dim itm As ListViewItem = lvGroups.SelectedItems.Item(0)
        itm.Text = tbGroupName.Text
        lvGroups.EndUpdate()
    End Sub

    Private Sub tbDescription_TextChanged( _
        ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tbDescription.TextChanged

        ' This also fires when the selection handler fills the box, which writes the same text
        ' back into the item.
        If lvGroups.SelectedItems.Count = 0 Then
            Return
        End If

        ' A description is not accepted until the group has a real name. Focus goes back to the
        ' name box instead.
        If tbGroupName.Text = "[New Group]" Then
            tbGroupName.SelectAll()
            tbGroupName.Focus()
            Return
        End If

        If tbGroupName.Text = "" Then
            tbGroupName.SelectAll()
            tbGroupName.Focus()
            Return
        End If

        Dim itm As ListViewItem = lvGroups.SelectedItems.Item(0)
        itm.SubItems(1).Text = tbDescription.Text

    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles btCancel.Click
        ' Only hides the panel. Text already copied into list items stays there and reaches the
        ' file at the next save.
        pAddEditGroup.Visible = False

    End Sub

    Private Sub tsbNewTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewTask.Click
        createNewGroup()
    End Sub

    Private Sub tsbDeleteTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeleteTask.Click
        removeGroup()

    End Sub

    Private Sub tsbEditTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditTask.Click
        pAddEditGroup.Visible = True

        btDeleteGroup.Visible = False
        btApplyChanges.Visible = True

        ' In edit mode only the description can change; the label stays fixed.
        tbGroupName.Enabled = False
        tbDescription.Enabled = True
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        WorkSpaceManager.getInstance.CloseGroups()

    End Sub

    Private Sub btDeleteGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDeleteGroup.Click
        ' Removing first leaves nothing selected, so clearing the boxes below hits the handlers'
        ' early return and changes no other item. The save then writes the list without this
        ' group.
        lvGroups.SelectedItems(0).Remove()

        tbGroupName.Text = ""
        tbDescription.Text = ""

        pAddEditGroup.Visible = False
        saveGroups()

    End Sub

End Class
