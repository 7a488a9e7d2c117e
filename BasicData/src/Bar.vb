''' <summary>
''' Draws a value as a gradient bar inside a grid cell (FrmCountAllData's record counts): the part
''' Value / Max of the cell width is filled from the given colour to BackColor, with the cell's
''' text drawn over it.
''' </summary>
Friend Module Bar
    Sub PintaDegradado(ByVal BarColor As Color, ByVal e As DataGridViewCellPaintingEventArgs, ByVal Value As Double, ByVal Max As Double, ByVal BackColor As Color)
        e.PaintBackground(e.CellBounds, True)
        Dim Part As Double = Math.Max(0, Math.Min(1, Value / Max))
        Dim W As Integer = CInt((e.CellBounds.Width - 4) * Part)
        If W > 0 Then
            Dim R As New Rectangle(e.CellBounds.X + 2, e.CellBounds.Y + 2, W, e.CellBounds.Height - 5)
            Using Br As New Drawing2D.LinearGradientBrush(R, BarColor, BackColor, Drawing2D.LinearGradientMode.Horizontal)
                e.Graphics.FillRectangle(Br, R)
            End Using
        End If
        e.PaintContent(e.CellBounds)
    End Sub
End Module
