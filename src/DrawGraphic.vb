' Lets the user drag a dotted red rectangle across a control by hooking its mouse and Paint
' events, and shows a dotted crosshair while the left button is up. Paint replaces the drawing
' surface, MouseDown arms a new drag, the first left-button move fixes the anchor corner, later
' moves normalize and redraw the box, and MouseUp draws the final box and raises DrawEnded. All
' handlers share the one selection field.
Imports System.Drawing.Drawing2D

Public Class DrawGraphic
    Public Delegate Sub DrawEndedEventHandler()
    Public Event DrawEnded As DrawEndedEventHandler
    ''' <summary>
    ''' Drag state shared by all handlers; after each left-button move X, Y, width and height hold
    ''' the normalized box with non-negative size, while StartX and StartY keep the anchor corner.
    ''' </summary>
    Public Structure SelectionState
        Public isFirst As Boolean
        Public isDrawed As Boolean
        Public point1 As Point
        Public point2 As Point
        Public StartX As Integer
        Public StartY As Integer
        Public X As Integer
        Public Y As Integer
        Public width As Integer
        Public height As Integer
        Public Surface As Graphics
    End Structure

    ''' <summary>
    ''' Shared, so every DrawGraphic instance draws with this same dotted pen, using a pattern of 3
    ''' units on and 3 off.
    ''' </summary>
    Public Shared pen As New Pen(Color.Red, 1) With {.DashStyle = DashStyle.Dot, .DashPattern = New Single() {3, 3}}
    Public selection As SelectionState

    Public Sub New(ByVal drawControl As Control)
        ' Runs on every Paint, disposing the previous Graphics and taking a fresh one, so the
        ' mouse handlers draw on the surface from the latest paint; the null-conditional skips
        ' disposal on the first paint.
        Dim initGraphics = Sub()
                               selection.Surface?.Dispose()
                               selection.Surface = drawControl.CreateGraphics()
                               selection.Surface.SmoothingMode = SmoothingMode.AntiAlias
                           End Sub

        AddHandler drawControl.MouseDown, AddressOf DrawControl_MouseDown
        AddHandler drawControl.MouseMove, Sub(s As Object, e As MouseEventArgs)
                                              ' Any move without the left button, including one
                                              ' with only the right button down, just repaints and
                                              ' draws a 200-pixel crosshair centred on the
                                              ' pointer.
                                              If e.Button <> MouseButtons.Left Then
                                                  drawControl.Refresh()
                                                  selection.Surface.DrawLine(pen, e.X - 100, e.Y, e.X + 100, e.Y)
                                                  selection.Surface.DrawLine(pen, e.X, e.Y - 100, e.X, e.Y + 100)
                                                  Return
                                              End If

                                              If e.Button = MouseButtons.Left AndAlso selection.point2 <> e.Location Then
                                                  selection.isDrawed = True
                                              End If

                                              ' Turns the anchor and the pointer into a top-left
                                              ' corner plus a size so DrawRectangle gets
                                              ' non-negative dimensions. Example: anchor (50,40)
                                              ' and pointer (20,70) hit the second branch, giving
                                              ' X=20, Y=40, width 30 and height 30.
                                              Dim pointMake = Sub()
                                                                  If selection.StartX <= e.X And selection.StartY <= e.Y Then
                                                                      selection.X = selection.StartX
                                                                      selection.Y = selection.StartY
                                                                      selection.width = e.X - selection.StartX
                                                                      selection.height = e.Y - selection.StartY
                                                                  ElseIf selection.StartX > e.X And selection.StartY < e.Y Then
                                                                      selection.X = e.X
                                                                      selection.Y = selection.StartY
                                                                      selection.width = selection.StartX - e.X
                                                                      selection.height = e.Y - selection.Y
                                                                  ElseIf selection.StartX < e.X And selection.StartY > e.Y Then
                                                                      selection.X = selection.StartX
                                                                      selection.Y = e.Y
                                                                      selection.width = e.X - selection.StartX
                                                                      selection.height = selection.StartY - e.Y
                                                                  Else
                                                                      selection.X = e.X
                                                                      selection.Y = e.Y
                                                                      selection.width = selection.StartX - e.X
                                                                      selection.height = selection.StartY - e.Y
                                                                  End If
                                                              End Sub

                                              ' The anchor is the position of the first
                                              ' left-button move after MouseDown, not the
                                              ' MouseDown point itself, so that first move yields
                                              ' a zero-size box.
                                              If selection.isFirst Then
                                                  selection.StartX = e.X
                                                  selection.StartY = e.Y
                                                  selection.isFirst = False
                                              End If

                                              pointMake.Invoke()

                                              ' Refresh repaints at once, wiping the previous box,
                                              ' and that repaint also swaps in a new Surface
                                              ' before the box is drawn on it.
                                              drawControl.Refresh()
                                              selection.Surface.DrawRectangle(pen, New Rectangle(selection.X, selection.Y, selection.width, selection.height))
                                          End Sub
        AddHandler drawControl.MouseUp, AddressOf DrawControl_MouseUp
        AddHandler drawControl.Paint, Sub(s As Object, e As PaintEventArgs) initGraphics()
    End Sub

    Private Sub DrawControl_MouseDown(ByVal s As Object, ByVal e As MouseEventArgs)
        ' Arms a new drag, so the next left-button move records the anchor.
        selection.isFirst = True
        selection.isDrawed = False
    End Sub

    Private Sub DrawControl_MouseUp(ByVal s As Object, ByVal e As MouseEventArgs)
        ' A click with no drag leaves isDrawed False, so no box is drawn and DrawEnded is not
        ' raised.
        If selection.isDrawed Then
            selection.Surface.DrawRectangle(pen, New Rectangle(selection.X, selection.Y, selection.width, selection.height))
            RaiseEvent DrawEnded()
        End If
    End Sub

End Class
