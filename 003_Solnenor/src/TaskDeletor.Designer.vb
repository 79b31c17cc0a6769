<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskDeletor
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaskDeletor))
        Me.ilDeletor = New System.Windows.Forms.ImageList(Me.components)
        Me.lbTargetPath = New System.Windows.Forms.Label()
        Me.lbSourcePath = New System.Windows.Forms.Label()
        Me.lbTaskName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btDelete = New System.Windows.Forms.Button()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbDescription = New System.Windows.Forms.Label()
        Me.phDeletor = New Solnenor.pageHeader()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ilDeletor
        '
        Me.ilDeletor.ImageStream = CType(resources.GetObject("ilDeletor.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilDeletor.TransparentColor = System.Drawing.Color.Transparent
        Me.ilDeletor.Images.SetKeyName(0, "warning.ico")
        '
        'lbTargetPath
        '
        Me.lbTargetPath.AutoSize = True
        Me.lbTargetPath.Location = New System.Drawing.Point(160, 216)
        Me.lbTargetPath.Name = "lbTargetPath"
        Me.lbTargetPath.Size = New System.Drawing.Size(39, 13)
        Me.lbTargetPath.TabIndex = 19
        Me.lbTargetPath.Text = "Label7"
        '
        'lbSourcePath
        '
        Me.lbSourcePath.AutoSize = True
        Me.lbSourcePath.Location = New System.Drawing.Point(160, 189)
        Me.lbSourcePath.Name = "lbSourcePath"
        Me.lbSourcePath.Size = New System.Drawing.Size(39, 13)
        Me.lbSourcePath.TabIndex = 18
        Me.lbSourcePath.Text = "Label6"
        '
        'lbTaskName
        '
        Me.lbTaskName.AutoSize = True
        Me.lbTaskName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTaskName.Location = New System.Drawing.Point(160, 107)
        Me.lbTaskName.Name = "lbTaskName"
        Me.lbTaskName.Size = New System.Drawing.Size(45, 13)
        Me.lbTaskName.TabIndex = 17
        Me.lbTaskName.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(45, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Target"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(45, 189)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Source"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(45, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Task name"
        '
        'btDelete
        '
        Me.btDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDelete.ForeColor = System.Drawing.Color.Red
        Me.btDelete.Location = New System.Drawing.Point(184, 266)
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(75, 23)
        Me.btDelete.TabIndex = 13
        Me.btDelete.Text = "Delete"
        Me.btDelete.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(339, 266)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 12
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(101, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(246, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Are you sure you want to delete this task?"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.warning
        Me.PictureBox1.Location = New System.Drawing.Point(37, 43)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 50)
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(45, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Description:"
        '
        'lbDescription
        '
        Me.lbDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDescription.Location = New System.Drawing.Point(160, 130)
        Me.lbDescription.Name = "lbDescription"
        Me.lbDescription.Size = New System.Drawing.Size(339, 33)
        Me.lbDescription.TabIndex = 15
        Me.lbDescription.Text = "Description:"
        '
        'phDeletor
        '
        Me.phDeletor.BackColor = System.Drawing.Color.Transparent
        Me.phDeletor.Dock = System.Windows.Forms.DockStyle.Top
        Me.phDeletor.image = Nothing
        Me.phDeletor.Location = New System.Drawing.Point(0, 0)
        Me.phDeletor.Margin = New System.Windows.Forms.Padding(0)
        Me.phDeletor.Name = "phDeletor"
        Me.phDeletor.Padding = New System.Windows.Forms.Padding(2, 0, 2, 1)
        Me.phDeletor.Size = New System.Drawing.Size(565, 28)
        Me.phDeletor.TabIndex = 21
        Me.phDeletor.title = "Label"
        '
        'TaskDeletor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.phDeletor)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lbTargetPath)
        Me.Controls.Add(Me.lbSourcePath)
        Me.Controls.Add(Me.lbTaskName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbDescription)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btDelete)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.Label1)
        Me.Name = "TaskDeletor"
        Me.Size = New System.Drawing.Size(565, 319)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ilDeletor As System.Windows.Forms.ImageList
    Friend WithEvents lbTargetPath As System.Windows.Forms.Label
    Friend WithEvents lbSourcePath As System.Windows.Forms.Label
    Friend WithEvents lbTaskName As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btDelete As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbDescription As System.Windows.Forms.Label
    Friend WithEvents phDeletor As Solnenor.pageHeader

End Class
