<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFSW
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.wsManager = New Solnenor.WorkSpaceManager()
        Me.niTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SuspendLayout()
        '
        'wsManager
        '
        Me.wsManager.BackColor = System.Drawing.Color.Transparent
        Me.wsManager.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wsManager.Location = New System.Drawing.Point(0, 0)
        Me.wsManager.Name = "wsManager"
        Me.wsManager.Size = New System.Drawing.Size(784, 521)
        Me.wsManager.TabIndex = 0
        '
        'niTray
        '
        Me.niTray.Text = "Solnenor! Backup"
        '
        'frmFSW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(784, 521)
        Me.Controls.Add(Me.wsManager)
        Me.Name = "frmFSW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Solnenor! Backup"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wsManager As Solnenor.WorkSpaceManager
    Friend WithEvents niTray As System.Windows.Forms.NotifyIcon
End Class
