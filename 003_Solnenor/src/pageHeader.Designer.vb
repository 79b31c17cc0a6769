<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageHeader
    Inherits System.Windows.Forms.UserControl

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageHeader))
        Me.ColorWithAlpha1 = New BlueActivity.Controls.ColorWithAlpha
        Me.ColorWithAlpha2 = New BlueActivity.Controls.ColorWithAlpha
        Me.pageHeaderImages = New System.Windows.Forms.ImageList(Me.components)
        Me.fadeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.pBack = New System.Windows.Forms.Panel
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsLabel = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbReload = New System.Windows.Forms.ToolStripButton
        Me.pBack.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColorWithAlpha1
        '
        Me.ColorWithAlpha1.Alpha = 255
        Me.ColorWithAlpha1.Color = System.Drawing.SystemColors.ControlLightLight
        Me.ColorWithAlpha1.Parent = Nothing
        '
        'ColorWithAlpha2
        '
        Me.ColorWithAlpha2.Alpha = 255
        Me.ColorWithAlpha2.Color = System.Drawing.SystemColors.Control
        Me.ColorWithAlpha2.Parent = Nothing
        '
        'pageHeaderImages
        '
        Me.pageHeaderImages.ImageStream = CType(resources.GetObject("pageHeaderImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.pageHeaderImages.TransparentColor = System.Drawing.Color.Transparent
        Me.pageHeaderImages.Images.SetKeyName(0, "Error.ico")
        Me.pageHeaderImages.Images.SetKeyName(1, "Warning.ico")
        Me.pageHeaderImages.Images.SetKeyName(2, "Help.ico")
        '
        'fadeTimer
        '
        '
        'pBack
        '
        Me.pBack.BackColor = System.Drawing.Color.SlateBlue
        Me.pBack.Controls.Add(Me.tsMenu)
        Me.pBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pBack.Location = New System.Drawing.Point(2, 0)
        Me.pBack.Name = "pBack"
        Me.pBack.Size = New System.Drawing.Size(529, 27)
        Me.pBack.TabIndex = 0
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.BackColor = System.Drawing.Color.White
        Me.tsMenu.GripMargin = New System.Windows.Forms.Padding(0)
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLabel, Me.ToolStripDropDownButton2, Me.tsbReload})
        Me.tsMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(0)
        Me.tsMenu.Size = New System.Drawing.Size(529, 26)
        Me.tsMenu.TabIndex = 7
        Me.tsMenu.Text = "ToolStrip2"
        '
        'tsLabel
        '
        Me.tsLabel.ActiveLinkColor = System.Drawing.Color.Black
        Me.tsLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsLabel.LinkColor = System.Drawing.Color.Black
        Me.tsLabel.Name = "tsLabel"
        Me.tsLabel.Size = New System.Drawing.Size(37, 23)
        Me.tsLabel.Text = "Label"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(82, 23)
        Me.ToolStripDropDownButton2.Text = "Standard"
        Me.ToolStripDropDownButton2.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuItem3.Checked = True
        Me.ToolStripMenuItem3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(133, 22)
        Me.ToolStripMenuItem3.Text = "Standard"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(133, 22)
        Me.ToolStripMenuItem4.Text = "Advanced"
        '
        'tsbReload
        '
        Me.tsbReload.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbReload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReload.Image = CType(resources.GetObject("tsbReload.Image"), System.Drawing.Image)
        Me.tsbReload.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReload.Name = "tsbReload"
        Me.tsbReload.Size = New System.Drawing.Size(23, 23)
        Me.tsbReload.Text = "Reload"
        Me.tsbReload.Visible = False
        '
        'pageHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pBack)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "pageHeader"
        Me.Padding = New System.Windows.Forms.Padding(2, 0, 2, 1)
        Me.Size = New System.Drawing.Size(533, 28)
        Me.pBack.ResumeLayout(False)
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColorWithAlpha1 As BlueActivity.Controls.ColorWithAlpha
    Friend WithEvents ColorWithAlpha2 As BlueActivity.Controls.ColorWithAlpha
    Friend WithEvents pageHeaderImages As System.Windows.Forms.ImageList
    Friend WithEvents fadeTimer As System.Windows.Forms.Timer
    Friend WithEvents pBack As System.Windows.Forms.Panel
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbReload As System.Windows.Forms.ToolStripButton

End Class
