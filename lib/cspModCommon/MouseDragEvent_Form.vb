Namespace cspModCommon
    ''' <summary>Dragging the control with the left button moves the (borderless) form.</summary>
    Public Class MouseDragEvent_Form
        Private ReadOnly frm As Form
        Private offset As Size
        Private dragging As Boolean

        Public Sub New(form As Form, control As Control)
            frm = form
            AddHandler control.MouseDown, AddressOf OnMouseDown
            AddHandler control.MouseMove, Sub() If dragging Then frm.Location = Cursor.Position - offset
            AddHandler control.MouseUp, Sub() dragging = False
        End Sub

        Private Sub OnMouseDown(sender As Object, e As MouseEventArgs)
            If e.Button <> MouseButtons.Left Then Exit Sub
            dragging = True
            ' The offset is the cursor's position inside the form at the press, e.g. a form at
            ' (100,100) and a press at (130,110) give (30,10); moving the cursor to (200,150) then
            ' puts the form at (170,140), keeping the grabbed point under it.
            offset = New Size(Cursor.Position.X - frm.Left, Cursor.Position.Y - frm.Top)
        End Sub
    End Class
End Namespace
