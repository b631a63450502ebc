' Fills each label's content area with the item's own back color; WhiteSmoke labels get no fill
' from this override.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Friend Class CustomProfessionalRenderer
	Inherits ToolStripProfessionalRenderer
	Protected Overrides Sub OnRenderLabelBackground(e As ToolStripItemRenderEventArgs)
		If e.Item.BackColor <> Color.WhiteSmoke Then
			Dim b As New SolidBrush(e.Item.BackColor)
			e.Graphics.FillRectangle(b, e.Item.ContentRectangle)
			b.Dispose()
	   End If
	End Sub 
End Class
