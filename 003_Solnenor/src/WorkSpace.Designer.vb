Partial Public Class WorkSpace
    Inherits System.Windows.Forms.UserControl

#Region "Windows Form Designer generated code"

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ttRealTimeHelp As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ttRealTimeHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ttRealTimeHelp
        '
        Me.ttRealTimeHelp.AutomaticDelay = 5000
        Me.ttRealTimeHelp.AutoPopDelay = 32767
        Me.ttRealTimeHelp.InitialDelay = 1000
        Me.ttRealTimeHelp.ReshowDelay = 10
        Me.ttRealTimeHelp.ShowAlways = True
        Me.ttRealTimeHelp.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttRealTimeHelp.ToolTipTitle = "Help"
        '
        'WorkSpace
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Name = "WorkSpace"
        Me.Size = New System.Drawing.Size(469, 311)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
