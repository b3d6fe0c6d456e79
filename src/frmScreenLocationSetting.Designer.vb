<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreenLocationSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreenLocationSetting))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ii_X = New DevComponents.Editors.IntegerInput()
        Me.ii_Y = New DevComponents.Editors.IntegerInput()
        Me.ii_width = New DevComponents.Editors.IntegerInput()
        Me.ii_height = New DevComponents.Editors.IntegerInput()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnClose = New DevComponents.DotNetBar.ButtonX()
        CType(Me.ii_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ii_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ii_width, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ii_height, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "X :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Y :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Width :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Height :"
        '
        'ii_X
        '
        '
        '
        '
        Me.ii_X.AllowEmptyState = False
        Me.ii_X.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ii_X.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ii_X.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ii_X.Location = New System.Drawing.Point(65, 12)
        Me.ii_X.Name = "ii_X"
        Me.ii_X.ShowUpDown = True
        Me.ii_X.Size = New System.Drawing.Size(75, 21)
        Me.ii_X.TabIndex = 4
        '
        'ii_Y
        '
        '
        '
        '
        Me.ii_Y.AllowEmptyState = False
        Me.ii_Y.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ii_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ii_Y.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ii_Y.Location = New System.Drawing.Point(65, 39)
        Me.ii_Y.Name = "ii_Y"
        Me.ii_Y.ShowUpDown = True
        Me.ii_Y.Size = New System.Drawing.Size(75, 21)
        Me.ii_Y.TabIndex = 5
        '
        'ii_width
        '
        '
        '
        '
        Me.ii_width.AllowEmptyState = False
        Me.ii_width.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ii_width.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ii_width.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ii_width.Location = New System.Drawing.Point(65, 66)
        Me.ii_width.Name = "ii_width"
        Me.ii_width.ShowUpDown = True
        Me.ii_width.Size = New System.Drawing.Size(75, 21)
        Me.ii_width.TabIndex = 6
        '
        'ii_height
        '
        '
        '
        '
        Me.ii_height.AllowEmptyState = False
        Me.ii_height.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ii_height.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ii_height.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ii_height.Location = New System.Drawing.Point(65, 93)
        Me.ii_height.Name = "ii_height"
        Me.ii_height.ShowUpDown = True
        Me.ii_height.Size = New System.Drawing.Size(75, 21)
        Me.ii_height.TabIndex = 7
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnSave.Location = New System.Drawing.Point(23, 120)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 26)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "저장"
        Me.btnSave.TextColor = System.Drawing.Color.White
        '
        'btnClose
        '
        Me.btnClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnClose.BackColor = System.Drawing.Color.Maroon
        Me.btnClose.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnClose.Location = New System.Drawing.Point(83, 120)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 26)
        Me.btnClose.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "닫기"
        Me.btnClose.TextColor = System.Drawing.Color.White
        '
        'frmScreenLocationSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(147, 150)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.ii_height)
        Me.Controls.Add(Me.ii_width)
        Me.Controls.Add(Me.ii_Y)
        Me.Controls.Add(Me.ii_X)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScreenLocationSetting"
        Me.Text = "수동 좌표 설정"
        CType(Me.ii_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ii_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ii_width, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ii_height, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ii_X As DevComponents.Editors.IntegerInput
    Friend WithEvents ii_Y As DevComponents.Editors.IntegerInput
    Friend WithEvents ii_width As DevComponents.Editors.IntegerInput
    Friend WithEvents ii_height As DevComponents.Editors.IntegerInput
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnClose As DevComponents.DotNetBar.ButtonX
End Class
