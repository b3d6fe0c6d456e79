Namespace pelnodexModCommon
    Public Class CsScreen
        ''' <summary>Centres the form on a monitor other than the parent's (or, without a parent, the mouse's); no other monitor: unchanged.</summary>
        Public Shared Sub SetLocation_AnotherMonitor(parentForm As Form, form As Form)
            Dim cur = If(parentForm Is Nothing, Screen.FromPoint(Cursor.Position), Screen.FromControl(parentForm))
            Dim other = Screen.AllScreens.FirstOrDefault(Function(s) s.Bounds <> cur.Bounds)
            If other Is Nothing Then Exit Sub
            Dim wa = other.WorkingArea
            form.StartPosition = FormStartPosition.Manual
            form.Location = New Point(wa.X + Math.Max(0, (wa.Width - form.Width) \ 2), wa.Y + Math.Max(0, (wa.Height - form.Height) \ 2))
        End Sub
    End Class
End Namespace
