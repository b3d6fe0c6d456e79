Imports DevComponents.DotNetBar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreenShotControl
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Dim InputMap9 As FarPoint.Win.Spread.InputMap
        Dim InputMap10 As FarPoint.Win.Spread.InputMap
        Dim celData1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreenShotControl))
        Dim celData3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim celData6 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Me.btnScreenShot = New DevComponents.DotNetBar.ButtonX()
        Me.flpnlTop = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSet = New DevComponents.DotNetBar.ButtonX()
        Me.btnSettingView = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.uOptoList = New cspControls.userOptometryList()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.dtiYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtChart = New cspControls.txtChartH()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.icList = New cspControls.ImageCheckList()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnClearImage = New DevComponents.DotNetBar.ButtonX()
        Me.btnKindSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnKindSetting = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbKind = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.btnHistorySave = New DevComponents.DotNetBar.ButtonX()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        Me.dateHeymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dateHsymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.sprHis = New FarPoint.Win.Spread.FpSpread(CType(23, FarPoint.Win.Spread.LegacyBehaviors))
        Me.sprHis_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.pnlTopLine = New System.Windows.Forms.Panel()
        Me.pnlLineBottom = New System.Windows.Forms.Panel()
        Me.pnlLineLeft = New System.Windows.Forms.Panel()
        Me.pnlLineRight = New System.Windows.Forms.Panel()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.btnView = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Tool선택 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tool취소 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tool전체선택 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tool전체취소 = New System.Windows.Forms.ToolStripMenuItem()
        InputMap9 = New FarPoint.Win.Spread.InputMap()
        InputMap10 = New FarPoint.Win.Spread.InputMap()
        Me.flpnlTop.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtiYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        CType(Me.dateHeymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateHsymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHis_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.cms.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnScreenShot
        '
        Me.btnScreenShot.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnScreenShot.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnScreenShot.Location = New System.Drawing.Point(3, 3)
        Me.btnScreenShot.Name = "btnScreenShot"
        Me.btnScreenShot.Size = New System.Drawing.Size(32, 29)
        Me.btnScreenShot.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnScreenShot.Symbol = ChrW(&HF083)
        Me.btnScreenShot.SymbolColor = System.Drawing.Color.Green
        Me.btnScreenShot.TabIndex = 0
        '
        'flpnlTop
        '
        Me.flpnlTop.Controls.Add(Me.btnScreenShot)
        Me.flpnlTop.Controls.Add(Me.btnSet)
        Me.flpnlTop.Controls.Add(Me.btnSettingView)
        Me.flpnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.flpnlTop.Location = New System.Drawing.Point(3, 25)
        Me.flpnlTop.Name = "flpnlTop"
        Me.flpnlTop.Size = New System.Drawing.Size(1042, 32)
        Me.flpnlTop.TabIndex = 5
        '
        'btnSet
        '
        Me.btnSet.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSet.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnSet.Location = New System.Drawing.Point(41, 3)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(32, 29)
        Me.btnSet.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSet.Symbol = ChrW(&HF0B2)
        Me.btnSet.TabIndex = 6
        '
        'btnSettingView
        '
        Me.btnSettingView.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSettingView.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnSettingView.Location = New System.Drawing.Point(79, 3)
        Me.btnSettingView.Name = "btnSettingView"
        Me.btnSettingView.Size = New System.Drawing.Size(32, 29)
        Me.btnSettingView.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSettingView.Symbol = ChrW(&HF108)
        Me.btnSettingView.TabIndex = 1
        Me.btnSettingView.TextColor = System.Drawing.Color.Red
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.uOptoList)
        Me.PanelEx1.Controls.Add(Me.Splitter2)
        Me.PanelEx1.Controls.Add(Me.Panel2)
        Me.PanelEx1.Controls.Add(Me.Splitter1)
        Me.PanelEx1.Controls.Add(Me.Panel3)
        Me.PanelEx1.Controls.Add(Me.Panel1)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelEx1.Location = New System.Drawing.Point(3, 57)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(606, 733)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 25
        '
        'uOptoList
        '
        Me.uOptoList.BackColor = System.Drawing.Color.LightSteelBlue
        Me.uOptoList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uOptoList.Location = New System.Drawing.Point(0, 385)
        Me.uOptoList.Name = "uOptoList"
        Me.uOptoList.ShowContextMenu = False
        Me.uOptoList.Size = New System.Drawing.Size(606, 348)
        Me.uOptoList.TabIndex = 19
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 383)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(606, 2)
        Me.Splitter2.TabIndex = 18
        Me.Splitter2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblInfo)
        Me.Panel2.Controls.Add(Me.LabelX2)
        Me.Panel2.Controls.Add(Me.dtiYmd)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtChart)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 330)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(606, 53)
        Me.Panel2.TabIndex = 17
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.Green
        Me.lblInfo.Location = New System.Drawing.Point(160, 8)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(45, 12)
        Me.lblInfo.TabIndex = 7
        Me.lblInfo.Text = "lblInfo"
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX2.Location = New System.Drawing.Point(0, 0)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.PaddingTop = 3
        Me.LabelX2.Size = New System.Drawing.Size(604, 21)
        Me.LabelX2.Symbol = ChrW(&HF006)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 5
        Me.LabelX2.Text = "환자 정보"
        '
        'dtiYmd
        '
        Me.dtiYmd.AllowEmptyState = False
        '
        '
        '
        Me.dtiYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiYmd.ButtonDropDown.Visible = True
        Me.dtiYmd.IsPopupCalendarOpen = False
        Me.dtiYmd.Location = New System.Drawing.Point(38, 26)
        '
        '
        '
        Me.dtiYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtiYmd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiYmd.MonthCalendar.DisplayMonth = New Date(2021, 3, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtiYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtiYmd.Name = "dtiYmd"
        Me.dtiYmd.Size = New System.Drawing.Size(113, 21)
        Me.dtiYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtiYmd.TabIndex = 0
        Me.dtiYmd.Value = New Date(2021, 3, 5, 16, 28, 34, 139)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "일자"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(160, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "차트"
        '
        'txtChart
        '
        '
        '
        '
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.ButtonCustom.Symbol = ChrW(&HF00D)
        Me.txtChart.ButtonCustom.Visible = True
        Me.txtChart.ButtonCustom2.Symbol = ChrW(&HF002)
        Me.txtChart.ButtonCustom2.Visible = True
        Me.txtChart.Location = New System.Drawing.Point(192, 26)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.ShowSuname = False
        Me.txtChart.Size = New System.Drawing.Size(160, 21)
        Me.txtChart.TabIndex = 1
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 328)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(606, 2)
        Me.Splitter1.TabIndex = 16
        Me.Splitter1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.icList)
        Me.Panel3.Controls.Add(Me.LabelX1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 27)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(606, 301)
        Me.Panel3.TabIndex = 15
        '
        'icList
        '
        Me.icList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.icList.BackColor = System.Drawing.Color.White
        Me.icList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icList.HeightOfItem = 140
        Me.icList.Location = New System.Drawing.Point(-4, 23)
        Me.icList.Name = "icList"
        Me.icList.Size = New System.Drawing.Size(598, 277)
        Me.icList.TabIndex = 4
        Me.icList.WidthOfItem = 180
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX1.Location = New System.Drawing.Point(0, 0)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.PaddingTop = 3
        Me.LabelX1.Size = New System.Drawing.Size(604, 21)
        Me.LabelX1.Symbol = ChrW(&HF006)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 3
        Me.LabelX1.Text = "스크린샷 화면"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClearImage)
        Me.Panel1.Controls.Add(Me.btnKindSave)
        Me.Panel1.Controls.Add(Me.btnKindSetting)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmbKind)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(606, 27)
        Me.Panel1.TabIndex = 0
        '
        'btnClearImage
        '
        Me.btnClearImage.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnClearImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearImage.BackColor = System.Drawing.Color.Violet
        Me.btnClearImage.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnClearImage.Location = New System.Drawing.Point(549, 2)
        Me.btnClearImage.Name = "btnClearImage"
        Me.btnClearImage.Size = New System.Drawing.Size(54, 23)
        Me.btnClearImage.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnClearImage.TabIndex = 6
        Me.btnClearImage.Text = "취소(&C)"
        Me.btnClearImage.TextColor = System.Drawing.Color.White
        '
        'btnKindSave
        '
        Me.btnKindSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnKindSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnKindSave.Location = New System.Drawing.Point(158, 5)
        Me.btnKindSave.Name = "btnKindSave"
        Me.btnKindSave.Size = New System.Drawing.Size(29, 21)
        Me.btnKindSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnKindSave.Symbol = ChrW(&HF02C)
        Me.btnKindSave.SymbolSize = 12.0!
        Me.btnKindSave.TabIndex = 7
        '
        'btnKindSetting
        '
        Me.btnKindSetting.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnKindSetting.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnKindSetting.Location = New System.Drawing.Point(190, 5)
        Me.btnKindSetting.Name = "btnKindSetting"
        Me.btnKindSetting.Size = New System.Drawing.Size(29, 21)
        Me.btnKindSetting.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnKindSetting.Symbol = ChrW(&HF013)
        Me.btnKindSetting.SymbolSize = 12.0!
        Me.btnKindSetting.TabIndex = 6
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.Green
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnSave.Location = New System.Drawing.Point(467, 2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(79, 23)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "저장(&S)"
        Me.btnSave.TextColor = System.Drawing.Color.White
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "종류"
        '
        'cmbKind
        '
        Me.cmbKind.DisplayMember = "Text"
        Me.cmbKind.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKind.FormattingEnabled = True
        Me.cmbKind.ItemHeight = 16
        Me.cmbKind.Location = New System.Drawing.Point(41, 3)
        Me.cmbKind.Name = "cmbKind"
        Me.cmbKind.Size = New System.Drawing.Size(113, 22)
        Me.cmbKind.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbKind.TabIndex = 4
        '
        'Splitter3
        '
        Me.Splitter3.Location = New System.Drawing.Point(609, 57)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(2, 733)
        Me.Splitter3.TabIndex = 26
        Me.Splitter3.TabStop = False
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.btnHistorySave)
        Me.PanelEx2.Controls.Add(Me.btnSearch)
        Me.PanelEx2.Controls.Add(Me.dateHeymd)
        Me.PanelEx2.Controls.Add(Me.dateHsymd)
        Me.PanelEx2.Controls.Add(Me.sprHis)
        Me.PanelEx2.Controls.Add(Me.LabelX3)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx2.Location = New System.Drawing.Point(611, 57)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(434, 733)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 34
        Me.PanelEx2.Text = "PanelEx2"
        '
        'btnHistorySave
        '
        Me.btnHistorySave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnHistorySave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHistorySave.BackColor = System.Drawing.Color.DodgerBlue
        Me.btnHistorySave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnHistorySave.Location = New System.Drawing.Point(335, 2)
        Me.btnHistorySave.Name = "btnHistorySave"
        Me.btnHistorySave.Size = New System.Drawing.Size(96, 23)
        Me.btnHistorySave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnHistorySave.TabIndex = 12
        Me.btnHistorySave.Text = "다운로드"
        Me.btnHistorySave.TextColor = System.Drawing.Color.White
        '
        'btnSearch
        '
        Me.btnSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnSearch.Location = New System.Drawing.Point(300, 4)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(29, 21)
        Me.btnSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSearch.Symbol = ChrW(&HF002)
        Me.btnSearch.SymbolSize = 12.0!
        Me.btnSearch.TabIndex = 11
        '
        'dateHeymd
        '
        Me.dateHeymd.AllowEmptyState = False
        '
        '
        '
        Me.dateHeymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dateHeymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateHeymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dateHeymd.ButtonDropDown.Visible = True
        Me.dateHeymd.IsPopupCalendarOpen = False
        Me.dateHeymd.Location = New System.Drawing.Point(186, 3)
        '
        '
        '
        Me.dateHeymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateHeymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dateHeymd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dateHeymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.dateHeymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dateHeymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.dateHeymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dateHeymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
        Me.dateHeymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dateHeymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateHeymd.MonthCalendar.DisplayMonth = New Date(2021, 3, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dateHeymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dateHeymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dateHeymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dateHeymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateHeymd.MonthCalendar.TodayButtonVisible = True
        Me.dateHeymd.Name = "dateHeymd"
        Me.dateHeymd.Size = New System.Drawing.Size(113, 21)
        Me.dateHeymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dateHeymd.TabIndex = 10
        Me.dateHeymd.Value = New Date(2021, 3, 5, 16, 28, 34, 139)
        '
        'dateHsymd
        '
        Me.dateHsymd.AllowEmptyState = False
        '
        '
        '
        Me.dateHsymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dateHsymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateHsymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dateHsymd.ButtonDropDown.Visible = True
        Me.dateHsymd.IsPopupCalendarOpen = False
        Me.dateHsymd.Location = New System.Drawing.Point(71, 3)
        '
        '
        '
        Me.dateHsymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateHsymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dateHsymd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dateHsymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.dateHsymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dateHsymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.dateHsymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dateHsymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
        Me.dateHsymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dateHsymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateHsymd.MonthCalendar.DisplayMonth = New Date(2021, 3, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dateHsymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dateHsymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dateHsymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dateHsymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateHsymd.MonthCalendar.TodayButtonVisible = True
        Me.dateHsymd.Name = "dateHsymd"
        Me.dateHsymd.Size = New System.Drawing.Size(113, 21)
        Me.dateHsymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dateHsymd.TabIndex = 9
        Me.dateHsymd.Value = New Date(2021, 3, 5, 16, 28, 34, 139)
        '
        'sprHis
        '
        Me.sprHis.AccessibleDescription = "sprHis, Sheet1, Row 0, Column 0"
        Me.sprHis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprHis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprHis.Location = New System.Drawing.Point(0, 27)
        Me.sprHis.Name = "sprHis"
        Me.sprHis.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprHis_Sheet1})
        Me.sprHis.Size = New System.Drawing.Size(434, 706)
        Me.sprHis.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprHis.TabIndex = 8
        Me.sprHis.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        InputMap9.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.V, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.RotateReference)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.SelectRow)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        InputMap9.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearSelectedCellsData)
        Me.sprHis.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap9)
        InputMap10.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.CSEStopEditing)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Oemplus, System.Windows.Forms.Keys.Alt), "AutoSum")
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.RotateReference)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap10.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.sprHis.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap10)
        '
        'sprHis_Sheet1
        '
        Me.sprHis_Sheet1.Reset()
        Me.sprHis_Sheet1.SheetName = "Sheet1"
        '
        'Formulas and custom names must be loaded with R1C1 reference style
        '
        Me.sprHis_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprHis_Sheet1.ColumnCount = 4
        Me.sprHis_Sheet1.RowCount = 1
        Me.sprHis_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprHis_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprHis_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprHis_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprHis_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprHis_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprHis_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprHis_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprHis_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "일자"
        Me.sprHis_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "종류"
        Me.sprHis_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "이미지"
        Me.sprHis_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprHis_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprHis_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprHis_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        celData1.Picture.False = CType(resources.GetObject("resource.False"), System.Drawing.Image)
        celData1.Picture.FalseDisabled = CType(resources.GetObject("resource.FalseDisabled"), System.Drawing.Image)
        celData1.Picture.FalsePressed = CType(resources.GetObject("resource.FalsePressed"), System.Drawing.Image)
        celData1.Picture.Indeterminate = CType(resources.GetObject("resource.Indeterminate"), System.Drawing.Image)
        celData1.Picture.IndeterminateDisabled = CType(resources.GetObject("resource.IndeterminateDisabled"), System.Drawing.Image)
        celData1.Picture.IndeterminatePressed = CType(resources.GetObject("resource.IndeterminatePressed"), System.Drawing.Image)
        celData1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        celData1.Picture.TrueDisabled = CType(resources.GetObject("resource.TrueDisabled"), System.Drawing.Image)
        celData1.Picture.TruePressed = CType(resources.GetObject("resource.TruePressed"), System.Drawing.Image)
        Me.sprHis_Sheet1.Columns.Get(0).CellType = celData1
        Me.sprHis_Sheet1.Columns.Get(0).Label = "C"
        Me.sprHis_Sheet1.Columns.Get(0).Tag = "C"
        Me.sprHis_Sheet1.Columns.Get(0).Width = 19.0!
        Me.sprHis_Sheet1.Columns.Get(1).CellType = celData3
        Me.sprHis_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHis_Sheet1.Columns.Get(1).Label = "일자"
        Me.sprHis_Sheet1.Columns.Get(1).Locked = True
        Me.sprHis_Sheet1.Columns.Get(1).Tag = "일자"
        Me.sprHis_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHis_Sheet1.Columns.Get(1).Width = 78.0!
        Me.sprHis_Sheet1.Columns.Get(2).Label = "종류"
        Me.sprHis_Sheet1.Columns.Get(2).Tag = "종류"
        Me.sprHis_Sheet1.Columns.Get(2).Width = 109.0!
        celData6.Style = FarPoint.Win.RenderStyle.Normal
        celData6.TransparencyColor = System.Drawing.Color.Empty
        celData6.TransparencyTolerance = 0
        Me.sprHis_Sheet1.Columns.Get(3).CellType = celData6
        Me.sprHis_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHis_Sheet1.Columns.Get(3).Label = "이미지"
        Me.sprHis_Sheet1.Columns.Get(3).Locked = True
        Me.sprHis_Sheet1.Columns.Get(3).Tag = "이미지"
        Me.sprHis_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHis_Sheet1.Columns.Get(3).Width = 153.0!
        Me.sprHis_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_Sheet1.DefaultStyle.Locked = False
        Me.sprHis_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprHis_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprHis_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprHis_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprHis_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprHis_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprHis_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprHis_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprHis_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.Protect = True
        Me.sprHis_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprHis_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprHis_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprHis_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprHis_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_Sheet1.SheetCornerStyle.Locked = False
        Me.sprHis_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprHis_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprHis_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprHis_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LabelX3
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX3.Location = New System.Drawing.Point(0, 0)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.PaddingTop = 3
        Me.LabelX3.Size = New System.Drawing.Size(434, 27)
        Me.LabelX3.Symbol = ChrW(&HF006)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 7
        Me.LabelX3.Text = "과거력"
        '
        'pnlTopLine
        '
        Me.pnlTopLine.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlTopLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTopLine.Location = New System.Drawing.Point(3, 0)
        Me.pnlTopLine.Name = "pnlTopLine"
        Me.pnlTopLine.Size = New System.Drawing.Size(1042, 3)
        Me.pnlTopLine.TabIndex = 9
        '
        'pnlLineBottom
        '
        Me.pnlLineBottom.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlLineBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlLineBottom.Location = New System.Drawing.Point(3, 790)
        Me.pnlLineBottom.Name = "pnlLineBottom"
        Me.pnlLineBottom.Size = New System.Drawing.Size(1042, 3)
        Me.pnlLineBottom.TabIndex = 10
        '
        'pnlLineLeft
        '
        Me.pnlLineLeft.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlLineLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLineLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLineLeft.Name = "pnlLineLeft"
        Me.pnlLineLeft.Size = New System.Drawing.Size(3, 793)
        Me.pnlLineLeft.TabIndex = 10
        '
        'pnlLineRight
        '
        Me.pnlLineRight.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlLineRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlLineRight.Location = New System.Drawing.Point(1045, 0)
        Me.pnlLineRight.Name = "pnlLineRight"
        Me.pnlLineRight.Size = New System.Drawing.Size(3, 793)
        Me.pnlLineRight.TabIndex = 11
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.SystemColors.HotTrack
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Controls.Add(Me.btnView)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(3, 3)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1042, 22)
        Me.pnlTop.TabIndex = 9
        '
        'lblTitle
        '
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitle.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(154, 22)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "스크린샷 관리프로그램"
        '
        'btnView
        '
        Me.btnView.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnView.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnView.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnView.Location = New System.Drawing.Point(974, 0)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(34, 22)
        Me.btnView.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnView.Symbol = ChrW(&HF06E)
        Me.btnView.TabIndex = 2
        Me.btnView.TextColor = System.Drawing.Color.White
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(1008, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(34, 22)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF00D)
        Me.btnExit.TabIndex = 1
        Me.btnExit.TextColor = System.Drawing.Color.White
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tool선택, Me.Tool취소, Me.Tool전체선택, Me.Tool전체취소})
        Me.cms.Name = "cms"
        Me.cms.Size = New System.Drawing.Size(123, 92)
        '
        'Tool선택
        '
        Me.Tool선택.Name = "Tool선택"
        Me.Tool선택.Size = New System.Drawing.Size(122, 22)
        Me.Tool선택.Text = "선택"
        '
        'Tool취소
        '
        Me.Tool취소.Name = "Tool취소"
        Me.Tool취소.Size = New System.Drawing.Size(122, 22)
        Me.Tool취소.Text = "취소"
        '
        'Tool전체선택
        '
        Me.Tool전체선택.Name = "Tool전체선택"
        Me.Tool전체선택.Size = New System.Drawing.Size(122, 22)
        Me.Tool전체선택.Text = "전체선택"
        '
        'Tool전체취소
        '
        Me.Tool전체취소.Name = "Tool전체취소"
        Me.Tool전체취소.Size = New System.Drawing.Size(122, 22)
        Me.Tool전체취소.Text = "전체취소"
        '
        'frmScreenShotControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1048, 793)
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.Splitter3)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.flpnlTop)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlTopLine)
        Me.Controls.Add(Me.pnlLineBottom)
        Me.Controls.Add(Me.pnlLineRight)
        Me.Controls.Add(Me.pnlLineLeft)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScreenShotControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "스크린샷 관리프로그램"
        Me.flpnlTop.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dtiYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelEx2.ResumeLayout(False)
        CType(Me.dateHeymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateHsymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHis_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.cms.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnScreenShot As ButtonX
    Friend WithEvents flpnlTop As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnSet As ButtonX
    Friend WithEvents btnSettingView As ButtonX
    Friend WithEvents PanelEx1 As PanelEx
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LabelX1 As LabelX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnKindSetting As ButtonX
    Friend WithEvents btnSave As ButtonX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbKind As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelX2 As LabelX
    Friend WithEvents dtiYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtChart As cspControls.txtChartH
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents PanelEx2 As PanelEx
    Friend WithEvents sprHis As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprHis_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LabelX3 As LabelX
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents pnlTopLine As System.Windows.Forms.Panel
    Friend WithEvents pnlLineBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlLineRight As System.Windows.Forms.Panel
    Friend WithEvents pnlLineLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnView As ButtonX
    Friend WithEvents btnExit As ButtonX
    Friend WithEvents lblTitle As LabelX
    Friend WithEvents btnKindSave As ButtonX
    Friend WithEvents uOptoList As cspControls.userOptometryList
    Friend WithEvents Timer1 As Timer
    Friend WithEvents icList As cspControls.ImageCheckList
    Friend WithEvents btnClearImage As ButtonX
    Friend WithEvents dateHsymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents btnHistorySave As ButtonX
    Friend WithEvents btnSearch As ButtonX
    Friend WithEvents dateHeymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents cms As ContextMenuStrip
    Friend WithEvents Tool선택 As ToolStripMenuItem
    Friend WithEvents Tool취소 As ToolStripMenuItem
    Friend WithEvents Tool전체선택 As ToolStripMenuItem
    Friend WithEvents Tool전체취소 As ToolStripMenuItem
End Class
