' Shows one image or an array of images in a viewer that can zoom, rotate, pan and take pen or
' shape annotations, and it can print, save and bulk-export the images. Scale and rotation go
' through CsImageController, and ScaleSet turns its output into the bitmap shown in pic. Drawing
' goes through the PictureBoxDrawController that Load attaches to pic. The array constructor turns
' on the checkbox image grid, the previous and next buttons and a multi-view. On Shown, the
' multi-view embeds one single-image child viewer per image inside pnl. Checked grid rows feed
' printing and bulk saving, and window layout and drawing colour persist in My.Settings.
Imports pelnodexModCommon
Imports System.IO

Public Class frmImageViewer
	Friend mySet As My.MySettings = My.Settings
	''' <summary>
	''' Zoom percentage passed to SetScale. ScaleSet clamps it to 5..300, the mouse wheel moves it
	''' by 5 and the scale buttons move it by 10.
	''' </summary>
	Dim ScaleIdx As Integer = 100
	Private imageController As CsImageController
	Private WithEvents picController As PictureBoxDrawController
	''' <summary>
	''' Source images. The form owns them: FormClosed disposes every one.
	''' </summary>
	Private images() As Image
	''' <summary>
	''' True only when the array constructor built the form. It drives the grid and navigation
	''' visibility, multi-view and print selection.
	''' </summary>
	Private isArray As Boolean
	Private arrIndex As Integer
	''' <summary>
	''' Upper bound for arrIndex, taken from UBound of images at construction.
	''' </summary>
	Private arrMaxIndex As Integer

	''' <summary>
	''' Embedded viewers created by ChildFormsLoad. ChildForm_Visible shows or hides them as a
	''' group.
	''' </summary>
	Private childFormList As New List(Of frmImageViewer)
	Private chart As String
	Private ymd As String
	Private code As String

	''' <summary>
	''' Array mode starts at arrIndex 0. ScaleSet runs here before Load creates picController. Its
	''' picController calls only run once pic already has an image, and this first call is what
	''' assigns one.
	''' </summary>
	Public Sub New(ByVal images() As Image, Optional chart As String = "", Optional ymd As String = "", Optional code As String = "")
		' This call is required by the designer.
		InitializeComponent()
		Me.images = images
		Me.WindowState = FormWindowState.Maximized

		arrMaxIndex = UBound(images)
		imageController = New CsImageController(images(arrIndex))
		ScaleSet()
		Me.chart = chart
		Me.ymd = ymd
		Me.code = code
		Me.isArray = True

		Call ControlsSize_Load(Me, Me.mySet.imageviewer_size_save)
	End Sub
	''' <summary>
	''' Single-image mode. setSettingSize False (used by ChildFormsLoad) skips all sizing. index 1
	''' shows the print button and fits the client area exactly to the image plus the top panel.
	''' </summary>
	Public Sub New(ByVal img As Image, index As Integer, Optional setSettingSize As Boolean = True, Optional chart As String = "", Optional ymd As String = "", Optional code As String = "")
		' This call is required by the designer.
		InitializeComponent()
		ReDim Me.images(0)
		Me.images(0) = img
		imageController = New CsImageController(img)
		ScaleSet()

		If setSettingSize Then
			Dim pnlTopHeight As Integer = Me.ClientRectangle.Top + Me.pnlTop.Height
			Dim width As Integer = img.Width
			Dim height As Integer = img.Height + pnlTopHeight

			Me.btnPrint.Visible = (index = 1)

			If index = 1 Then
				Me.ClientSize = New Size(width, height)
			Else
				' Height already includes the top panel. A 2000x500 image becomes 1280x900, a
				' 600x700 one becomes 800x600, and a 1000x700 one keeps its own size.
				If width > 1280 Or height > 900 Then
					Me.ClientSize = New Size(1280, 900)
				ElseIf width < 800 Or height < 600 Then
					Me.ClientSize = New Size(800, 600)
				Else
					Me.ClientSize = New Size(width, height)
				End If
			End If

			Call ControlsSize_Load(Me, Me.mySet.imageviewer_size_save)
		End If

		Me.chart = chart
		Me.ymd = ymd
		Me.code = code
		Me.isArray = False
	End Sub
	''' <summary>
	''' Hands pic to the draw controller and gives it the first source image. It also applies the
	''' saved default colour and fills the grid.
	''' </summary>
	Private Sub frmImageViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		picController = New PictureBoxDrawController(pic)
		If Not images Is Nothing AndAlso images.Length > 0 Then
			picController.SetImage(images(0))
		End If
		cpPic.SelectedColor = mySet.imageviewer_drawingcolor
		ArrayImageControlsVisible()
		ImageListLoad()
	End Sub
	Private Sub ArrayImageControlsVisible()
		Me.splitList.Visible = Me.isArray
		Me.sprImages.Visible = Me.isArray
		Me.btnPrevImage.Visible = Me.isArray
		Me.btnNextImage.Visible = Me.isArray
		Me.btnMDI.Visible = Me.isArray
		Me.btnSave.ShowSubItems = Me.isArray
	End Sub
	''' <summary>
	''' Adds one row per image with its checkbox checked. The tag is the chart plus a timestamp, and
	''' the image cell holds the Image object itself. Single mode leaves the sheet empty.
	''' </summary>
	Private Sub ImageListLoad()
		Dim sh As FarPoint.Win.Spread.SheetView = Me.sprImages.Sheets(0)

		sh.RowCount = 0

		If isArray Then
			sh.RowCount = images.Length
			For i As Integer = 0 To UBound(images)
				sh.Cells(i, sh.Columns(" ").Index).Value = True
				sh.Cells(i, sh.Columns(" ").Index).Tag = String.Format("{0}_{1}", chart, DateTime.Now.ToString("yyyyMMddHHmmss"))
				sh.Cells(i, sh.Columns("이미지 리스트").Index).Value = images(i)
			Next
		End If
	End Sub
	''' <summary>
	''' Returns the checked rows' Image objects in row order, or an empty array when none is
	''' checked.
	''' </summary>
	Private Function GetImagesFromSpread() As Image()
		Dim sh As FarPoint.Win.Spread.SheetView = Me.sprImages.Sheets(0)
		Dim imgs As New List(Of Image)
		For i As Integer = 0 To sh.RowCount - 1
			If CBool(sh.Cells(i, sh.Columns(" ").Index).Value) Then
				imgs.Add(CType(sh.Cells(i, sh.Columns("이미지 리스트").Index).Value, Image))
			End If
		Next
		Return imgs.ToArray
	End Function
	Private Sub pic_MouseWheel(sender As Object, e As MouseEventArgs) Handles pic.MouseWheel
		If e.Delta > 0 Then
			ScaleIdx += 5
		ElseIf e.Delta < 0 Then
			ScaleIdx -= 5
		End If

		ScaleSet()
	End Sub
	''' <summary>
	''' Clamps the scale, asks the controller for the scaled image and copies it into a new Bitmap.
	''' It disposes pic's previous image and swaps the copy into the draw controller. pic is sized
	''' to at least the panel: with a 800x600 panel and a 400x900 scaled image, pic becomes 800x900
	''' and only the vertical scrollbar is needed.
	''' </summary>
	Private Sub ScaleSet()
		If ScaleIdx >= 300 Then ScaleIdx = 300
		If ScaleIdx <= 5 Then ScaleIdx = 5

		imageController.SetScale(ScaleIdx)

		Dim getImg As Image = imageController.GetImage
		Dim imgWidth As Integer = getImg.Width
		Dim imgHeight As Integer = getImg.Height
		Dim pnlWidth As Integer = Me.pnl.Width
		Dim pnlHeight As Integer = Me.pnl.Height
		Dim myWidth As Integer = imgWidth
		Dim myHeight As Integer = imgHeight

		If imgWidth <= pnlWidth Then
			myWidth = pnlWidth
		End If
		If imgHeight <= pnlHeight Then
			myHeight = pnlHeight
		End If

		Dim bm As New Bitmap(getImg)

		If Not Me.pic.Image Is Nothing Then
			Me.pic.Image.Dispose()
			picController.SetClear()
			picController.SetImage(bm)
		End If

		Me.pic.Size = New System.Drawing.Size(myWidth, myHeight)
		Me.pic.Image = bm

		Me.iiScale.Value = ScaleIdx
	End Sub
	''' <summary>
	''' Left-button press point in pic coordinates, the anchor for drag panning.
	''' </summary>
	Dim svX As Integer = 0
	Dim svY As Integer = 0
	Private Sub pic_MouseDown(sender As Object, e As MouseEventArgs) Handles pic.MouseDown
		If e.Button = Windows.Forms.MouseButtons.Left Then
			svX = e.X
			svY = e.Y
		End If
	End Sub
	''' <summary>
	''' Panning works only when no draw mode is active. AutoScrollPosition reads negative but is set
	''' with positive values, hence the subtraction. At a read value of -100, a drag from X 50 to 30
	''' sets X to 120, scrolling 20 pixels further right.
	''' </summary>
	Private Sub pic_MouseMove(sender As Object, e As MouseEventArgs) Handles pic.MouseMove
		If picController.GetDrawMode = PictureBoxDrawController.DrawMode.None AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
			Dim x As Integer = Me.pnl.AutoScrollPosition.X
			Dim y As Integer = Me.pnl.AutoScrollPosition.Y
			Me.pnl.AutoScrollPosition = New Point((svX - e.X) - x, (svY - e.Y) - y)
		End If
	End Sub

	Private Sub btnScaleUp_Click(sender As Object, e As EventArgs) Handles btnScaleUp.Click
		ScaleIdx += 10

		ScaleSet()
	End Sub
	Private Sub btnScaleDown_Click(sender As Object, e As EventArgs) Handles btnScaleDown.Click
		ScaleIdx -= 10

		ScaleSet()
	End Sub
	''' <summary>
	''' Enter commits the typed value, and ScaleSet clamps it into range.
	''' </summary>
	Private Sub iiScale_KeyDown(sender As Object, e As KeyEventArgs) Handles iiScale.KeyDown
		If e.KeyCode = Keys.Enter Then
			ScaleIdx = iiScale.Value
			ScaleSet()
		End If
	End Sub
	''' <summary>
	''' Rotates inside the controller, then ScaleSet re-renders at the current scale.
	''' </summary>
	Private Sub btnLeft_Click(sender As Object, e As EventArgs) Handles btnLeft.Click
		imageController.SetRotate(CsImageController.Rotate.Left)
		ScaleSet()
	End Sub
	Private Sub btnRight_Click(sender As Object, e As EventArgs) Handles btnRight.Click
		imageController.SetRotate(CsImageController.Rotate.Right)
		ScaleSet()
	End Sub
	Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
		Me.Close()
	End Sub
	Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
		imageController.Save()
	End Sub
	''' <summary>
	''' In array mode the checked grid images are printed. Otherwise the currently rendered image is
	''' printed, carrying the Tag of its source image. The Print object is disposed after Print2.
	''' </summary>
	Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
		If modCommon.Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then
			Return
		End If

		Dim print As Viewer.Print = Nothing
		If isArray Then
			Dim imgs() As Image = GetImagesFromSpread()
			' With nothing checked, the current single image is printed instead.
			If imgs.Length > 0 Then
				print = New Viewer.Print(imgs, chart, ymd, code)
			End If
		End If
		If print Is Nothing Then
			Dim img As Image = imageController.GetImage
			img.Tag = images(arrIndex).Tag
			print = New Viewer.Print(New Image() {img}, chart, ymd, code)
		End If
		print.Print2()
		print.Dispose()
	End Sub
	''' <summary>
	''' After closing, every image passed to a constructor has been disposed, so callers must not
	''' reuse them.
	''' </summary>
	Private Sub frmImageViewer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
		imageController.Dispose()
		ImagesDispose(images)
	End Sub
	Private Sub ImagesDispose(images() As Image)
		If Not images Is Nothing Then
			For i As Integer = 0 To UBound(images)
				If Not images(i) Is Nothing Then
					images(i).Dispose()
				End If
			Next
		End If
	End Sub
	''' <summary>
	''' Clamps the index, so Prev at index 0 stays at 0. Each switch builds a fresh controller from
	''' the source image and renders it at the current ScaleIdx. It then hides any child viewers so
	''' the single view is shown.
	''' </summary>
	Private Sub ArrayImageIndexChange(index As Integer)
		arrIndex = index
		If index < 0 Then arrIndex = 0
		If index > arrMaxIndex Then arrIndex = arrMaxIndex

		imageController.Dispose()
		imageController = New CsImageController(images(arrIndex))
		ScaleSet()

		Me.ChildForm_Visible(False)
	End Sub
	Private Sub btnPrevImage_Click(sender As Object, e As EventArgs) Handles btnPrevImage.Click
		ArrayImageIndexChange(arrIndex - 1)
	End Sub

	Private Sub btnNextImage_Click(sender As Object, e As EventArgs) Handles btnNextImage.Click
		ArrayImageIndexChange(arrIndex + 1)
	End Sub

	''' <summary>
	''' A left click on an image cell switches the main image. Any non-left click in the body opens
	''' the grid context menu.
	''' </summary>
	Private Sub sprImages_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprImages.CellClick
		Dim sh As FarPoint.Win.Spread.SheetView = Me.sprImages.Sheets(0)
		If e.ColumnHeader Then
			If e.Button = Windows.Forms.MouseButtons.Left AndAlso e.Column = sh.Columns(" ").Index Then
				' A header click checks every row when any row is unchecked. When all are checked it
				' unchecks them. On an empty sheet nothing changes.
				ClearSpread(HasUncheckedRow())
			End If
		Else
			If e.Button = Windows.Forms.MouseButtons.Left AndAlso e.Row >= 0 AndAlso Not e.ColumnHeader AndAlso e.Column = sh.Columns("이미지 리스트").Index Then
				Me.ArrayImageIndexChange(e.Row)
			ElseIf e.Button <> Windows.Forms.MouseButtons.Left Then
				Me.ctmsSpread.Show(MousePosition)
			End If
		End If
	End Sub
	''' <summary>
	''' Stores the current control layout in settings and persists it.
	''' </summary>
	Private Sub btn화면저장_Click(sender As Object, e As EventArgs) Handles btn화면저장.Click
		Call ControlsSize_MakeCollection(Me, Me.mySet.imageviewer_size_save)
		mySet.Save()
		modCommon.Msg("화면위치 및 사이즈가 저장되었습니다.", MessageBoxButtons.OK, 1, "")
	End Sub
	''' <summary>
	''' Clears the saved layout. The constructors read it, so the change shows the next time the
	''' form is created.
	''' </summary>
	Private Sub btn화면초기화_Click(sender As Object, e As EventArgs) Handles btn화면초기화.Click
		mySet.imageviewer_size_save = Nothing
		mySet.Save()
		modCommon.Msg("화면위치 및 사이즈가 초기화되었습니다.", MessageBoxButtons.OK, 1, "")
	End Sub
	Private Sub ShowMultipleScreen()
		If Me.isArray Then
			ChildFormsLoad()
		End If
	End Sub
	''' <summary>
	''' Each child fills a quarter of the panel, two per row. With a 1000x800 panel, images 1 to 4
	''' land at (0,0), (500,0), (0,400) and (500,400). TopLevel False lets a child be added to pnl's
	''' controls.
	''' </summary>
	Private Sub ChildFormsLoad()
		Dim ct As Integer = 0
		Dim pagedown As Integer = 0
		Dim xi As Integer = 0
		Dim width As Double = Me.pnl.Width / 2
		Dim height As Double = Me.pnl.Height / 2

		Me.SuspendLayout()
		Me.pic.Visible = False

		For Each img As Image In images
			Dim frm As New frmImageViewer(img, 0, False) With {
				.TopMost = True,
				.StartPosition = FormStartPosition.Manual,
				.Location = New Point(-1000, -1000),
				.ControlBox = False,
				.Text = ""}
			frm.TopLevel = False
			frm.BringToFront()
			frm.Show()
			Me.pnl.Controls.Add(frm)
			ct += 1
			frm.Size = New Size(width, height)
			frm.Left = If(xi = 0, 0, width)
			frm.Top = height * pagedown
			pagedown = ct \ 2
			xi = If(xi = 1, 0, 1)
			Me.childFormList.Add(frm)
		Next

		Me.ResumeLayout()
	End Sub

	Private Sub frmImageViewer_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		ShowMultipleScreen()
	End Sub
	''' <summary>
	''' The toggle shows the children when pic is visible and shows pic when it is not.
	''' </summary>
	Private Sub btnMDI_visible_Click(sender As Object, e As EventArgs) Handles btnMDI.Click
		ChildForm_Visible(Me.pic.Visible)
	End Sub
	''' <summary>
	''' pic and the child viewers are kept mutually exclusive.
	''' </summary>
	Private Sub ChildForm_Visible(visible As Boolean)
		Me.pic.Visible = Not visible

		Me.SuspendLayout()
		Me.childFormList.ForEach(Sub(frm As frmImageViewer) frm.Visible = visible)
		Me.ResumeLayout()
		Me.pnl.VerticalScroll.Value = 0
		Me.pnl.VerticalScroll.Value = 0
	End Sub

	Private Sub btnPen_Click(sender As Object, e As EventArgs) Handles btnPicPen.Click, btnPicLine.Click, btnPicCircle.Click, btnPicSquare.Click
		ButtonCheckedEvent(sender)
	End Sub

	Private Sub btnPicPrevImage_Click(sender As Object, e As EventArgs) Handles btnPicPrevImage.Click
		picController.SetPrevImage()
	End Sub

	Private Sub btnPicNextImage_Click(sender As Object, e As EventArgs) Handles btnPicNextImage.Click
		picController.SetNextImage()
	End Sub
	Public Function GetCheckButtons() As DevComponents.DotNetBar.ButtonX()
		Return {Me.btnPicPen, Me.btnPicLine, Me.btnPicCircle, Me.btnPicSquare}
	End Function
	''' <summary>
	''' The four draw buttons act as a radio group that can be fully cleared. Clicking the checked
	''' one leaves none checked, which gives DrawMode.None and re-enables drag panning.
	''' </summary>
	Public Sub ButtonCheckedEvent(myBtn As DevComponents.DotNetBar.ButtonX)
		myBtn.Checked = Not myBtn.Checked

		For Each btn In GetCheckButtons()
			If btn IsNot myBtn Then
				btn.Checked = False
			End If
		Next

		SetDrawMode()
	End Sub
	''' <summary>
	''' Maps the first checked button to its draw mode by name, or to None when none is checked.
	''' </summary>
	Public Sub SetDrawMode()
		Dim arr() As DevComponents.DotNetBar.ButtonX = GetCheckButtons()
		Dim myIdx As Integer = Array.IndexOf(arr.Select(Function(x) x.Checked).ToArray, True)
		Dim drawMd As PictureBoxDrawController.DrawMode = PictureBoxDrawController.DrawMode.None

		If myIdx > -1 Then
			Select Case arr(myIdx).Name
				Case btnPicPen.Name : drawMd = PictureBoxDrawController.DrawMode.pen
				Case btnPicLine.Name : drawMd = PictureBoxDrawController.DrawMode.line
				Case btnPicCircle.Name : drawMd = PictureBoxDrawController.DrawMode.circle
				Case btnPicSquare.Name : drawMd = PictureBoxDrawController.DrawMode.square
			End Select
		End If

		Me.picController.SetDrawMode(drawMd)
	End Sub
	Private Sub cpPic_SelectedColorChanged(sender As Object, e As EventArgs) Handles cpPic.SelectedColorChanged
		Me.picController.SetColor(Me.cpPic.SelectedColor)
	End Sub
	Private Sub iiPicWidth_ValueChanged(sender As Object, e As EventArgs) Handles iiPicWidth.ValueChanged
		Me.picController.SetPenWidth(Me.iiPicWidth.Value)
	End Sub
	''' <summary>
	''' A right click on the colour picker opens the menu whose item stores the colour as the
	''' default that Load applies.
	''' </summary>
	Private Sub cpPic_MouseUp(sender As Object, e As MouseEventArgs) Handles cpPic.MouseUp
		If e.Button = Windows.Forms.MouseButtons.Right Then
			Me.ctms.Show(Me.cpPic, New Point(0, 0))
		End If
	End Sub
	Private Sub 기본색상으로설정ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 기본색상으로설정ToolStripMenuItem.Click
		Me.mySet.imageviewer_drawingcolor = cpPic.SelectedColor
		Me.mySet.Save()
	End Sub

	Private Sub btn일괄저장_Click(sender As Object, e As EventArgs) Handles btn일괄저장.Click
		BulkSave()
	End Sub

	Private Sub Tool일괄저장_Click(sender As Object, e As EventArgs) Handles Tool일괄저장.Click
		BulkSave()
	End Sub

	''' <summary>
	''' Requires a non-empty sheet and at least one checked row, then asks for a folder. It starts
	''' from the last used folder, or the Desktop. It counts successes and failures and remembers
	''' the chosen folder even when every save failed.
	''' </summary>
	Private Sub BulkSave()
		Dim sh As FarPoint.Win.Spread.SheetView = Me.sprImages.Sheets(0)

		If sh.RowCount = 0 Then
			Msg("저장할 이미지가 없습니다.", MessageBoxButtons.OK, 1, "")
			Exit Sub
		End If

		Dim ischeck As Boolean = False
		For i As Integer = 0 To sh.RowCount - 1
			If sh.Cells(i, sh.Columns(" ").Index).Value = True Then
				ischeck = True
				Exit For
			End If
		Next

		If Not ischeck Then
			Msg("선택된 이미지가 없습니다. 저장할 항목을 체크해주세요.", MessageBoxButtons.OK, 1, "")
			Exit Sub
		End If

		Dim folderDialog As New FolderBrowserDialog()
		folderDialog.Description = "이미지를 저장할 폴더를 선택하세요"
		folderDialog.ShowNewFolderButton = True

		Dim defaultPath = If(String.IsNullOrWhiteSpace(My.Settings.Viewer_Path),
		  Environment.GetFolderPath(Environment.SpecialFolder.Desktop),
		  My.Settings.Viewer_Path) ' 초기 경로 설정

		folderDialog.SelectedPath = defaultPath

		If folderDialog.ShowDialog() = DialogResult.OK Then
			Dim folderPath As String = folderDialog.SelectedPath ' 선택된 폴더 경로
			Dim saveCount As Integer = 0
			Dim failCount As Integer = 0

			' The current time as a yyyyMMddHHmmss number, raised by one after each successful
			' save, so successive images get consecutive file names. A failed save does not
			' advance it.
			Dim stamp = Val(DateTime.Now.ToString("yyyyMMddHHmmss"))

			' A row is saved only when its checkbox is not False and the cell at column 0 carries
			' a String Tag.
			For i As Integer = 0 To sh.RowCount - 1
				' 체크박스가 체크되어 있는지 확인
				If sh.Cells(i, sh.Columns(" ").Index).Value <> False AndAlso TypeOf sh.Cells(i, 0).Tag Is String Then
					Dim img As Image = CType(sh.Cells(i, sh.Columns("이미지 리스트").Index).Value, Image)

					If img IsNot Nothing Then
						Try
							' 파일 이름 생성
							Dim fileName As String = $"{chart}_{stamp}.jpg"

							Dim savePath = Path.Combine(folderPath, fileName)

							img.Save(savePath, System.Drawing.Imaging.ImageFormat.Jpeg)
							saveCount += 1
							stamp += 1
						Catch ex As Exception
							failCount += 1
						End Try
					End If
				End If
			Next

			If saveCount > 0 Then
				Dim addFailCount = If(failCount > 0, vbCrLf & failCount & "개 이미지 저장 실패", "")
				Msg($"{saveCount}개 이미지가 저장되었습니다.{addFailCount}", MessageBoxButtons.OK, 1, "")
			Else
				Msg("이미지 저장에 실패했습니다.", MessageBoxButtons.OK, 1, "")
			End If

			My.Settings.Viewer_Path = folderPath
			My.Settings.Save()
		End If
	End Sub

	''' <summary>
	''' Sets every row's checkbox on the active sheet to the given value.
	''' </summary>
	Private Sub ClearSpread(bool As Boolean)
		Dim sh As FarPoint.Win.Spread.SheetView = Me.sprImages.ActiveSheet
		For i As Integer = 0 To sh.RowCount - 1
			sh.Cells(i, sh.Columns(" ").Index).Value = bool
		Next
	End Sub

	''' <summary>
	''' True at the first unchecked row. False when all are checked or the sheet is empty.
	''' </summary>
	Private Function HasUncheckedRow() As Boolean
		Dim sh As FarPoint.Win.Spread.SheetView = Me.sprImages.ActiveSheet

		For i As Integer = 0 To sh.RowCount - 1
			If CBool(sh.Cells(i, sh.Columns(" ").Index).Value) = False Then
				Return True
			End If
		Next

		Return False
	End Function
End Class
