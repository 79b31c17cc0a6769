<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterAdvanced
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
        Me.phFilterAdvanced = New Solnenor.pageHeader
        Me.llToSimple = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'phFilterAdvanced
        '
        Me.phFilterAdvanced.BackColor = System.Drawing.Color.Transparent
        Me.phFilterAdvanced.Dock = System.Windows.Forms.DockStyle.Top
        Me.phFilterAdvanced.Location = New System.Drawing.Point(0, 0)
        Me.phFilterAdvanced.Name = "phFilterAdvanced"
        Me.phFilterAdvanced.Padding = New System.Windows.Forms.Padding(2)
        Me.phFilterAdvanced.Size = New System.Drawing.Size(489, 23)
        Me.phFilterAdvanced.TabIndex = 0
        '
        'llToSimple
        '
        Me.llToSimple.AutoSize = True
        Me.llToSimple.Location = New System.Drawing.Point(429, 5)
        Me.llToSimple.Name = "llToSimple"
        Me.llToSimple.Size = New System.Drawing.Size(55, 13)
        Me.llToSimple.TabIndex = 1
        Me.llToSimple.TabStop = True
        Me.llToSimple.Text = "Basic filter"
        '
        'FilterAdvanced
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.llToSimple)
        Me.Controls.Add(Me.phFilterAdvanced)
        Me.Name = "FilterAdvanced"
        Me.Size = New System.Drawing.Size(489, 254)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents phFilterAdvanced As Solnenor.pageHeader
    Friend WithEvents llToSimple As System.Windows.Forms.LinkLabel

End Class
