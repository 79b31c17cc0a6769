<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageManager
    Inherits WorkSpace

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.phMessages = New Solnenor.pageHeader()
        Me.lbMessages = New System.Windows.Forms.ListBox()
        Me.pButtons = New System.Windows.Forms.Panel()
        Me.btClose = New System.Windows.Forms.Button()
        Me.pButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'phMessages
        '
        Me.phMessages.BackColor = System.Drawing.Color.Transparent
        Me.phMessages.Dock = System.Windows.Forms.DockStyle.Top
        Me.phMessages.image = Nothing
        Me.phMessages.Location = New System.Drawing.Point(0, 0)
        Me.phMessages.Margin = New System.Windows.Forms.Padding(0)
        Me.phMessages.Name = "phMessages"
        Me.phMessages.Padding = New System.Windows.Forms.Padding(2, 0, 2, 1)
        Me.phMessages.Size = New System.Drawing.Size(565, 28)
        Me.phMessages.TabIndex = 0
        Me.phMessages.title = "Messages"
        '
        'lbMessages
        '
        Me.lbMessages.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbMessages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbMessages.FormattingEnabled = True
        Me.lbMessages.HorizontalScrollbar = True
        Me.lbMessages.IntegralHeight = False
        Me.lbMessages.Location = New System.Drawing.Point(0, 28)
        Me.lbMessages.Name = "lbMessages"
        Me.lbMessages.Size = New System.Drawing.Size(565, 256)
        Me.lbMessages.TabIndex = 1
        '
        'pButtons
        '
        Me.pButtons.Controls.Add(Me.btClose)
        Me.pButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pButtons.Location = New System.Drawing.Point(0, 284)
        Me.pButtons.Name = "pButtons"
        Me.pButtons.Size = New System.Drawing.Size(565, 35)
        Me.pButtons.TabIndex = 2
        '
        'btClose
        '
        Me.btClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btClose.Location = New System.Drawing.Point(481, 6)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(75, 23)
        Me.btClose.TabIndex = 0
        Me.btClose.Text = "Close"
        Me.btClose.UseVisualStyleBackColor = True
        '
        'MessageManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lbMessages)
        Me.Controls.Add(Me.pButtons)
        Me.Controls.Add(Me.phMessages)
        Me.Name = "MessageManager"
        Me.Size = New System.Drawing.Size(565, 319)
        Me.pButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents phMessages As Solnenor.pageHeader
    Friend WithEvents lbMessages As System.Windows.Forms.ListBox
    Friend WithEvents pButtons As System.Windows.Forms.Panel
    Friend WithEvents btClose As System.Windows.Forms.Button
End Class
