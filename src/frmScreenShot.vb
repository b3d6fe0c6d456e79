' Captures a fixed screen region whose position and size are kept in My.Settings (x, y, w, h and
' isNewScreenshotSetting). The form covers the bounding box of all monitors and runs in one of
' three modes. In settingSave, a DrawGraphic selection is written to settings and the form closes.
' In settingView, the saved region is painted with red hatching until a click or Escape. In
' screenShot, the region is copied at Load, raised as onScreenShot, and the form closes.
Imports System.Drawing.Imaging
Public Class frmScreenShot
    Public Event onScreenShot(ByVal image As Bitmap)

    Private WithEvents draw As DrawGraphic
    Private ms As My.MySettings
    Private gu As Gubun
    Enum Gubun
        settingSave
        settingView
        screenShot
    End Enum

    Public Sub New(ByVal gu As Gubun)

        InitializeComponent()

        '※ 화면 깜박임 줄이기
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.UpdateStyles()

        Me.gu = gu

        ' Only settingSave creates the DrawGraphic, so DrawEnded can fire only in that mode.
        If gu = Gubun.settingSave Then
            draw = New DrawGraphic(Me)
        End If

        ms = My.Settings

        '전체 멀티모니터 사이즈의 프레임 생성 (멀티모니터 스크린캡쳐용)
        Dim screens As Screen() = Screen.AllScreens
        Dim ls_x As New List(Of Integer)
        Dim ls_y As New List(Of Integer)
        Dim ls_w As New List(Of Integer)
        Dim ls_h As New List(Of Integer)
        ' ls_w and ls_h collect right and bottom edges, not widths. Example: monitors at
        ' (0,0,1920x1080) and (-1280,0,1280x1024) give x1=-1280, y1=0, w=1920-(-1280)=3200,
        ' h=1080.
        For Each scr As Screen In screens
            Dim x As Integer = scr.Bounds.X
            Dim y As Integer = scr.Bounds.Y
            ls_x.Add(x)
            ls_y.Add(y)
            ls_w.Add(x + scr.Bounds.Width)
            ls_h.Add(y + scr.Bounds.Height)
        Next

        Dim x1 As Integer = ls_x.Min()
        Dim y1 As Integer = ls_y.Min()
        Dim w As Integer = ls_w.Max - x1
        Dim h As Integer = ls_h.Max - y1

        Me.Location = New Point(x1, y1)
        Me.Size = New Size(w, h)

    End Sub

    Private Sub DrawEnded() Handles draw.DrawEnded
        If gu = Gubun.settingSave Then
            ' The flag marks the saved point as relative to this form, so ScreenShot converts it
            ' before copying.
            ms.isNewScreenshotSetting = True
            ms.x = draw.selection.X
            ms.y = draw.selection.Y
            ms.w = draw.selection.width
            ms.h = draw.selection.height
            ms.Save()
            Me.Close()
        End If
    End Sub

    Private Sub ScreenShot()

        Dim bmp As Bitmap = New Bitmap(ms.w, ms.h, PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim p As Point = New Point(ms.x, ms.y)
        ' Converts the flagged point with PointToScreen; otherwise it is used as screen
        ' coordinates directly.
        If ms.isNewScreenshotSetting Then
            p = Me.PointToScreen(p)
        End If

        g.CopyFromScreen(p.X, p.Y, 0, 0, New Size(ms.w, ms.h), CopyPixelOperation.SourceCopy)
        g.Dispose()

        ' The bitmap is not disposed here; the event handler receives it.
        RaiseEvent onScreenShot(bmp)

    End Sub

    Private Sub frmScreenShot_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ' A saved width of 0 means no region is stored, so nothing is drawn. Otherwise the region
        ' is outlined and hatched with vertical lines every 3 pixels.
        If gu = Gubun.settingView AndAlso ms.w <> 0 Then
            Dim pen As New Pen(Brushes.Red, 1)

            e.Graphics.DrawRectangle(pen, ms.x, ms.y, ms.w, ms.h)

            For x As Integer = ms.x To ms.x + ms.w Step 3
                e.Graphics.DrawLine(pen, x, ms.y, x, ms.y + ms.h)
            Next
            pen.Dispose()

        End If

    End Sub

    Private Sub frmScreenShot_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Captures during Load and then closes, all in screenShot mode.
        If gu = Gubun.screenShot Then
            ScreenShot()
            Me.Close()
        End If
    End Sub

    Private Sub frmScreenShot_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub frmScreenShot_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
    End Sub

    Private Sub frmScreenShot_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseClick
        ' In view mode, any click dismisses the preview.
        If gu = Gubun.settingView Then Me.Close()
    End Sub


End Class
