' Declares the designer-built controls of a task configuration workspace page, together with the
' per-instance state it keeps while a task is edited. The constructor creates and lays out the
' controls through InitializeComponent. Dispose releases the designer's component container before
' passing cleanup on to WorkSpace. The controls are declared WithEvents so that handlers anywhere
' in the class can attach with Handles clauses. The g-prefixed fields hold the editing mode, the
' validation text and the tree nodes that show it, and only gTaskGroups and gEmptyMargin are
' Shared across every open configurator.
Partial Public Class TaskConfigurator
    Inherits WorkSpace

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in any part of this partial class bind to these controls' events
    ''' through Handles. Assigning a new control to one of these fields detaches the handlers from
    ''' the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents tbDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbTaskName As System.Windows.Forms.TextBox
    Friend WithEvents lTaskName As System.Windows.Forms.Label
    Friend WithEvents btBrowseTarget As System.Windows.Forms.Button
    Friend WithEvents btBrowseSource As System.Windows.Forms.Button
    Friend WithEvents tbTargetPath As System.Windows.Forms.TextBox
    Friend WithEvents tbSourcePath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ilAutoHelp As System.Windows.Forms.ImageList
    Friend WithEvents ColorWithAlpha1 As BlueActivity.Controls.ColorWithAlpha
    Friend WithEvents ColorWithAlpha2 As BlueActivity.Controls.ColorWithAlpha
    Friend WithEvents ilTypes As System.Windows.Forms.ImageList
    Friend WithEvents ttConfigValidator As System.Windows.Forms.ToolTip
    Friend WithEvents TargetBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PageHeader5 As Solnenor.pageHeader
    Friend WithEvents TreeView2 As System.Windows.Forms.TreeView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ilCheckBoxes As System.Windows.Forms.ImageList
    Friend WithEvents tbNewGroup As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tbBufferDelay As System.Windows.Forms.TextBox
    Friend WithEvents lBacklogDelay1 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cbBuffered As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lvShedules As System.Windows.Forms.ListView
    Friend WithEvents chday As System.Windows.Forms.ColumnHeader
    Friend WithEvents chhour As System.Windows.Forms.ColumnHeader
    Friend WithEvents chType As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Being a BackgroundWorker, its DoWork handler runs on a thread-pool thread and must not touch
    ''' controls directly. Progress and completion events return to the UI thread when the worker is
    ''' started from that thread.
    ''' </summary>
    Friend WithEvents bgwDriveTypeDetector As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cbfLastWrite As System.Windows.Forms.CheckBox
    Friend WithEvents cbfFileSize As System.Windows.Forms.CheckBox
    Friend WithEvents cbfAttributes As System.Windows.Forms.CheckBox
    Friend WithEvents cbfDirName As System.Windows.Forms.CheckBox
    Friend WithEvents cbfFileName As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lEvaluate As System.Windows.Forms.LinkLabel
    Friend WithEvents cbOnlyCopyIfNewer As System.Windows.Forms.CheckBox
    Friend WithEvents SourceBrowserDialog As System.Windows.Forms.FolderBrowserDialog

    ''' <summary>
    ''' Shared, so a single list is seen by every instance, and it is Nothing until some code
    ''' assigns it.
    ''' </summary>
    Public Shared gTaskGroups As ArrayList
    Private gConfig As TaskConfiguration
    ''' <summary>
    ''' Editing begins at the Novice skill level and in the basic view.
    ''' </summary>
    Private gTaskEditMode As App.SkillModes = App.SkillModes.Novice
    Private gTaskViewModeBasic As Boolean = True
    Private gPathSep As Char = System.IO.Path.DirectorySeparatorChar
    Private gMode As WorkSpace.initMode
    Private gLastError As String = ""
    ''' <summary>
    ''' The pair starts as initializing and not yet initialized, and both keep those values until
    ''' code elsewhere in the class changes them.
    ''' </summary>
    Private gInitializing As Boolean = True
    Private gInitialized As Boolean = False
    Private gReloadFilter As Boolean = False
    Private gSelectedType As String = ""
    Private gErrorList As String = ""
    Private gWarningList As String = ""
    ''' <summary>
    ''' Both status nodes start with a zero count in their text. They are created once per instance,
    ''' so the same node objects last as long as the configurator does.
    ''' </summary>
    Private gErrorNode As New TreeNode("Errors (0)")
    ''' <summary>
    ''' All five fonts share the 8-point family and differ only in style. The error and warning
    ''' fonts repeat the parent font's bold style as separate objects.
    ''' </summary>
    Private gParentNodeFont As New Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
    Private gChildNodeFont As New Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
    Private gErrorNodeFont As New Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
    Private gWarningNode As New TreeNode("Warnings (0)")
    Private gWarningNodeFont As New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold)
    Private gStatusNodeFont As New Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Underline)
    ''' <summary>
    ''' These section nodes start as Nothing, so code that reads them before they are built has to
    ''' test for Nothing first.
    ''' </summary>
    Private gGeneral As TreeNode = Nothing
    Private gFiles As TreeNode = Nothing
    Private gRemote As TreeNode = Nothing
    Private gAdditional As TreeNode = Nothing
    Private gTaskStatus As TreeNode = Nothing
    Private gActiveSection As Panel = Nothing
    Private gDriveType As String = Nothing
    Private redoDetection As Boolean = False

    ''' <summary>
    ''' The attribute silences the analyzer rule about unnecessary initialization. Left at its
    ''' default, this Padding structure has all four sides zero.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1805:DoNotInitializeUnnecessarily")> _
    Private Shared gEmptyMargin As Padding

    Public Sub New()
        InitializeComponent()
    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing unless the designer added container-owned components. disposing is
        ' False on the finalizer path, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path, so WorkSpace's own cleanup happens whether or not components
        ' existed.
        MyBase.Dispose(disposing)
    End Sub

End Class
