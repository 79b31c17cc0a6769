<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlreadyStarted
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
        Me.pbWarning = New System.Windows.Forms.PictureBox()
        Me.lbMessage = New System.Windows.Forms.Label()
        Me.btRetry = New System.Windows.Forms.Button()
        Me.btCancel = New System.Windows.Forms.Button()
        CType(Me.pbWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbWarning
        '
        Me.pbWarning.Location = New System.Drawing.Point(12, 12)
        Me.pbWarning.Name = "pbWarning"
        Me.pbWarning.Size = New System.Drawing.Size(48, 48)
        Me.pbWarning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbWarning.TabIndex = 0
        Me.pbWarning.TabStop = False
        '
        'lbMessage
        '
        Me.lbMessage.Location = New System.Drawing.Point(72, 12)
        Me.lbMessage.Name = "lbMessage"
        Me.lbMessage.Size = New System.Drawing.Size(300, 60)
        Me.lbMessage.TabIndex = 1
        Me.lbMessage.Text = "Label1"
        '
        'btRetry
        '
        Me.btRetry.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.btRetry.Location = New System.Drawing.Point(216, 84)
        Me.btRetry.Name = "btRetry"
        Me.btRetry.Size = New System.Drawing.Size(75, 23)
        Me.btRetry.TabIndex = 3
        Me.btRetry.Text = "Retry"
        Me.btRetry.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(297, 84)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 2
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'AlreadyStarted
        '
        Me.AcceptButton = Me.btCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btCancel
        Me.ClientSize = New System.Drawing.Size(384, 119)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btRetry)
        Me.Controls.Add(Me.lbMessage)
        Me.Controls.Add(Me.pbWarning)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AlreadyStarted"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.pbWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbWarning As System.Windows.Forms.PictureBox
    Friend WithEvents lbMessage As System.Windows.Forms.Label
    Friend WithEvents btRetry As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
End Class
