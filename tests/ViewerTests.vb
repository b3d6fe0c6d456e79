''' <summary>The jobs of the image viewer (frmImageViewer, Viewer, frmImageViewer_MDI).</summary>
Public Class ViewerTests

    ''' <summary>
    ''' The chart number that Patient inserts and every test here uses; J23 also expects it as the
    ''' prefix of the bulk-saved file names.
    ''' </summary>
    Private Const Chart As String = "9010"

    ''' <summary>
    ''' INSERT IGNORE lets this run before every test without failing on the rows an earlier run
    ''' left behind; the second insert binds ?1 to D.
    ''' </summary>
    Private Shared Sub Patient()
        Exec("INSERT IGNORE INTO wj VALUES ('9010','박지성','M','19810225')")
        Exec("INSERT IGNORE INTO bh VALUES ('9010',?1,'일반')", D)
    End Sub

    ''' <summary>
    ''' Returns the same form it was given, so a test can build, show and keep a viewer in one
    ''' expression; Pump runs after Show and before the test touches any control.
    ''' </summary>
    Private Shared Function Shown(Of T As Form)(f As T) As T
        f.Show()
        Pump()
        Return f
    End Function

    ''' <summary>The one top-level viewer that is open.</summary>
    Private Shared Function OpenViewer() As frmImageViewer
        ' Single throws unless exactly one top-level viewer is open, so callers close each viewer
        ' before the next opens. The TopLevel filter leaves out the child viewers that J20 finds
        ' inside pnl.
        Return Application.OpenForms.OfType(Of frmImageViewer).Single(Function(v) v.TopLevel)
    End Function

    ''' <summary>
    ''' Reads the ARGB of one pixel of the image currently shown, so it sees strokes drawn onto it;
    ''' the cast assumes that image is a Bitmap.
    ''' </summary>
    Private Shared Function Px(f As frmImageViewer, x As Integer, y As Integer) As Integer
        Return CType(f.pic.Image, Bitmap).GetPixel(x, y).ToArgb
    End Function

    ''' <summary>
    ''' Sends MouseDown at the first point, MouseMove at each later point and MouseUp at the last,
    ''' so the final point gets both a move and an up; at least one point is required.
    ''' </summary>
    Private Shared Sub Drag(c As Control, ParamArray pts() As Point)
        Mouse(c, "MouseDown", pts(0).X, pts(0).Y)
        For Each p In pts.Skip(1)
            Mouse(c, "MouseMove", p.X, p.Y)
        Next
        Mouse(c, "MouseUp", pts.Last.X, pts.Last.Y)
    End Sub

    <Fact>
    Sub J18_ARightClickOnTheImageColumnOpensTheViewerWithTheSelectedImages()
        Run(Sub()
                Patient()
                Clear(Chart)
                Store(Chart, D, "OCT", 30, 40, 50)
                Dim f = Main()
                f.btnView.PerformClick() ' the full window, where the history shows
                f.dtiYmd.Value = getDate(D)
                f.txtChart.Text = Chart
                Key(f.txtChart, Keys.Enter)
                Pump()
                ' The column is looked up by its header text, so the test keeps working if columns
                ' are reordered.
                Dim sh = f.sprHis.Sheets(0), col = sh.Columns("이미지").Index
                ' Raises the grid's CellClick as a right-button click in the image column of the
                ' given row.
                Dim click = Sub(row As Integer) Fire(f.sprHis, "CellClick", f.sprHis, New FarPoint.Win.Spread.CellClickEventArgs(row, col, MouseButtons.Right, False))
                ' Selects two whole rows starting at row 0 (rows 0 and 1); the -1 values span all
                ' columns. The click on row 0 falls inside this selection, so the viewer opens
                ' with both images and shows its list.
                sh.AddSelection(0, -1, 2, -1)
                click(0)
                Pump()
                Dim v = OpenViewer()
                Assert.True(v.sprImages.Visible)
                Assert.Equal(2, v.sprImages.Sheets(0).RowCount)
                v.Close()
                sh.ClearSelection()
                click(2) ' a row outside the selection becomes the selection
                Pump()
                v = OpenViewer()
                ' With one image the list stays hidden and the picture is the clicked cell's image
                ' at its own width.
                Assert.False(v.sprImages.Visible)
                Assert.Equal(sh.Cells(2, col).Value.Width, v.pic.Image.Width)
                v.Close()
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J19_ButtonsWheelTypedScaleTurnAndDragZoomTurnAndPanThePicture()
        Run(Sub()
                Dim f = Shown(New frmImageViewer(Pic(500, 400), 1))
                ' Each button click moves the scale by 10 percent: 100 becomes 110, so 500 becomes
                ' 550. The wheel moves it by 5 per 120 delta: 100 becomes 105, so 525.
                f.btnScaleUp.PerformClick()
                Assert.Equal(550, f.pic.Image.Width)
                f.btnScaleDown.PerformClick()
                [On](f.pic, "MouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
                Assert.Equal(525, f.pic.Image.Width)
                ' A typed scale takes effect on Enter: 50 percent of 500x400 is 250x200.
                f.iiScale.Value = 50
                Key(f.iiScale, Keys.Enter)
                Assert.Equal(New Size(250, 200), f.pic.Image.Size)
                ' Turning right swaps width and height; turning left swaps them back.
                f.btnRight.PerformClick()
                Assert.Equal(New Size(200, 250), f.pic.Image.Size)
                f.btnLeft.PerformClick()
                Assert.Equal(New Size(250, 200), f.pic.Image.Size)
                f.iiScale.Value = 300
                Key(f.iiScale, Keys.Enter)
                ' 1500x1200 is larger than the screen, so the picture outgrows pnl whenever the layout happens.
                Assert.True(f.pic.Width > f.pnl.ClientSize.Width AndAlso f.pic.Height > f.pnl.ClientSize.Height)
                ' Panning keeps the MouseDown point as its anchor and adds (down − current) to the
                ' scroll offset on each move: (100−70, 100−80) = (30, 20), then (100−90, 100−95) =
                ' (10, 5) on top of it gives (40, 25). AutoScrollPosition reports these offsets
                ' negated.
                Mouse(f.pic, "MouseDown", 100, 100)
                Mouse(f.pic, "MouseMove", 70, 80)
                Assert.Equal(New Point(-30, -20), f.pnl.AutoScrollPosition)
                Mouse(f.pic, "MouseMove", 90, 95) ' the drag goes on from the scrolled place
                Assert.Equal(New Point(-40, -25), f.pnl.AutoScrollPosition)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J19_TheScaleStaysWithin5And300Percent()
        Run(Sub()
                Dim f = Shown(New frmImageViewer(Pic(200, 100), 1))
                ' 25 steps from 100 would reach 350; the clamp stops at 300, so 200 becomes 600.
                For i = 1 To 25
                    f.btnScaleUp.PerformClick()
                Next
                Assert.Equal(600, f.pic.Image.Width)
                f.btnScaleDown.PerformClick() ' from the clamped 300, not from 350
                Assert.Equal(580, f.pic.Image.Width)
                ' 70 notches down from 290 would pass zero; the clamp holds at 5 percent, so 200
                ' becomes 10. One notch up then gives 10 percent, or 20.
                For i = 1 To 70
                    [On](f.pic, "MouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
                Next
                Assert.Equal(10, f.pic.Image.Width)
                Assert.Equal(5, f.iiScale.Value)
                [On](f.pic, "MouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
                Assert.Equal(20, f.pic.Image.Width)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J20_PrevNextStopAtTheEndsTheListPicksAndBtnMdiTilesTwoPerRow()
        Run(Sub()
                Dim f = Shown(New frmImageViewer({Pic(10, 10), Pic(20, 20), Pic(30, 30)}))
                ' The three child viewers are tiled two per row: (0,0), (w,0), then (0,h). The
                ' range allows for rounding when pnl's width is odd.
                Dim kids = f.pnl.Controls.OfType(Of frmImageViewer).ToArray
                Dim w = kids(0).Width, h = kids(0).Height
                Assert.Equal({New Point(0, 0), New Point(w, 0), New Point(0, h)}, kids.Select(Function(k) k.Location))
                Assert.InRange(w, f.pnl.Width \ 2, f.pnl.Width \ 2 + 1)
                ' Next stops at the last image, so a third click leaves 30; Prev below stops at
                ' the first in the same way.
                For Each want In {20, 30, 30}
                    f.btnNextImage.PerformClick()
                    Assert.Equal(want, f.pic.Image.Width)
                Next
                Assert.True(f.pic.Visible)
                ' While a single picture is shown, the tiled children are hidden; btnMDI toggles
                ' between the two views.
                Assert.False(kids(0).Visible)
                For Each want In {20, 10, 10}
                    f.btnPrevImage.PerformClick()
                    Assert.Equal(want, f.pic.Image.Width)
                Next
                Dim sh = f.sprImages.Sheets(0)
                ' Clicking row 2 of the image list shows the third image directly.
                Fire(f.sprImages, "CellClick", f.sprImages, New FarPoint.Win.Spread.CellClickEventArgs(2, sh.Columns("이미지 리스트").Index, MouseButtons.Left, False))
                Assert.Equal(30, f.pic.Image.Width)
                f.btnMDI.PerformClick()
                Assert.False(f.pic.Visible)
                Assert.True(kids.All(Function(k) k.Visible))
                f.btnMDI.PerformClick()
                Assert.True(f.pic.Visible)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J21_EachToolDrawsItsShapeInTheColourAndWidthAndPrevNextStepThroughTheDrawings()
        Run(Sub()
                Dim s = Settings()
                ' The saved default colour is set to black before the viewer opens, so the later
                ' lime assertion shows the context-menu item replaced it.
                s.imageviewer_drawingcolor = Color.Black : s.Save()
                Dim f = Shown(New frmImageViewer(Pic(200, 150, Color.White), 1))
                Dim ink = Color.Blue.ToArgb, white = Color.White.ToArgb
                f.cpPic.SelectedColor = Color.Blue
                f.iiPicWidth.Value = 7
                f.btnPicLine.PerformClick()
                Drag(f.pic, New Point(20, 20), New Point(120, 100))
                ' (70,60) is the midpoint of the line. (70,57) is 3 pixels above it, about 2.3
                ' pixels off the line along its normal, inside a 7-pixel stroke. (20,100) is a
                ' corner of the line's box and stays white.
                Assert.Equal({ink, ink, white}, {Px(f, 70, 60), Px(f, 70, 57), Px(f, 20, 100)})
                ' Prev removes the last drawing and Next restores it; the second Prev leaves a
                ' blank picture for the shapes that follow.
                f.btnPicPrevImage.PerformClick()
                Assert.Equal(white, Px(f, 70, 60))
                f.btnPicNextImage.PerformClick()
                Assert.Equal(ink, Px(f, 70, 60))
                f.btnPicPrevImage.PerformClick()
                f.btnPicSquare.PerformClick()
                Drag(f.pic, New Point(20, 20), New Point(120, 100))
                ' The rectangle's corner (20,100) is inked but its centre (70,60) stays white, so
                ' it is drawn as an outline and the undone line is gone.
                Assert.Equal({ink, white}, {Px(f, 20, 100), Px(f, 70, 60)})
                f.btnPicCircle.PerformClick()
                Drag(f.pic, New Point(20, 110), New Point(120, 140))
                ' (70,110) is the top of the ellipse inside the box (20,110)-(120,140); the box
                ' corner (20,140) lies outside the ellipse.
                Assert.Equal({ink, white}, {Px(f, 70, 110), Px(f, 20, 140)})
                f.btnPicPen.PerformClick()
                Drag(f.pic, New Point(150, 20), New Point(190, 20), New Point(190, 100))
                ' (190,60) lies on the pen's vertical segment; (170,60) lies between the strokes
                ' and stays white because the pen path is not filled.
                Assert.Equal({ink, white}, {Px(f, 190, 60), Px(f, 170, 60)})
                f.cpPic.SelectedColor = Color.Lime
                ' A right-button MouseUp on the colour picker opens ctms.
                Mouse(f.cpPic, "MouseUp", 5, 5, MouseButtons.Right)
                Assert.True(f.ctms.Visible)
                f.기본색상으로설정ToolStripMenuItem.PerformClick()
                f.Close()
                f = Shown(New frmImageViewer(Pic(20, 20), 1)) ' the next viewer starts with it
                Assert.Equal(Color.Lime.ToArgb, f.cpPic.SelectedColor.ToArgb)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J22_SaveWritesThePictureAsShown()
        Run(Sub()
                Dim f = Shown(New frmImageViewer(Pic(200, 100), 1))
                ' Turning 200x100 gives 100x200, and 110 percent of that is 110x220; the file
                ' keeps that size.
                f.btnRight.PerformClick()
                f.btnScaleUp.PerformClick()
                Dim path = IO.Path.Combine(TempDir(), "one.png")
                ' The dialog handler is registered before the click that opens the dialog.
                OnModal(SaveAs(path))
                f.btnSave.PerformClick()
                Using img = Image.FromFile(path)
                    Assert.Equal(New Size(110, 220), img.Size)
                    Assert.Equal(Imaging.ImageFormat.Png, img.RawFormat)
                End Using
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J23_BulkSaveWritesTheCheckedImagesAsChartAndTimeAndReportsTheCount()
        Run(Sub()
                Dim dir = TempDir()
                seltaNix.My.MySettings.Default.Viewer_Path = dir
                Dim f = Shown(New frmImageViewer({Pic(10, 10), Pic(20, 20), Pic(30, 30)}, Chart, D))
                Dim sh = f.sprImages.Sheets(0)
                ' Column 0 holds each row's check box; unchecking row 1 leaves rows 0 and 2, the
                ' 10- and 30-pixel images.
                sh.Cells(1, 0).Value = False
                OnModal(Sub(dlg) dlg.DialogResult = DialogResult.OK, Reply())
                f.btn일괄저장.RaiseClick()
                Dim files = IO.Directory.GetFiles(dir).Select(Function(x) IO.Path.GetFileName(x)).ToArray
                Assert.Equal(2, files.Length)
                Assert.All(files, Sub(x) Assert.Matches("^9010_\d{14}\.jpg$", x))
                Assert.Equal("2개 이미지가 저장되었습니다.", Messages.Single)
                ' Sorted by name, the files come out as row 0's image and then row 2's.
                Assert.Equal({10, 30}, files.OrderBy(Function(x) x).Select(Function(x) Image.FromFile(IO.Path.Combine(dir, x)).Width))
                ' With nothing checked, only the message appears and the folder still holds the
                ' two earlier files.
                sh.Cells(0, 0).Value = False : sh.Cells(2, 0).Value = False
                OnModal(Reply())
                f.Tool일괄저장.PerformClick()
                Assert.Equal("선택된 이미지가 없습니다. 저장할 항목을 체크해주세요.", Messages.Last)
                Assert.Equal(2, IO.Directory.GetFiles(dir).Length)
                f.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Prints through the viewer's 출력. Returns the page count of the PDF that CUPS-PDF writes (into ~/PDF,
    ''' which its first job makes) and whether its first page has ink above the first image.
    ''' </summary>
    Private Shared Function Printed(viewer As Viewer) As (Pages As Integer, Header As Boolean)
        Dim pdfs = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Records each existing PDF with its write time, so the search below accepts a new file or
        ' one that was overwritten.
        Dim before = If(IO.Directory.Exists(pdfs), IO.Directory.GetFiles(pdfs), {}).ToDictionary(Function(x) x, Function(x) IO.File.GetLastWriteTimeUtc(x))
        Assert.True(viewer.Show())
        Dim v = OpenViewer()
        OnModal(Reply(DialogResult.Yes))
        v.btnPrint.PerformClick()
        v.Close()
        For i = 1 To 100
            Pump(200)
            If Not IO.Directory.Exists(pdfs) Then Continue For
            ' Polls until a new or changed PDF ends with %%EOF, which marks a fully written file.
            Dim pdf = IO.Directory.GetFiles(pdfs, "*.pdf").FirstOrDefault(Function(x) Not before.ContainsKey(x) OrElse IO.File.GetLastWriteTimeUtc(x) <> before(x))
            Dim body = If(pdf Is Nothing, "", IO.File.ReadAllText(pdf))
            If Not body.Contains("%%EOF") Then Continue For
            ' The first page at 50 dpi: the first image starts 0.7 inch (35 pixels) down.
            Dim png = IO.Path.Combine(TempDir(), "page")
            ' Renders only page 1 at 50 dpi to a single file; pdftoppm adds ".png" to the given
            ' prefix.
            Process.Start(New ProcessStartInfo("pdftoppm", $"-png -r 50 -f 1 -l 1 -singlefile ""{pdf}"" ""{png}""") With {.UseShellExecute = False}).WaitForExit()
            Using page As New Bitmap(png & ".png")
                ' Rows 0 to 29 lie above the first image at 35 pixels, so any dark pixel there is
                ' header ink.
                Dim ink = Enumerable.Range(0, 30).Any(Function(y) Enumerable.Range(0, page.Width).Any(Function(x) page.GetPixel(x, y).GetBrightness < 0.5))
                ' The page count comes from the first "/Count n" in the PDF text.
                Return (CInt(Text.RegularExpressions.Regex.Match(body, "/Count (\d+)").Groups(1).Value), ink)
            End Using
        Next
        Throw New TimeoutException("no PDF in " & pdfs)
    End Function

    <Fact>
    Sub J24_PrintPutsTwoImagesAPageUnderThePatientHeader()
        Run(Sub()
                Patient()
                Dim imgs = Function(n As Integer) Enumerable.Range(1, n).Select(Function(i) CType(Pic(300, 200), Image)).ToArray
                ' Three images at two per page give two pages, and a chart with a date gives the
                ' header.
                Assert.Equal((2, True), Printed(New Viewer(imgs(3), 0, Nothing, Chart, D, "OCT")))
                ' Opened with a chart but no date, as the history opens it: no header.
                Assert.Equal((1, False), Printed(New Viewer(imgs(2), Chart)))
            End Sub)
    End Sub

    <Fact>
    Sub J25_SavedLayoutIsUsedAtTheNextOpenAndResetForgetsIt()
        Run(Sub()
                Try
                    Dim f = Shown(New frmImageViewer(Pic(300, 200), 0))
                    f.Bounds = New Rectangle(50, 60, 900, 650)
                    OnModal(Reply())
                    f.btn화면저장.RaiseClick()
                    f.Close()
                    Assert.Equal("화면위치 및 사이즈가 저장되었습니다.", Messages.Single)
                    Dim g = Shown(New frmImageViewer(Pic(300, 200), 0))
                    Assert.Equal(New Rectangle(50, 60, 900, 650), g.Bounds)
                    OnModal(Reply())
                    g.btn화면초기화.RaiseClick()
                    g.Close()
                    Dim s = Settings().imageviewer_size_save
                    Assert.True(s Is Nothing OrElse s.Count = 0)
                    Dim h = Shown(New frmImageViewer(Pic(300, 200), 0))
                    ' After the reset, the viewer opens at its 800x600 client size instead of the
                    ' saved bounds.
                    Assert.Equal(New Size(800, 600), h.ClientSize)
                    h.Close()
                Finally
                    ' Clearing the saved layout in Finally stops a failed run from leaving bounds
                    ' that later viewers would pick up.
                    Dim s = Settings()
                    s.imageviewer_size_save = Nothing : s.Save()
                End Try
            End Sub)
    End Sub

    <Fact>
    Sub J27_TheMultiImageFormOpensOneChildPerImageTwoPerRow()
        Run(Sub()
                Dim m = Shown(New frmImageViewer_MDI({Pic(10, 10), Pic(20, 20), Pic(30, 30)}))
                ' Sorting by Top*10000 + Left orders the children row by row, left to right.
                Dim kids = m.MdiChildren.OfType(Of frmImageViewer).OrderBy(Function(k) k.Top * 10000 + k.Left).ToArray
                Assert.Equal(3, kids.Length)
                ' CInt rounds each half of the client size to the nearest whole number, with ties
                ' going to the even value; each child is exactly that size.
                Dim w = CInt(m.ClientSize.Width / 2), h = CInt(m.ClientSize.Height / 2)
                Assert.Equal({New Point(0, 0), New Point(w, 0), New Point(0, h)}, kids.Select(Function(k) k.Location))
                Assert.True(kids.All(Function(k) k.Size = New Size(w, h)))
                ' The widths show that the children keep the images in the order they were passed.
                Assert.Equal({10, 20, 30}, kids.Select(Function(k) k.pic.Image.Width))
                m.Close()
            End Sub)
    End Sub
End Class
