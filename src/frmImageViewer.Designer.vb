<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImageViewer
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImageViewer))
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarDefault")
        Dim FilterBarCellType1 As FarPoint.Win.Spread.CellType.FilterBarCellType = New FarPoint.Win.Spread.CellType.FilterBarCellType()
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim SpreadSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin()
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarDefault")
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim StatusBarSkin1 As FarPoint.Win.Spread.StatusBarSkin = New FarPoint.Win.Spread.StatusBarSkin()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ImageCellType1 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnPrevImage = New DevComponents.DotNetBar.ButtonX()
        Me.btnNextImage = New DevComponents.DotNetBar.ButtonX()
        Me.btnScaleUp = New DevComponents.DotNetBar.ButtonX()
        Me.btnScaleDown = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.iiScale = New DevComponents.Editors.IntegerInput()
        Me.btnLeft = New DevComponents.DotNetBar.ButtonX()
        Me.btnRight = New DevComponents.DotNetBar.ButtonX()
        Me.btnMDI = New DevComponents.DotNetBar.ButtonX()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnPicPen = New DevComponents.DotNetBar.ButtonX()
        Me.btnPicLine = New DevComponents.DotNetBar.ButtonX()
        Me.btnPicCircle = New DevComponents.DotNetBar.ButtonX()
        Me.btnPicSquare = New DevComponents.DotNetBar.ButtonX()
        Me.iiPicWidth = New DevComponents.Editors.IntegerInput()
        Me.cpPic = New DevComponents.DotNetBar.ColorPickerButton()
        Me.btnPicPrevImage = New DevComponents.DotNetBar.ButtonX()
        Me.btnPicNextImage = New DevComponents.DotNetBar.ButtonX()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.btn화면저장 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn화면초기화 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.btn일괄저장 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.pnl = New System.Windows.Forms.Panel()
        Me.pic = New System.Windows.Forms.PictureBox()
        Me.splitList = New System.Windows.Forms.Splitter()
        Me.sprImages = New FarPoint.Win.Spread.FpSpread()
        Me.sprImages_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ctms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.기본색상으로설정ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctmsSpread = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Tool일괄저장 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlTop.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.iiScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel3.SuspendLayout()
        CType(Me.iiPicWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.pnl.SuspendLayout()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImages_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctms.SuspendLayout()
        Me.ctmsSpread.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlTop.Controls.Add(Me.FlowLayoutPanel2)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1176, 31)
        Me.pnlTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnPrevImage)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnNextImage)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnScaleUp)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnScaleDown)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel1)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnLeft)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnRight)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnMDI)
        Me.FlowLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(931, 31)
        Me.FlowLayoutPanel1.TabIndex = 8
        Me.FlowLayoutPanel1.WrapContents = False
        '
        'btnPrevImage
        '
        Me.btnPrevImage.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrevImage.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrevImage.Location = New System.Drawing.Point(5, 3)
        Me.btnPrevImage.Margin = New System.Windows.Forms.Padding(5, 3, 1, 3)
        Me.btnPrevImage.Name = "btnPrevImage"
        Me.btnPrevImage.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnPrevImage.Size = New System.Drawing.Size(23, 25)
        Me.btnPrevImage.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrevImage.Symbol = ChrW(&HF053)
        Me.btnPrevImage.SymbolColor = System.Drawing.Color.Green
        Me.btnPrevImage.SymbolSize = 13.0!
        Me.btnPrevImage.TabIndex = 7
        '
        'btnNextImage
        '
        Me.btnNextImage.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnNextImage.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnNextImage.Location = New System.Drawing.Point(30, 3)
        Me.btnNextImage.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnNextImage.Name = "btnNextImage"
        Me.btnNextImage.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnNextImage.Size = New System.Drawing.Size(23, 25)
        Me.btnNextImage.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnNextImage.Symbol = ChrW(&HF054)
        Me.btnNextImage.SymbolColor = System.Drawing.Color.Green
        Me.btnNextImage.SymbolSize = 13.0!
        Me.btnNextImage.TabIndex = 8
        '
        'btnScaleUp
        '
        Me.btnScaleUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnScaleUp.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnScaleUp.Location = New System.Drawing.Point(55, 3)
        Me.btnScaleUp.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnScaleUp.Name = "btnScaleUp"
        Me.btnScaleUp.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnScaleUp.Size = New System.Drawing.Size(63, 25)
        Me.btnScaleUp.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnScaleUp.Symbol = ChrW(&HF00E)
        Me.btnScaleUp.SymbolSize = 13.0!
        Me.btnScaleUp.TabIndex = 1
        Me.btnScaleUp.Text = "확대"
        '
        'btnScaleDown
        '
        Me.btnScaleDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnScaleDown.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnScaleDown.Location = New System.Drawing.Point(120, 3)
        Me.btnScaleDown.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnScaleDown.Name = "btnScaleDown"
        Me.btnScaleDown.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnScaleDown.Size = New System.Drawing.Size(63, 25)
        Me.btnScaleDown.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnScaleDown.Symbol = ChrW(&HF00E)
        Me.btnScaleDown.SymbolSize = 13.0!
        Me.btnScaleDown.TabIndex = 2
        Me.btnScaleDown.Text = "축소"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.iiScale)
        Me.Panel1.Location = New System.Drawing.Point(185, 3)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(113, 25)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(46, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "% (5~300)"
        '
        'iiScale
        '
        Me.iiScale.AllowEmptyState = False
        '
        '
        '
        Me.iiScale.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiScale.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiScale.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiScale.Location = New System.Drawing.Point(3, 2)
        Me.iiScale.MaxValue = 300
        Me.iiScale.MinValue = 5
        Me.iiScale.Name = "iiScale"
        Me.iiScale.Size = New System.Drawing.Size(40, 21)
        Me.iiScale.TabIndex = 3
        Me.iiScale.Value = 100
        '
        'btnLeft
        '
        Me.btnLeft.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnLeft.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnLeft.Location = New System.Drawing.Point(300, 3)
        Me.btnLeft.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnLeft.Size = New System.Drawing.Size(63, 25)
        Me.btnLeft.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnLeft.Symbol = ChrW(&HF0E2)
        Me.btnLeft.SymbolSize = 13.0!
        Me.btnLeft.TabIndex = 5
        Me.btnLeft.Text = "회전"
        '
        'btnRight
        '
        Me.btnRight.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnRight.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnRight.Location = New System.Drawing.Point(365, 3)
        Me.btnRight.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnRight.Size = New System.Drawing.Size(63, 25)
        Me.btnRight.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnRight.Symbol = ChrW(&HF01E)
        Me.btnRight.SymbolSize = 13.0!
        Me.btnRight.TabIndex = 6
        Me.btnRight.Text = "회전"
        '
        'btnMDI
        '
        Me.btnMDI.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnMDI.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnMDI.Location = New System.Drawing.Point(430, 3)
        Me.btnMDI.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnMDI.Name = "btnMDI"
        Me.btnMDI.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnMDI.Size = New System.Drawing.Size(36, 25)
        Me.btnMDI.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnMDI.Symbol = ChrW(&HF00E)
        Me.btnMDI.SymbolSize = 13.0!
        Me.btnMDI.TabIndex = 9
        Me.btnMDI.TextColor = System.Drawing.Color.Magenta
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.btnPicPen)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnPicLine)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnPicCircle)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnPicSquare)
        Me.FlowLayoutPanel3.Controls.Add(Me.iiPicWidth)
        Me.FlowLayoutPanel3.Controls.Add(Me.cpPic)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnPicPrevImage)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnPicNextImage)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(470, 3)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(257, 25)
        Me.FlowLayoutPanel3.TabIndex = 10
        '
        'btnPicPen
        '
        Me.btnPicPen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPicPen.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPicPen.Location = New System.Drawing.Point(1, 0)
        Me.btnPicPen.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnPicPen.Name = "btnPicPen"
        Me.btnPicPen.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnPicPen.Size = New System.Drawing.Size(23, 25)
        Me.btnPicPen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPicPen.Symbol = ChrW(&HF040)
        Me.btnPicPen.SymbolColor = System.Drawing.Color.CadetBlue
        Me.btnPicPen.SymbolSize = 13.0!
        Me.btnPicPen.TabIndex = 11
        '
        'btnPicLine
        '
        Me.btnPicLine.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPicLine.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPicLine.Location = New System.Drawing.Point(26, 0)
        Me.btnPicLine.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnPicLine.Name = "btnPicLine"
        Me.btnPicLine.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnPicLine.Size = New System.Drawing.Size(23, 25)
        Me.btnPicLine.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPicLine.Symbol = ChrW(&HF068)
        Me.btnPicLine.SymbolColor = System.Drawing.Color.CadetBlue
        Me.btnPicLine.SymbolSize = 13.0!
        Me.btnPicLine.TabIndex = 10
        '
        'btnPicCircle
        '
        Me.btnPicCircle.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPicCircle.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPicCircle.Location = New System.Drawing.Point(51, 0)
        Me.btnPicCircle.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnPicCircle.Name = "btnPicCircle"
        Me.btnPicCircle.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnPicCircle.Size = New System.Drawing.Size(23, 25)
        Me.btnPicCircle.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPicCircle.Symbol = "59446"
        Me.btnPicCircle.SymbolColor = System.Drawing.Color.CadetBlue
        Me.btnPicCircle.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.btnPicCircle.SymbolSize = 13.0!
        Me.btnPicCircle.TabIndex = 15
        '
        'btnPicSquare
        '
        Me.btnPicSquare.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPicSquare.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPicSquare.Location = New System.Drawing.Point(76, 0)
        Me.btnPicSquare.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnPicSquare.Name = "btnPicSquare"
        Me.btnPicSquare.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnPicSquare.Size = New System.Drawing.Size(23, 25)
        Me.btnPicSquare.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPicSquare.Symbol = "59445"
        Me.btnPicSquare.SymbolColor = System.Drawing.Color.CadetBlue
        Me.btnPicSquare.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.btnPicSquare.SymbolSize = 13.0!
        Me.btnPicSquare.TabIndex = 16
        '
        'iiPicWidth
        '
        '
        '
        '
        Me.iiPicWidth.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiPicWidth.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiPicWidth.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiPicWidth.Location = New System.Drawing.Point(101, 2)
        Me.iiPicWidth.Margin = New System.Windows.Forms.Padding(1, 2, 1, 0)
        Me.iiPicWidth.MaxValue = 30
        Me.iiPicWidth.MinValue = 1
        Me.iiPicWidth.Name = "iiPicWidth"
        Me.iiPicWidth.ShowUpDown = True
        Me.iiPicWidth.Size = New System.Drawing.Size(38, 21)
        Me.iiPicWidth.TabIndex = 14
        Me.iiPicWidth.Value = 3
        '
        'cpPic
        '
        Me.cpPic.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cpPic.AutoExpandOnClick = True
        Me.cpPic.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cpPic.Image = CType(resources.GetObject("cpPic.Image"), System.Drawing.Image)
        Me.cpPic.Location = New System.Drawing.Point(141, 1)
        Me.cpPic.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.cpPic.Name = "cpPic"
        Me.cpPic.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.cpPic.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cpPic.Size = New System.Drawing.Size(37, 23)
        Me.cpPic.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cpPic.TabIndex = 13
        Me.cpPic.TextColor = System.Drawing.Color.CadetBlue
        '
        'btnPicPrevImage
        '
        Me.btnPicPrevImage.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPicPrevImage.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPicPrevImage.Location = New System.Drawing.Point(180, 0)
        Me.btnPicPrevImage.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnPicPrevImage.Name = "btnPicPrevImage"
        Me.btnPicPrevImage.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnPicPrevImage.Size = New System.Drawing.Size(23, 25)
        Me.btnPicPrevImage.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPicPrevImage.Symbol = ChrW(&HF053)
        Me.btnPicPrevImage.SymbolColor = System.Drawing.Color.CadetBlue
        Me.btnPicPrevImage.SymbolSize = 13.0!
        Me.btnPicPrevImage.TabIndex = 9
        '
        'btnPicNextImage
        '
        Me.btnPicNextImage.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPicNextImage.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPicNextImage.Location = New System.Drawing.Point(205, 0)
        Me.btnPicNextImage.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnPicNextImage.Name = "btnPicNextImage"
        Me.btnPicNextImage.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnPicNextImage.Size = New System.Drawing.Size(23, 25)
        Me.btnPicNextImage.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPicNextImage.Symbol = ChrW(&HF054)
        Me.btnPicNextImage.SymbolColor = System.Drawing.Color.CadetBlue
        Me.btnPicNextImage.SymbolSize = 13.0!
        Me.btnPicNextImage.TabIndex = 12
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.btnExit)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnPrint)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(931, 0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(245, 31)
        Me.FlowLayoutPanel2.TabIndex = 1
        Me.FlowLayoutPanel2.WrapContents = False
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Location = New System.Drawing.Point(169, 3)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnExit.Size = New System.Drawing.Size(75, 25)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn화면저장, Me.btn화면초기화})
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 13.0!
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "종료"
        '
        'btn화면저장
        '
        Me.btn화면저장.GlobalItem = False
        Me.btn화면저장.Name = "btn화면저장"
        Me.btn화면저장.Text = "화면저장"
        '
        'btn화면초기화
        '
        Me.btn화면초기화.GlobalItem = False
        Me.btn화면초기화.Name = "btn화면초기화"
        Me.btn화면초기화.Text = "화면초기화"
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSave.Location = New System.Drawing.Point(60, 3)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnSave.Size = New System.Drawing.Size(107, 25)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSave.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn일괄저장})
        Me.btnSave.Symbol = ChrW(&HF0C7)
        Me.btnSave.SymbolColor = System.Drawing.Color.Blue
        Me.btnSave.SymbolSize = 13.0!
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "이미지 저장"
        '
        'btn일괄저장
        '
        Me.btn일괄저장.GlobalItem = False
        Me.btn일괄저장.Name = "btn일괄저장"
        Me.btn일괄저장.Text = "일괄저장"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrint.Location = New System.Drawing.Point(-1, 3)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnPrint.Size = New System.Drawing.Size(59, 25)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrint.Symbol = ChrW(&HF0F6)
        Me.btnPrint.SymbolColor = System.Drawing.Color.Green
        Me.btnPrint.SymbolSize = 13.0!
        Me.btnPrint.TabIndex = 8
        Me.btnPrint.Text = "출력"
        '
        'pnl
        '
        Me.pnl.AutoScroll = True
        Me.pnl.Controls.Add(Me.pic)
        Me.pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl.Location = New System.Drawing.Point(0, 31)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(991, 530)
        Me.pnl.TabIndex = 4
        '
        'pic
        '
        Me.pic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic.Location = New System.Drawing.Point(0, 0)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(589, 431)
        Me.pic.TabIndex = 0
        Me.pic.TabStop = False
        '
        'splitList
        '
        Me.splitList.Dock = System.Windows.Forms.DockStyle.Right
        Me.splitList.Location = New System.Drawing.Point(991, 31)
        Me.splitList.Name = "splitList"
        Me.splitList.Size = New System.Drawing.Size(3, 530)
        Me.splitList.TabIndex = 9
        Me.splitList.TabStop = False
        '
        'sprImages
        '
        Me.sprImages.AccessibleDescription = "sprImages, Sheet1, Row 0, Column 0, "
        Me.sprImages.Dock = System.Windows.Forms.DockStyle.Right
        Me.sprImages.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.sprImages.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprImages.HorizontalScrollBar.Name = ""
        Me.sprImages.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprImages.Location = New System.Drawing.Point(994, 31)
        Me.sprImages.Name = "sprImages"
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        FilterBarCellType1.FormatString = ""
        NamedStyle1.CellType = FilterBarCellType1
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.Renderer = FilterBarCellType1
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnHeaderRenderer1.BackColor = System.Drawing.Color.Empty
        ColumnHeaderRenderer1.BackColor2 = System.Drawing.Color.Empty
        ColumnHeaderRenderer1.DarkColor = System.Drawing.Color.Empty
        ColumnHeaderRenderer1.Font = Nothing
        ColumnHeaderRenderer1.ForeColor = System.Drawing.Color.Empty
        ColumnHeaderRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        ColumnHeaderRenderer1.LightColor = System.Drawing.Color.Empty
        ColumnHeaderRenderer1.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer1.TextRotationAngle = 0R
        ColumnHeaderRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        NamedStyle2.Renderer = ColumnHeaderRenderer1
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle3.BackColor = System.Drawing.SystemColors.Control
        NamedStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderRenderer1.BackColor = System.Drawing.Color.Empty
        RowHeaderRenderer1.BackColor2 = System.Drawing.Color.Empty
        RowHeaderRenderer1.DarkColor = System.Drawing.Color.Empty
        RowHeaderRenderer1.Font = Nothing
        RowHeaderRenderer1.ForeColor = System.Drawing.Color.Empty
        RowHeaderRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        RowHeaderRenderer1.LightColor = System.Drawing.Color.Empty
        RowHeaderRenderer1.Name = "RowHeaderRenderer1"
        RowHeaderRenderer1.TextRotationAngle = 0R
        RowHeaderRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        NamedStyle3.Renderer = RowHeaderRenderer1
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.SystemColors.Window
        NamedStyle4.CellType = GeneralCellType1
        NamedStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle4.Renderer = GeneralCellType1
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprImages.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprImages_Sheet1})
        Me.sprImages.Size = New System.Drawing.Size(182, 530)
        SpreadSkin1.ColumnFooterDefaultStyle = NamedStyle2
        SpreadSkin1.ColumnHeaderDefaultStyle = NamedStyle2
        NamedStyle5.BackColor = System.Drawing.SystemColors.Control
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.Renderer = RowHeaderRenderer1
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        SpreadSkin1.CornerDefaultStyle = NamedStyle5
        NamedStyle6.BackColor = System.Drawing.SystemColors.Window
        NamedStyle6.CellType = GeneralCellType1
        NamedStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle6.Renderer = GeneralCellType1
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle6.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        SpreadSkin1.DefaultStyle = NamedStyle6
        NamedStyle7.BackColor = System.Drawing.SystemColors.Control
        NamedStyle7.CellType = FilterBarCellType1
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.Renderer = FilterBarCellType1
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        SpreadSkin1.FilterBarDefaultStyle = NamedStyle7
        SpreadSkin1.FilterBarHeaderDefaultStyle = NamedStyle5
        SpreadSkin1.FocusRenderer = DefaultFocusIndicatorRenderer1
        SpreadSkin1.Name = "굴림"
        SpreadSkin1.RowHeaderDefaultStyle = NamedStyle5
        SpreadSkin1.ScrollBarRenderer = DefaultScrollBarRenderer2
        SpreadSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer()
        StatusBarSkin1.BackColor = System.Drawing.SystemColors.Control
        StatusBarSkin1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        StatusBarSkin1.ForeColor = System.Drawing.SystemColors.ControlText
        StatusBarSkin1.Name = "Classic"
        StatusBarSkin1.ZoomButtonHoverColor = System.Drawing.SystemColors.ButtonHighlight
        StatusBarSkin1.ZoomSliderColor = System.Drawing.SystemColors.ControlDarkDark
        StatusBarSkin1.ZoomSliderHoverColor = System.Drawing.SystemColors.ControlDark
        StatusBarSkin1.ZoomSliderTrackColor = System.Drawing.SystemColors.ControlDarkDark
        SpreadSkin1.StatusBarSkin = StatusBarSkin1
        Me.sprImages.Skin = SpreadSkin1
        Me.sprImages.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4})
        Me.sprImages.TabIndex = 8
        Me.sprImages.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprImages_Sheet1
        '
        Me.sprImages_Sheet1.Reset()
        Me.sprImages_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprImages_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprImages_Sheet1.ColumnCount = 2
        Me.sprImages_Sheet1.RowCount = 1
        Me.sprImages_Sheet1.RowHeader.ColumnCount = 0
        Me.sprImages_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprImages_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprImages_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprImages_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprImages_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprImages_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprImages_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprImages_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprImages_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.sprImages_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "이미지 리스트"
        Me.sprImages_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprImages_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprImages_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprImages_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprImages_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprImages_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprImages_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        CheckBoxCellType1.Picture.False = CType(resources.GetObject("resource.False"), System.Drawing.Image)
        CheckBoxCellType1.Picture.FalseDisabled = CType(resources.GetObject("resource.FalseDisabled"), System.Drawing.Image)
        CheckBoxCellType1.Picture.FalsePressed = CType(resources.GetObject("resource.FalsePressed"), System.Drawing.Image)
        CheckBoxCellType1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        CheckBoxCellType1.Picture.TrueDisabled = CType(resources.GetObject("resource.TrueDisabled"), System.Drawing.Image)
        CheckBoxCellType1.Picture.TruePressed = CType(resources.GetObject("resource.TruePressed"), System.Drawing.Image)
        Me.sprImages_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprImages_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprImages_Sheet1.Columns.Get(0).Label = " "
        Me.sprImages_Sheet1.Columns.Get(0).Tag = " "
        Me.sprImages_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprImages_Sheet1.Columns.Get(0).Width = 20.0!
        ImageCellType1.Style = FarPoint.Win.RenderStyle.Tile
        ImageCellType1.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType1.TransparencyTolerance = 0
        Me.sprImages_Sheet1.Columns.Get(1).CellType = ImageCellType1
        Me.sprImages_Sheet1.Columns.Get(1).Label = "이미지 리스트"
        Me.sprImages_Sheet1.Columns.Get(1).Tag = "이미지 리스트"
        Me.sprImages_Sheet1.Columns.Get(1).Width = 140.0!
        Me.sprImages_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.DefaultStyle.Locked = False
        Me.sprImages_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprImages_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprImages_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprImages_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.sprImages_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprImages_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprImages_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprImages_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprImages_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.sprImages_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprImages_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprImages_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprImages_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprImages_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprImages_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprImages_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprImages_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprImages_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprImages_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprImages_Sheet1.Rows.Default.Height = 80.0!
        Me.sprImages_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprImages_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprImages_Sheet1.SheetCornerStyle.Locked = False
        Me.sprImages_Sheet1.SheetCornerStyle.Parent = "RowHeaderDefault"
        Me.sprImages_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprImages_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprImages_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ctms
        '
        Me.ctms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.기본색상으로설정ToolStripMenuItem})
        Me.ctms.Name = "ctms"
        Me.ctms.Size = New System.Drawing.Size(175, 26)
        '
        '기본색상으로설정ToolStripMenuItem
        '
        Me.기본색상으로설정ToolStripMenuItem.Name = "기본색상으로설정ToolStripMenuItem"
        Me.기본색상으로설정ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.기본색상으로설정ToolStripMenuItem.Text = "기본색상으로 설정"
        '
        'ctmsSpread
        '
        Me.ctmsSpread.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tool일괄저장})
        Me.ctmsSpread.Name = "ctms"
        Me.ctmsSpread.Size = New System.Drawing.Size(181, 48)
        '
        'Tool일괄저장
        '
        Me.Tool일괄저장.Name = "Tool일괄저장"
        Me.Tool일괄저장.Size = New System.Drawing.Size(180, 22)
        Me.Tool일괄저장.Text = "일괄저장"
        '
        'frmImageViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1176, 561)
        Me.Controls.Add(Me.pnl)
        Me.Controls.Add(Me.splitList)
        Me.Controls.Add(Me.sprImages)
        Me.Controls.Add(Me.pnlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImageViewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "이미지뷰어"
        Me.pnlTop.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.iiScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        CType(Me.iiPicWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.pnl.ResumeLayout(False)
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImages_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctms.ResumeLayout(False)
        Me.ctmsSpread.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents iiScale As DevComponents.Editors.IntegerInput
    Friend WithEvents btnScaleDown As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnScaleUp As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnRight As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnLeft As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnl As System.Windows.Forms.Panel
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnPrevImage As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnNextImage As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pic As System.Windows.Forms.PictureBox
    Friend WithEvents splitList As System.Windows.Forms.Splitter
    Friend WithEvents sprImages As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprImages_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btn화면저장 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn화면초기화 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnMDI As DevComponents.DotNetBar.ButtonX
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    Friend WithEvents btnPicPen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPicLine As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPicPrevImage As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPicNextImage As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cpPic As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents iiPicWidth As DevComponents.Editors.IntegerInput
    Friend WithEvents btnPicCircle As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPicSquare As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 기본색상으로설정ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn일괄저장 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctmsSpread As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Tool일괄저장 As System.Windows.Forms.ToolStripMenuItem
End Class
