Imports System.Drawing.Drawing2D

Namespace pelnodexModCommon
    ' Lets the user draw on a PictureBox's picture (pen, line, ellipse, rectangle) with undo/redo steps.
    Public Class PictureBoxDrawController
        Public Enum DrawMode
            None
            pen
            line
            circle
            square
        End Enum

        Private ReadOnly pic As PictureBox
        Private mode As DrawMode = DrawMode.None
        Private drawColor As Color = Color.Red
        Private penWidth As Single = 3
        Private ReadOnly steps As New List(Of Bitmap) ' steps(0) = the start picture, then one per finished drawing
        Private idx As Integer = -1
        Private shown As Image ' the copy this class put into pic.Image
        Private points As List(Of Point) ' the drag in progress (Nothing when none)

        Public Sub New(pictureBox As PictureBox)
            pic = pictureBox
            AddHandler pic.MouseDown, AddressOf Pic_MouseDown
            AddHandler pic.MouseMove, AddressOf Pic_MouseMove
            AddHandler pic.MouseUp, AddressOf Pic_MouseUp
        End Sub

        Public Sub SetDrawMode(mode As DrawMode)
            Me.mode = mode
        End Sub

        Public Function GetDrawMode() As DrawMode
            Return mode
        End Function

        Public Sub SetColor(color As Color)
            drawColor = color
        End Sub

        Public Sub SetPenWidth(width As Single)
            penWidth = Math.Max(1, width)
        End Sub

        ' Starts over from a copy of image (the caller keeps and disposes its own image).
        Public Sub SetImage(image As Image)
            DropSteps(0)
            steps.Add(New Bitmap(image))
            idx = 0
            Show(New Bitmap(steps(0)))
        End Sub

        ' Forgets the drawings and shows the start picture again.
        Public Sub SetClear()
            points = Nothing
            If steps.Count = 0 Then Return
            DropSteps(1)
            idx = 0
            Show(New Bitmap(steps(0)))
        End Sub

        Public Sub SetPrevImage()
            If idx > 0 Then idx -= 1 : Show(New Bitmap(steps(idx)))
        End Sub

        Public Sub SetNextImage()
            If idx < steps.Count - 1 Then idx += 1 : Show(New Bitmap(steps(idx)))
        End Sub

        Private Sub DropSteps(from As Integer)
            For i As Integer = steps.Count - 1 To from Step -1
                steps(i).Dispose()
                steps.RemoveAt(i)
            Next
        End Sub

        Private Sub Show(bm As Image)
            pic.Image = bm
            If shown IsNot Nothing Then shown.Dispose()
            shown = bm
        End Sub

        ' SizeMode Normal: the picture sits at the box's top-left, so box and picture coordinates are the same.
        Private Sub Pic_MouseDown(sender As Object, e As MouseEventArgs)
            If mode = DrawMode.None OrElse e.Button <> MouseButtons.Left OrElse idx < 0 Then Return
            points = New List(Of Point) From {e.Location}
        End Sub

        Private Sub Pic_MouseMove(sender As Object, e As MouseEventArgs)
            If points Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            If mode = DrawMode.pen OrElse points.Count = 1 Then points.Add(e.Location) Else points(1) = e.Location
            Show(Render())
        End Sub

        Private Sub Pic_MouseUp(sender As Object, e As MouseEventArgs)
            If points Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            Pic_MouseMove(sender, e)
            Dim done As Bitmap = Render()
            points = Nothing
            DropSteps(idx + 1) ' a new drawing drops the forward steps
            steps.Add(done)
            idx += 1
            Show(New Bitmap(steps(idx)))
        End Sub

        ' The current step with the drag in progress drawn on it (a new bitmap).
        Private Function Render() As Bitmap
            Dim bm As New Bitmap(steps(idx))
            Using g As Graphics = Graphics.FromImage(bm), p As New Pen(drawColor, penWidth)
                g.SmoothingMode = SmoothingMode.AntiAlias
                p.StartCap = LineCap.Round : p.EndCap = LineCap.Round : p.LineJoin = LineJoin.Round
                Dim a As Point = points(0), b As Point = points(points.Count - 1)
                Dim r As New Rectangle(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Abs(a.X - b.X), Math.Abs(a.Y - b.Y))
                Select Case mode
                    Case DrawMode.pen : If points.Count > 1 Then g.DrawLines(p, points.ToArray())
                    Case DrawMode.line : g.DrawLine(p, a, b)
                    Case DrawMode.circle : g.DrawEllipse(p, r)
                    Case DrawMode.square : g.DrawRectangle(p, r)
                End Select
            End Using
            Return bm
        End Function
    End Class
End Namespace
