<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreenShotKindSetting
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
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreenShotKindSetting))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.Spreadsheet = New FarPoint.Win.Spread.FpSpread()
        Me.spr_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnUp = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDown = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelEx1.SuspendLayout()
        CType(Me.Spreadsheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.btnDown)
        Me.PanelEx1.Controls.Add(Me.btnUp)
        Me.PanelEx1.Controls.Add(Me.btnExit)
        Me.PanelEx1.Controls.Add(Me.btnSave)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(182, 59)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.Maroon
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Location = New System.Drawing.Point(125, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(54, 26)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "종료"
        Me.btnExit.TextColor = System.Drawing.Color.White
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.Green
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSave.Location = New System.Drawing.Point(69, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(54, 26)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "저장"
        Me.btnSave.TextColor = System.Drawing.Color.White
        '
        'Spreadsheet
        '
        Me.Spreadsheet.AccessibleDescription = ""
        Me.Spreadsheet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Spreadsheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spreadsheet.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.Spreadsheet.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Spreadsheet.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.Spreadsheet.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.Spreadsheet.Location = New System.Drawing.Point(0, 59)
        Me.Spreadsheet.Name = "spr"
        Me.Spreadsheet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Sheet1})
        Me.Spreadsheet.Size = New System.Drawing.Size(182, 268)
        Me.Spreadsheet.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.Spreadsheet.TabIndex = 4
        Me.Spreadsheet.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.Spreadsheet.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Spreadsheet.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        '
        'spr_Sheet1
        '
        Me.spr_Sheet1.Reset()
        Me.spr_Sheet1.SheetName = "Sheet1"
        '데이터 모델을 설정합니다.
        Me.spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_Sheet1.ColumnCount = 1
        Me.spr_Sheet1.RowCount = 20
        Me.spr_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "종류이름"
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.Columns.Get(0).Label = "종류이름"
        Me.spr_Sheet1.Columns.Get(0).Tag = "종류이름"
        Me.spr_Sheet1.Columns.Get(0).Width = 130.0!
        Me.spr_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.DefaultStyle.Locked = False
        Me.spr_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.spr_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.spr_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.spr_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.spr_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.spr_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.spr_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.spr_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.SheetCornerStyle.Locked = False
        Me.spr_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.spr_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnUp
        '
        Me.btnUp.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnUp.ImageOptions.SvgImage = CType(resources.GetObject("SimpleButton1.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.btnUp.ImageOptions.SvgImageSize = New System.Drawing.Size(20, 20)
        Me.btnUp.Location = New System.Drawing.Point(110, 31)
        Me.btnUp.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.btnUp.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(34, 26)
        Me.btnUp.TabIndex = 8
        '
        'btnDown
        '
        Me.btnDown.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnDown.ImageOptions.SvgImage = CType(resources.GetObject("SimpleButton2.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.btnDown.ImageOptions.SvgImageSize = New System.Drawing.Size(20, 20)
        Me.btnDown.Location = New System.Drawing.Point(145, 31)
        Me.btnDown.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.btnDown.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(34, 26)
        Me.btnDown.TabIndex = 9
        '
        'frmScreenShotKindSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(182, 327)
        Me.Controls.Add(Me.Spreadsheet)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScreenShotKindSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "종류 설정"
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.Spreadsheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Spreadsheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnUp As DevExpress.XtraEditors.SimpleButton
End Class
