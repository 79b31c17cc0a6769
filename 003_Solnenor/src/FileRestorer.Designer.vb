<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileRestorer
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
        Me.pnSearch = New System.Windows.Forms.Panel
        Me.lbSearch = New System.Windows.Forms.Label
        Me.tbSearch = New System.Windows.Forms.TextBox
        Me.btSearch = New System.Windows.Forms.Button
        Me.lbSearchInfo = New System.Windows.Forms.Label
        Me.lbRecent = New System.Windows.Forms.Label
        Me.lbRecentFiles = New System.Windows.Forms.ListBox
        Me.pnResults = New System.Windows.Forms.Panel
        Me.lbResults = New System.Windows.Forms.Label
        Me.lvResults = New System.Windows.Forms.ListView
        Me.chFile = New System.Windows.Forms.ColumnHeader
        Me.chVersion = New System.Windows.Forms.ColumnHeader
        Me.chRestoreTo = New System.Windows.Forms.ColumnHeader
        Me.chBackup = New System.Windows.Forms.ColumnHeader
        Me.btCancel = New System.Windows.Forms.Button
        Me.pnSearch.SuspendLayout()
        Me.pnResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnSearch
        '
        Me.pnSearch.Controls.Add(Me.lbSearch)
        Me.pnSearch.Controls.Add(Me.tbSearch)
        Me.pnSearch.Controls.Add(Me.btSearch)
        Me.pnSearch.Controls.Add(Me.lbSearchInfo)
        Me.pnSearch.Controls.Add(Me.lbRecent)
        Me.pnSearch.Controls.Add(Me.lbRecentFiles)
        Me.pnSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnSearch.Name = "pnSearch"
        Me.pnSearch.Size = New System.Drawing.Size(416, 312)
        Me.pnSearch.TabIndex = 0
        '
        'lbSearch
        '
        Me.lbSearch.AutoSize = True
        Me.lbSearch.Location = New System.Drawing.Point(8, 10)
        Me.lbSearch.Name = "lbSearch"
        Me.lbSearch.Size = New System.Drawing.Size(260, 13)
        Me.lbSearch.TabIndex = 0
        Me.lbSearch.Text = "File name or mask (e.g. report.doc or *.xls):"
        '
        'tbSearch
        '
        Me.tbSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSearch.Location = New System.Drawing.Point(8, 28)
        Me.tbSearch.Name = "tbSearch"
        Me.tbSearch.Size = New System.Drawing.Size(314, 20)
        Me.tbSearch.TabIndex = 1
        '
        'btSearch
        '
        Me.btSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btSearch.Location = New System.Drawing.Point(333, 26)
        Me.btSearch.Name = "btSearch"
        Me.btSearch.Size = New System.Drawing.Size(75, 23)
        Me.btSearch.TabIndex = 2
        Me.btSearch.Text = "Search"
        Me.btSearch.UseVisualStyleBackColor = True
        '
        'lbSearchInfo
        '
        Me.lbSearchInfo.AutoSize = True
        Me.lbSearchInfo.ForeColor = System.Drawing.Color.DarkRed
        Me.lbSearchInfo.Location = New System.Drawing.Point(8, 56)
        Me.lbSearchInfo.Name = "lbSearchInfo"
        Me.lbSearchInfo.Size = New System.Drawing.Size(0, 13)
        Me.lbSearchInfo.TabIndex = 3
        '
        'lbRecent
        '
        Me.lbRecent.AutoSize = True
        Me.lbRecent.Location = New System.Drawing.Point(8, 80)
        Me.lbRecent.Name = "lbRecent"
        Me.lbRecent.Size = New System.Drawing.Size(280, 13)
        Me.lbRecent.TabIndex = 4
        Me.lbRecent.Text = "Recently backed up files (double-click one to search it):"
        '
        'lbRecentFiles
        '
        Me.lbRecentFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbRecentFiles.FormattingEnabled = True
        Me.lbRecentFiles.HorizontalScrollbar = True
        Me.lbRecentFiles.Location = New System.Drawing.Point(8, 98)
        Me.lbRecentFiles.Name = "lbRecentFiles"
        Me.lbRecentFiles.Size = New System.Drawing.Size(400, 199)
        Me.lbRecentFiles.TabIndex = 5
        '
        'pnResults
        '
        Me.pnResults.Controls.Add(Me.lbResults)
        Me.pnResults.Controls.Add(Me.lvResults)
        Me.pnResults.Controls.Add(Me.btCancel)
        Me.pnResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnResults.Location = New System.Drawing.Point(0, 0)
        Me.pnResults.Name = "pnResults"
        Me.pnResults.Size = New System.Drawing.Size(416, 312)
        Me.pnResults.TabIndex = 1
        Me.pnResults.Visible = False
        '
        'lbResults
        '
        Me.lbResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbResults.Location = New System.Drawing.Point(8, 8)
        Me.lbResults.Name = "lbResults"
        Me.lbResults.Size = New System.Drawing.Size(400, 16)
        Me.lbResults.TabIndex = 0
        '
        'lvResults
        '
        Me.lvResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvResults.CheckBoxes = True
        Me.lvResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFile, Me.chVersion, Me.chRestoreTo, Me.chBackup})
        Me.lvResults.FullRowSelect = True
        Me.lvResults.HideSelection = False
        Me.lvResults.Location = New System.Drawing.Point(8, 28)
        Me.lvResults.Name = "lvResults"
        Me.lvResults.Size = New System.Drawing.Size(400, 246)
        Me.lvResults.TabIndex = 1
        Me.lvResults.UseCompatibleStateImageBehavior = False
        Me.lvResults.View = System.Windows.Forms.View.Details
        '
        'chFile
        '
        Me.chFile.Text = "File"
        Me.chFile.Width = 120
        '
        'chVersion
        '
        Me.chVersion.Text = "Version"
        Me.chVersion.Width = 180
        '
        'chRestoreTo
        '
        Me.chRestoreTo.Text = "Restores to"
        Me.chRestoreTo.Width = 260
        '
        'chBackup
        '
        Me.chBackup.Text = "Backup copy"
        Me.chBackup.Width = 260
        '
        'btCancel
        '
        Me.btCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCancel.Location = New System.Drawing.Point(333, 282)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 2
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'FileRestorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnResults)
        Me.Controls.Add(Me.pnSearch)
        Me.Name = "FileRestorer"
        Me.Size = New System.Drawing.Size(416, 312)
        Me.pnSearch.ResumeLayout(False)
        Me.pnSearch.PerformLayout()
        Me.pnResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnSearch As System.Windows.Forms.Panel
    Friend WithEvents lbSearch As System.Windows.Forms.Label
    Friend WithEvents tbSearch As System.Windows.Forms.TextBox
    Friend WithEvents btSearch As System.Windows.Forms.Button
    Friend WithEvents lbSearchInfo As System.Windows.Forms.Label
    Friend WithEvents lbRecent As System.Windows.Forms.Label
    Friend WithEvents lbRecentFiles As System.Windows.Forms.ListBox
    Friend WithEvents pnResults As System.Windows.Forms.Panel
    Friend WithEvents lbResults As System.Windows.Forms.Label
    Friend WithEvents lvResults As System.Windows.Forms.ListView
    Friend WithEvents chFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVersion As System.Windows.Forms.ColumnHeader
    Friend WithEvents chRestoreTo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBackup As System.Windows.Forms.ColumnHeader
    Friend WithEvents btCancel As System.Windows.Forms.Button

End Class
