' Stand-in for DevComponents DotNetBar editors (DevComponents.Editors, DevComponents.Editors.DateTimeAdv): IntegerInput, DateTimeInput.
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Namespace DevComponents.Editors

    ' Settings of an editor's extra button; when tied to a child button, Symbol and Visible show on it.
    Public Class InputButtonSettings
        Private ReadOnly _btn As Control
        Private _symbol As String, _visible As Boolean
        Public Property Shortcut As eShortcut

        Public Sub New(Optional btn As Control = Nothing)
            _btn = btn
        End Sub

        Public Property Symbol As String
            Get
                Return _symbol
            End Get
            Set(value As String)
                _symbol = value
                If _btn IsNot Nothing Then _btn.Text = ButtonX.Glyph(value)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If _btn IsNot Nothing Then _btn.Visible = value
            End Set
        End Property
    End Class

    ' An integer box kept within MinValue..MaxValue; up/down arrows only with ShowUpDown. ValueChanged
    ' is not raised between BeginInit and EndInit; Enter commits the typed text before KeyDown.
    Public Class IntegerInput
        Inherits NumericUpDown
        Implements ISupportInitialize
        Private _init, _showUpDown As Boolean

        ''' <summary>
        ''' AllowEmptyState is only kept. The NumericUpDown underneath always shows a number,
        ''' whereas DotNetBar's IntegerInput can show an empty box when this is set.
        ''' </summary>
        Public Property AllowEmptyState As Boolean = True
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        ''' <summary>
        ''' ButtonFreeText is built without a child button, so setting its Symbol or Visible changes
        ''' nothing on screen, unlike DotNetBar, where it shows the free-text button.
        ''' </summary>
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings

        Public Sub New()
            Minimum = Integer.MinValue : Maximum = Integer.MaxValue
            ShowUpDown = False
        End Sub

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(v As Integer)
                MyBase.Value = Math.Min(Maximum, Math.Max(Minimum, v))
            End Set
        End Property

        Public Property MinValue As Integer
            Get
                Return CInt(Minimum)
            End Get
            Set(v As Integer)
                Minimum = v
            End Set
        End Property

        Public Property MaxValue As Integer
            Get
                Return CInt(Maximum)
            End Get
            Set(v As Integer)
                Maximum = v
            End Set
        End Property

        Public Property ShowUpDown As Boolean
            Get
                Return _showUpDown
            End Get
            Set(v As Boolean)
                _showUpDown = v
                For Each c As Control In Controls
                    If Not TypeOf c Is TextBox Then c.Visible = v
                Next
            End Set
        End Property

        Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True : MyBase.BeginInit()
        End Sub

        Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
            MyBase.EndInit() : _init = False
        End Sub

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            If Not _init Then MyBase.OnValueChanged(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then ValidateEditText()
            MyBase.OnKeyDown(e)
        End Sub
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ' Calendar styling of a DateTimeInput; values are only kept.
    Public Class MonthCalendarSettings
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New ElementStyle
        Public Property CalendarDimensions As Size
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public Property DisplayMonth As Date
    End Class

    ' A short-date picker. Value keeps any Date set (also Date.MinValue, shown as the earliest date
    ' the picker can show); ValueChanged is not raised between BeginInit and EndInit.
    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize
        Private _init, _busy As Boolean
        Private _value As Date

        Public Property AllowEmptyState As Boolean = True
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property ButtonDropDown As New InputButtonSettings
        ''' <summary>
        ''' The drop-down shown is the standard DateTimePicker calendar, so none of these settings
        ''' reach it, unlike DotNetBar's own popup calendar, which they style.
        ''' </summary>
        Public ReadOnly Property MonthCalendar As New MonthCalendarSettings
        Public Property IsPopupCalendarOpen As Boolean
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            Format = DateTimePickerFormat.Short
            _value = MyBase.Value
        End Sub

        Public Shadows Property Value As Date
            Get
                Return _value
            End Get
            Set(v As Date)
                Dim changed As Boolean = v <> _value
                _value = v
                _busy = True
                MyBase.Value = If(v < MinDate, MinDate, If(v > MaxDate, MaxDate, v))
                _busy = False
                If changed AndAlso Not _init Then MyBase.OnValueChanged(EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            If _busy Then Return
            _value = MyBase.Value
            If Not _init Then MyBase.OnValueChanged(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = False
        End Sub
    End Class

End Namespace
