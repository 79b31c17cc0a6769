' Menu renderer that fills a selected item's content area with a vertical light-to-dark blue
' gradient, drawing nothing for unselected items.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class FlatToolStripRenderer
 Inherits ToolStripRenderer
    Protected Overloads Overrides Sub OnRenderMenuItemBackground(ByVal e As System.Windows.Forms.ToolStripItemRenderEventArgs)
        If e.Item.Selected Then
            ' The gradient spans the item's content rectangle, and Using disposes the brush after
            ' each paint.
            Using br As LinearGradientBrush = _
            New LinearGradientBrush(e.Item.ContentRectangle, _
                                    Color.LightBlue, _
                                    Color.DarkBlue, _
                                    LinearGradientMode.Vertical)

                e.Graphics.FillRectangle(br, e.Item.ContentRectangle)
            End Using
        End If
    End Sub
End Class
