Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace pelnodexDrawPrint
    ' Draws text boxes on a printed page in layout units (see Set_Position).
    Public Class clsDrawPrint
        Private g As Graphics
        Private unitX As Single = 1
        Private fontName As String = "Dotum"
        Private fontSize As Single = 10

        ' The page is pageWidth units across (x unit = PageBounds.Width / pageWidth); pageHeight is its height in those layout units, for the caller's layout.
        Public Sub Set_Position(e As PrintPageEventArgs, pageWidth As Single, pageHeight As Single)
            g = e.Graphics
            unitX = e.PageBounds.Width / pageWidth
        End Sub

        Public Sub Font(name As String, size As Single)
            fontName = name
            fontSize = size
        End Sub

        ' Box (x1,y1)-(x2,y2); align L/C/R, vAlign T/M/B; size 0 = Font()'s size; border draws the box; yScale = a y unit's height relative to an x unit.
        ' The text is drawn as a path (Mono's printer DrawString misplaces text) and shrunk if needed to stay inside the box.
        Public Sub myText(text As String, x1 As Single, y1 As Single, x2 As Single, y2 As Single, Optional align As String = "L",
                          Optional bold As Boolean = False, Optional brush As Brush = Nothing, Optional vAlign As String = "M",
                          Optional size As Single = 0, Optional border As Boolean = False, Optional yScale As Double = 1)
            Dim unitY As Single = CSng(unitX * yScale)
            Dim box As New RectangleF(x1 * unitX, y1 * unitY, (x2 - x1) * unitX, (y2 - y1) * unitY)
            Dim style As FontStyle = If(bold, FontStyle.Bold, FontStyle.Regular)
            Using fnt As New Font(fontName, 10, style), sf As New StringFormat(StringFormatFlags.NoWrap), path As New GraphicsPath
                Dim ff As FontFamily = fnt.FontFamily ' a missing font falls back to the default one
                Dim em As Single = If(size > 0, size, fontSize) * 100 / 72 ' points -> page units (1/100 inch)
                path.AddString(text, ff, style, em, PointF.Empty, sf)
                Dim lineH As Single = em * ff.GetLineSpacing(style) / ff.GetEmHeight(style)
                em *= Math.Min(1, Math.Min(box.Width / Math.Max(1, path.GetBounds().Right), box.Height / lineH))
                path.Reset()
                sf.Alignment = Pos(align, "L", "R")
                sf.LineAlignment = Pos(vAlign, "T", "B")
                path.AddString(text, ff, style, em, box, sf)
                g.FillPath(If(brush, Brushes.Black), path)
            End Using
            If border Then g.DrawRectangle(Pens.Black, box.X, box.Y, box.Width, box.Height)
        End Sub

        Private Shared Function Pos(code As String, near As String, far As String) As StringAlignment
            Select Case UCase(code)
                Case near : Return StringAlignment.Near
                Case far : Return StringAlignment.Far
                Case Else : Return StringAlignment.Center
            End Select
        End Function
    End Class
End Namespace
