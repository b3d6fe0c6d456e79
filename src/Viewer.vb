''' <summary>
''' Shows a set of images in frmImageViewer, or prints them two per page through the nested Print
''' class. Show gives the form a new Bitmap for a single image, or copies of the whole array for
''' several, so the form never holds the caller's own images. It moves the form to another monitor
''' only when the viewer has no saved size. Print copies the images when it is built, and Print2
''' resets the paging state that each PrintPage event then advances.
''' </summary>
Public Class Viewer
    Public ReadOnly imgs() As Image

    Public index As Int32 = 0
    Public parentForm As Form

    Public chart As String
    Public ymd As String
    Public code As String

    ''' <summary>
    ''' A null array leaves imgs as Nothing, and Show then returns False. Nothing entries are
    ''' dropped from a non-null array.
    ''' </summary>
    Public Sub New(ParamArray imgs() As Image)
        Me.imgs = imgs?.Where(Function(x) x IsNot Nothing)?.ToArray
    End Sub

    Public Sub New(ByVal imgs() As Image, ByVal chart As String)
        Me.imgs = imgs?.Where(Function(x) x IsNot Nothing)?.ToArray
        Me.chart = chart
    End Sub

    ''' <summary>
    ''' This constructor and the next keep the array exactly as given, without removing Nothing
    ''' entries.
    ''' </summary>
    Public Sub New(ByVal imgs() As Image, ByVal index As Int32, ByVal parentForm As Form)
        Me.imgs = imgs
        Me.index = index
        Me.parentForm = parentForm
    End Sub

    Public Sub New(ByVal imgs() As Image, ByVal index As Int32, ByVal parentForm As Form, ByVal chart As String, ByVal ymd As String, ByVal code As String)
        Me.imgs = imgs
        Me.index = index
        Me.parentForm = parentForm

        Me.chart = chart
        Me.ymd = ymd
        Me.code = code
    End Sub

    ''' <summary>
    ''' Returns False and opens nothing when there are no images. Otherwise it returns True after
    ''' showing the form non-modally.
    ''' </summary>
    Public Function Show() As Boolean
        If ((imgs Is Nothing) OrElse (imgs.Length = 0)) Then
            Return False
        End If

        Dim f As frmImageViewer

        If (imgs.Count = 1) Then
            f = New frmImageViewer(New Bitmap(imgs(0)), index, True, Me.chart, Me.ymd, Me.code)
        Else
            f = New frmImageViewer(Copy_ImageArray(Me.imgs), Me.chart, Me.ymd, Me.code)
        End If

        If (f.mySet.imageviewer_size_save Is Nothing) Then
            pelnodexModCommon.CsScreen.SetLocation_AnotherMonitor(parentForm, f)
        End If

        f.Show()
        Return True
    End Function

    ''' <summary>
    ''' Builds a same-length array of new Bitmaps and carries each Tag over, because Print uses the
    ''' Tag as the caption above each image.
    ''' </summary>
    Friend Shared Function Copy_ImageArray(ByVal images() As Image) As Image()
        Dim u As Int32 = UBound(images)
        Dim arr(u) As Image

        For i As Int32 = 0 To u
            arr(i) = New Bitmap(images(i))
            arr(i).Tag = images(i).Tag
        Next

        Return arr
    End Function

    Public Class Print
        Private pi As PrintInfo

        Private images() As Image
        Private WithEvents pDoc As Printing.PrintDocument

        Private chart As String
        Private ymd As String
        Private code As String

        Public Sub New(images() As Image, ByVal chart As String, ByVal ymd As String, ByVal code As String)
            Me.images = Copy_ImageArray(images)

            Me.chart = chart
            Me.ymd = ymd
            Me.code = code
        End Sub

        ''' <summary>
        ''' Disposes only this instance's document and its copied images. The caller's original
        ''' images are not touched.
        ''' </summary>
        Public Sub Dispose()
            If (pDoc IsNot Nothing) Then
                pDoc.Dispose()
            End If

            If (images IsNot Nothing) AndAlso (images.Length > 0) Then
                For Each i In images
                    i.Dispose()
                Next
            End If
        End Sub

        Public Sub Print2()
            If (pDoc Is Nothing) Then
                pDoc = New Printing.PrintDocument
                pDoc.DefaultPageSettings.Margins = New Printing.Margins(30, 30, 10, 10)
            End If

            pi.page = 0
            ' Two images fit on each page, with the count rounded up, so 5 images give (5 + 1) \ 2
            ' = 3 pages.
            pi.maxPage = (images.Length + 1) \ 2

            ' Starts at -1 because FetchImg increments the index before reading it, so the first
            ' fetch returns image 0.
            pi.imgIdx = -1
            pi.maxImgIdx = images.Length - 1

            pDoc.Print()
        End Sub

        Private Sub pDoc_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles pDoc.PrintPage
            pi.page += 1

            ' The page is split into two equal halves, one for each image slot.
            Dim imgH As Int32 = CInt(e.PageBounds.Height / 2)
            Dim imgW = e.PageBounds.Width - 1

            Dim FetchImg =
                Function()
                    pi.imgIdx += 1
                    If (pi.imgIdx <= pi.maxImgIdx) Then
                        Return images(pi.imgIdx)
                    End If

                    Return Nothing
                End Function

            ' The header is drawn only when chart and ymd are both non-empty and unprinted images
            ' remain.
            If (chart <> "") And (ymd <> "") And (pi.imgIdx < pi.maxImgIdx) Then

                Dim wj = GetChartInfoModel(chart, Me.ymd)

                Dim Myung$ = WKSREC(1).Myung1 & WKSREC(1).Myung2

                Dim birthday As String = ""
                Dim ymd As String = ""
                ' The numeric value is formatted as year, month and day text, which is used only
                ' if IsDate accepts it. Otherwise the raw string is printed.
                If IsDate(Format(Val(wj.birthday), "0000년 00월 00일")) Then
                    birthday = Format(Val(wj.birthday), "0000년 00월 00일")
                Else
                    birthday = wj.birthday
                End If

                If IsDate(Format(Val(Me.ymd), "0000년 00월 00일")) Then
                    ymd = Format(Val(Me.ymd), "0000년 00월 00일")
                Else
                    ymd = Me.ymd
                End If

                Dim p As New pelnodexDrawPrint.clsDrawPrint
                p.Set_Position(e, 120, 260)
                p.Font("돋움", 12)

                p.myText("수진자명 : " & wj.suName, 5, 5, 45, 10, "L",,,,, False, 0.45)
                p.myText("생년월일 : " & birthday, 45, 5, 95, 10, "L",,,,, False, 0.45)
                p.myText("캡쳐일자 : " & ymd, 5, 10, 45, 15, "L",,,,, False, 0.45)
                p.myText("의료기관 : " & Myung, 45, 10, 85, 15, "L",,,,, False, 0.45)
                p.myText("명칭 : " & Me.code, 85, 10, 100, 15, "L",,,,, False, 0.45)
            End If

            ' Draws up to two images per page. When a fetch returns nothing, the job ends at once,
            ' even if this is the page's first slot.
            For i = 0 To 1
                Dim img = FetchImg()
                If (img Is Nothing) Then
                    e.HasMorePages = False
                    Return
                End If

                Dim tag As String = img.Tag
                ' The Tag caption sits 20 units above each image.
                Dim top = If(((i Mod 2) = 0), 70, imgH + 70)
                Dim height = imgH - 30

                Using fnt As New Font("돋움", 12, FontStyle.Bold), pen As New Pen(Color.Black, 1)
                    e.Graphics.DrawString(tag, fnt, Brushes.Black, New PointF(0, top - 20))
                    e.Graphics.DrawImage(img, 0, top, imgW, height)
                    e.Graphics.DrawRectangle(pen, 0, top, imgW, height)
                End Using
            Next

            ' Another page is requested only while the pages printed are fewer than maxPage.
            e.HasMorePages = (pi.page < pi.maxPage)
        End Sub

        Public Structure PrintInfo
            Public imgIdx As Int32
            Public maxImgIdx As Int32

            Public page As Int32
            Public maxPage As Int32
        End Structure
    End Class
End Class
