''' <summary>
''' Paints the panel as a light gray bar with a one-pixel darker line along its top edge, redrawn on
''' every Paint event.
''' </summary>
<Drawing.ToolboxBitmap("D:\Dokumente\TallaLia\Components\Munich\FT.MainLibrary.Munich\FT.MainLibrary.Munich\Controls\DialogButtonBarPanel.png")>
Public Class DialogButtonBarPanel
    Inherits Panel
    Private Sub DialogButtonBarPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Using Border As New Pen(Color.FromArgb(255, 223, 223, 223)), Fill As New SolidBrush(Color.FromArgb(255, 240, 240, 240))
            ' A rectangle one pixel high outlines rows 0 and 1, but the fill below starts at row 1
            ' and covers it, so only the top row stays darker.
            e.Graphics.DrawRectangle(Border, New Rectangle(0, 0, Width, 1))
            e.Graphics.FillRectangle(Fill, New Rectangle(0, 1, Width, Height - 1))
        End Using
    End Sub
End Class
