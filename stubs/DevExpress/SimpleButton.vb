' Stand-in for DevExpress (DevExpress.XtraEditors.SimpleButton, DevExpress.Utils.Svg.SvgImage).
Namespace DevExpress.Utils.Svg

    ' Built from a .resx file reference through the Stream constructor; the picture is not kept (not drawn).
    Public Class SvgImage
        Public Sub New(stream As IO.Stream)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Enum ImageLocation : MiddleCenter : End Enum

    Public Class SimpleButtonImageOptions
        Public Property SvgImage As Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
        Public Property Location As ImageLocation
    End Class

    Public Class LookAndFeelSettings
        Public Property SkinName As String
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

    ' A Button; the SVG is not drawn: with no Text, a button named ...Up / ...Down shows a triangle.
    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property ImageOptions As New SimpleButtonImageOptions
        Public ReadOnly Property LookAndFeel As New LookAndFeelSettings

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Text <> "" OrElse Name Is Nothing Then Return
            Dim up As Boolean = Name.EndsWith("Up"), cx As Integer = Width \ 2, cy As Integer = Height \ 2
            If Not up AndAlso Not Name.EndsWith("Down") Then Return
            Dim d As Integer = If(up, -1, 1)
            Using b As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
                e.Graphics.FillPolygon(b, {New Point(cx - 6, cy - 3 * d), New Point(cx + 6, cy - 3 * d), New Point(cx, cy + 4 * d)})
            End Using
        End Sub
    End Class

End Namespace
