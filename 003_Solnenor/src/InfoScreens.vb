''' <summary>
''' Shows an information workspace with the application name, version and contact links, plus a tree
''' that chooses which section panel in flSections is visible. initialize fills the labels, builds
''' the tree and opens the About section. Selecting a tree node looks up the panel named "sp" plus
''' the node's name and activates it. activateSection goes the other way: it drops the first two
''' characters of the panel name to find and select the matching node, so panel and node names must
''' follow that pairing.
''' </summary>
Public Class InfoScreens
    Inherits WorkSpace

    Dim gActiveSection As Panel = Nothing
    Shared gEmptyMargin As Padding
    ''' <summary>
    ''' Bold font given to each root node so the group headers stand apart from their children.
    ''' </summary>
    Dim gParentNodeFont As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
    'Info tree's root nodes
    Dim gLicense As TreeNode = Nothing
    Dim gAbout As TreeNode = Nothing
    Dim gHelp As TreeNode = Nothing

    ''' <summary>
    ''' initMode is not used; the method always returns True after filling the labels and opening
    ''' the About section.
    ''' </summary>
    Public Overrides Function initialize(ByVal initMode As WorkSpace.initMode) As Boolean

        lbName.Text = App.getAppFullName
        ' Beta builds append the release label to the displayed name.
        If App.isBeta Then
            lbName.Text += " - " + App.getReleaseLabel
        End If
        lbSite.Text = "http://www.quaritec.example"
        lbInfoMail.Text = "Info@Quaritec.example"
        lbVersion.Text = "Version: " & App.getAppVersion

        buildTree()
        activateSection(Me.spnAbout)
        Return True
    End Function

    Private Sub lbSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbSite.LinkClicked
        App.browse("http://www.quaritec.example")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        App.browse("http://quaritec.example/index.php/support")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Passes the application serial as the sid query value.
        App.browse("http://quaritec.example/index.php/support?sid=" & App.getAppSerial)
    End Sub

    Private Sub lbInfoMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbInfoMail.LinkClicked
        App.browse("mailto:info@quaritec.example")
    End Sub

    Private Sub lbCommercialMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("mailto:info@quaritec.example")
    End Sub

    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        ' Closing goes through the WorkSpaceManager singleton rather than this workspace itself.
        WorkSpaceManager.getInstance.CloseInfoScreen()
    End Sub

#Region "Dynamic settings tree"
    ''' <summary>
    ''' Clearing first lets the tree be rebuilt without duplicate nodes; BeginUpdate/EndUpdate hold
    ''' back redraws while nodes are added.
    ''' </summary>
    Private Sub buildTree()
        Me.flSections.BackColor = Color.White
        tvInfo.BeginUpdate()
        tvInfo.Nodes.Clear()

        ' Roots must be created before the child nodes, since the later steps add through gAbout,
        ' gLicense and gHelp.
        addRootTaskNodes()
        addStandardTaskNodes()

        'Add spacers to get indent and thus nodes proper height
        addSpacerNodes()

        'Expand tree
        tvInfo.ExpandAll()

        tvInfo.EndUpdate()
    End Sub

    Private Sub addRootTaskNodes()
        'Add roots
        gAbout = tvInfo.Nodes.Add("gAbout", "About", 0, 0)
        gAbout.NodeFont = gParentNodeFont
        gLicense = tvInfo.Nodes.Add("gLicense", "License", 0, 0)
        gLicense.NodeFont = gParentNodeFont

        gHelp = tvInfo.Nodes.Add("gHelp", "Help", 0, 0)
        gHelp.NodeFont = gParentNodeFont
    End Sub

    Private Sub addStandardTaskNodes()
        ' Child keys pair with panel names: "nAbout" matches panel "spnAbout", because AfterSelect
        ' prefixes "sp" and activateSection strips two characters.
        gAbout.Nodes.Add("nAbout", "About", 6, 6)
        gLicense.Nodes.Add("nLicense", "License", 7, 7)
        gHelp.Nodes.Add("nManual", "Manual", 8, 8)
        gHelp.Nodes.Add("nContact", "Contact", 9, 9)
    End Sub

    Private Sub addSpacerNodes()
        ' Spacers have empty text; no panel is named after them, so selecting one leaves the
        ' current section unchanged.
        gAbout.Nodes.Add("nSpacerAbout", "", 999, 999)
        gLicense.Nodes.Add("nSpacerLicense", "", 999, 999)
        gHelp.Nodes.Add("nSpacerHelp", "", 999, 999)
    End Sub

    Private Sub HideAllPanelsBut(ByVal aPanel As Panel)
        'Iterate result sections to set active one and hide rest
        Dim vCurrentPanel As Panel
        ' Panels are compared by Name; the matching one is shown and remembered in gActiveSection,
        ' and every other one is hidden.
        For Each vCurrentPanel In flSections.Controls
            If vCurrentPanel.Name = aPanel.Name Then
                Me.gActiveSection = vCurrentPanel
                vCurrentPanel.Visible = True
            Else
                vCurrentPanel.Visible = False
            End If
        Next
    End Sub
#End Region

#Region "Setting selection tree events"


    Private Sub activateSection(ByVal aPanel As Panel)
        If Not aPanel Is Nothing Then
            'switch section
            HideAllPanelsBut(aPanel)
            'fix width to auto scroll
            aPanel.Width = Me.flSections.Width
            'set margin to zero to suppress flowlayoutpanel creation of the vertical scroll pane
            aPanel.Margin = gEmptyMargin
            'get panel related node
            Dim vNodeName As String = aPanel.Name.Substring(2)
            ' Roots are searched in the order About, License, Help, and the first match wins; if
            ' none matches, the selection is cleared.
            Dim vNodeToSelect As TreeNode = Nothing
            'assuming that various root elements can't have the same name
            If Not gAbout Is Nothing And vNodeToSelect Is Nothing Then
                vNodeToSelect = gAbout.Nodes.Item(vNodeName)
            End If
            If Not gLicense Is Nothing And vNodeToSelect Is Nothing Then
                vNodeToSelect = gLicense.Nodes.Item(vNodeName)
            End If
            If Not gHelp Is Nothing And vNodeToSelect Is Nothing Then
                vNodeToSelect = gHelp.Nodes.Item(vNodeName)
            End If
            ' When this changes the selection, AfterSelect fires and resolves back to the same
            ' panel.
            tvInfo.SelectedNode = vNodeToSelect
            'update caption via pageHeader's title
            If Not aPanel.Tag Is Nothing Then
                ' A panel without a Tag keeps the previous header title.
                phInfoSection.title = aPanel.Tag.ToString
            End If

        End If
    End Sub

    Private Sub tvInfo_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvInfo.AfterSelect
        If tvInfo.SelectedNode Is Nothing Then Return
        Dim vSectionName As String = tvInfo.SelectedNode.Name
        ' Controls looks the panel up by name and yields Nothing when no panel has that name,
        ' which the next check relies on.
        Dim vActivatedPanel As Panel = CType(Me.flSections.Controls("sp" & vSectionName), Panel)
        If Not vActivatedPanel Is Nothing Then
            activateSection(vActivatedPanel)
        End If
    End Sub


#End Region

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Both manual links open the same manual.
        App.openManual()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        App.openManual()
    End Sub
End Class
