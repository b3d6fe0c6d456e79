Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace pelnodexModCommon
    ' Keeps a copy of one image and hands it out turned by quarter turns and scaled to a percent.
    ' The image handed out stays the controller's: it is disposed by the next GetImage and by Dispose.
    Public Class CsImageController
        Implements IDisposable

        Public Enum Rotate
            Left
            Right
        End Enum

        Private src As Bitmap
        Private current As Image
        Private scalePct As Integer = 100
        Private turns As Integer = 0 ' clockwise quarter turns, 0..3

        Public Sub New(image As Image)
            src = New Bitmap(image)
        End Sub

        Public Sub SetScale(percent As Integer)
            scalePct = percent
        End Sub

        Public Sub SetRotate(direction As Rotate)
            turns = (turns + If(direction = Rotate.Right, 1, 3)) Mod 4
        End Sub

        ' The original turned, then scaled.
        Public Function GetImage() As Image
            If current IsNot Nothing Then current.Dispose()
            Using turned As New Bitmap(src)
                turned.RotateFlip(CType(Choose(turns + 1, RotateFlipType.RotateNoneFlipNone, RotateFlipType.Rotate90FlipNone,
                                               RotateFlipType.Rotate180FlipNone, RotateFlipType.Rotate270FlipNone), RotateFlipType))
                Dim w As Integer = Math.Max(1, CInt(turned.Width * scalePct / 100))
                Dim h As Integer = Math.Max(1, CInt(turned.Height * scalePct / 100))
                Dim bm As New Bitmap(w, h)
                Using g As Graphics = Graphics.FromImage(bm)
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                    g.PixelOffsetMode = PixelOffsetMode.HighQuality
                    g.DrawImage(turned, 0, 0, w, h)
                End Using
                current = bm
                Return bm
            End Using
        End Function

        ' Asks for a file and writes the image as shown (turned and scaled); the format follows the extension.
        Public Sub Save()
            Using dlg As New SaveFileDialog With {.Filter = "JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|BMP (*.bmp)|*.bmp", .DefaultExt = "jpg"}
                If dlg.ShowDialog() <> DialogResult.OK Then Return
                Dim fmt As ImageFormat = ImageFormat.Jpeg
                Select Case IO.Path.GetExtension(dlg.FileName).ToLower()
                    Case ".png" : fmt = ImageFormat.Png
                    Case ".bmp" : fmt = ImageFormat.Bmp
                End Select
                GetImage().Save(dlg.FileName, fmt)
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If src IsNot Nothing Then src.Dispose()
            If current IsNot Nothing Then current.Dispose()
            src = Nothing
            current = Nothing
        End Sub
    End Class
End Namespace
