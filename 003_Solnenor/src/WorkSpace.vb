' Base for workspace screens that show hover help and pass messages to each other. On Load, every
' control and its children get a MouseEnter hook, so pointing at one shows its tooltip text in
' autoHelpLabel and raises setInstantHelp with its "Parent.Control" key. sendMessage hands a
' message and optional object to another workspace's overridable handleMessage, naming Me as
' sender. Subclasses override save and initialize to supply their own behaviour.
Partial Public Class WorkSpace

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Instant help support"
    Public Event setInstantHelp(ByVal pHelpMessage As String)

    ''' <summary>
    ''' Hooks the control and all its children, so pointing at one raises setInstantHelp with the
    ''' key "ParentName.ControlName" and shows its tooltip text in autoHelpLabel.
    ''' </summary>
    Private Sub setInstantHelpHandler(ByVal aControl As Control)
        AddHandler aControl.MouseEnter, AddressOf instantHelpHandler
        For Each lChild As Control In aControl.Controls
            setInstantHelpHandler(lChild)
        Next
    End Sub

    Private Sub instantHelpHandler(ByVal aSender As Object, ByVal e As EventArgs)
        Dim c As Control = DirectCast(aSender, Control)
        Dim lName As String = c.Parent.Name & "." & c.Name
        ' Repeated entry into the same control is ignored until another control is entered, so the
        ' label and event change only when the pointer moves to a new control.
        If Not autoHelp Or lName = gLastObjectName Then Exit Sub
        gLastObjectName = lName
        If autoHelpLabel IsNot Nothing Then autoHelpLabel.Text = ttRealTimeHelp.GetToolTip(c)
        RaiseEvent setInstantHelp(lName)
    End Sub

#End Region


    Protected Sub sendMessage(ByVal pRecipient As WorkSpace, _
            ByVal pMessage As String)

        ' The base handleMessage is empty, so a message has an effect only if the recipient
        ' overrides it.
        pRecipient.handleMessage(Me, pMessage, Nothing)

    End Sub

    Protected Sub sendMessage(ByVal pRecipient As WorkSpace, _
            ByVal pMessage As String, _
            ByVal pObject As Object)

        pRecipient.handleMessage(Me, pMessage, pObject)

    End Sub

    Protected Overridable Sub handleMessage(ByVal pSender As WorkSpace, _
    ByVal pMessage As String, _
    ByVal pObject As Object)

    End Sub

    Private gAutoHelp As Boolean = True
    Public Property autoHelp() As Boolean
        Get
            autoHelp = gAutoHelp
        End Get
        Set(ByVal Value As Boolean)
            gAutoHelp = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns False unless overridden, because the body never sets a result.
    ''' </summary>
    Public Overridable Function save(ByVal aIgnoreWarnings As Boolean) As Boolean
    End Function
    Public Enum initMode
        Create
        Edit
        Delete
        Restore
    End Enum
    ''' <summary>
    ''' Succeeds by default, whatever the mode.
    ''' </summary>
    Public Overridable Function initialize(ByVal initMode As initMode) As Boolean
        Return True
    End Function
    Public autoHelpLabel As Label
    ''' <summary>
    ''' Last key shown, which instantHelpHandler compares against to drop repeats.
    ''' </summary>
    Private gLastObjectName As String = ""

    ''' <summary>
    ''' Only controls present at Load are hooked, and controls added later show no instant help.
    ''' </summary>
    Private Sub WorkSpace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aControl As Control
        For Each aControl In Controls
            setInstantHelpHandler(aControl)
        Next
    End Sub
End Class
