<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterSimple
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.phFilterSimple = New Solnenor.pageHeader
        Me.llToComplex = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'phFilterSimple
        '
        Me.phFilterSimple.BackColor = System.Drawing.Color.Transparent
        Me.phFilterSimple.Dock = System.Windows.Forms.DockStyle.Top
        Me.phFilterSimple.Location = New System.Drawing.Point(0, 0)
        Me.phFilterSimple.Name = "phFilterSimple"
        Me.phFilterSimple.Padding = New System.Windows.Forms.Padding(2)
        Me.phFilterSimple.Size = New System.Drawing.Size(431, 23)
        Me.phFilterSimple.TabIndex = 0
        '
        'llToComplex
        '
        Me.llToComplex.AutoSize = True
        Me.llToComplex.Location = New System.Drawing.Point(348, 4)
        Me.llToComplex.Name = "llToComplex"
        Me.llToComplex.Size = New System.Drawing.Size(78, 13)
        Me.llToComplex.TabIndex = 1
        Me.llToComplex.TabStop = True
        Me.llToComplex.Text = "Advanced filter"
        '
        'FilterSimple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.llToComplex)
        Me.Controls.Add(Me.phFilterSimple)
        Me.Name = "FilterSimple"
        Me.Size = New System.Drawing.Size(431, 244)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents phFilterSimple As Solnenor.pageHeader
    Friend WithEvents llToComplex As System.Windows.Forms.LinkLabel

End Class
