' Stand-in for DevComponents DotNetBar buttons (DevComponents.DotNetBar): ButtonX, BaseItem, ButtonItem, ColorPickerButton.
Namespace DevComponents.DotNetBar

    ' A menu entry of a ButtonX's drop-down part.
    Public Class BaseItem
        Public Property Name As String
        Public Property Text As String
        Public Property GlobalItem As Boolean
        Public Event Click As EventHandler
        Public Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem
    End Class

    ' A button painted by itself: TextColor, a fallback glyph for symbol-only buttons, Checked shown
    ' pressed, and a drop-down part at the right when it has SubItems and ShowSubItems.
    Public Class ButtonX
        Inherits Button
        Private Const DropW As Integer = 14
        Private _checked, _down, _inDrop As Boolean
        Private _tc As Color = Color.Empty
        Private _menu As ContextMenuStrip

        ''' <summary>
        ''' ColorTable, Style, Shape, SymbolSize and SymbolSet are only kept in this stub, and
        ''' OnPaint never reads them, whereas DotNetBar draws the button's colours, shape and symbol
        ''' from them.
        ''' </summary>
        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        Public Property Shape As RoundRectangleShapeDescriptor
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color = Color.Empty
        Public Property SymbolSize As Single
        Public Property SymbolSet As eSymbolSet
        Public Property ShowSubItems As Boolean = True
        Public ReadOnly Property SubItems As New List(Of BaseItem)

        Public Property TextColor As Color
            Get
                Return _tc
            End Get
            Set(value As Color)
                _tc = value : Invalidate()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value : Invalidate()
            End Set
        End Property

        Private ReadOnly Property HasDrop As Boolean
            Get
                Return ShowSubItems AndAlso SubItems.Count > 0
            End Get
        End Property

        ' A plain character for the icon-font code points the forms use; "●" for the rest.
        Friend Shared Function Glyph(sym As String) As String
            ' DotNetBar draws Symbol with its own symbol font, but this stub draws a plain
            ' character instead. Any code not listed here, including an empty Symbol, gives ●.
            Select Case sym
                Case ChrW(&HF053) : Return "◀"
                Case ChrW(&HF054) : Return "▶"
                Case ChrW(&HF00D) : Return "✕"
                Case ChrW(&HF002) : Return "?"
                Case ChrW(&HF00E) : Return "⊕"
                Case ChrW(&HF040) : Return "✎"
                Case ChrW(&HF068) : Return "─"
                Case "59446" : Return "○"
                Case "59445" : Return "□"
                Case ChrW(&HF013) : Return "⚙"
                Case ChrW(&HF083) : Return "◉"
                Case ChrW(&HF0B2) : Return "✥"
                Case ChrW(&HF108) : Return "▭"
                Case ChrW(&HF06E) : Return "◎"
                Case ChrW(&HF02C) : Return "✔"
                Case Else : Return "●"
            End Select
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim back As Color = If(_checked OrElse _down, ControlPaint.Dark(BackColor, 0.05F), BackColor)
            Using b As New SolidBrush(back)
                g.FillRectangle(b, ClientRectangle)
            End Using
            Dim r As New Rectangle(0, 0, Width - If(HasDrop, DropW, 0), Height)
            If HasDrop Then
                Dim x As Integer = r.Right, cy As Integer = Height \ 2
                g.DrawLine(SystemPens.ControlDark, x, 3, x, Height - 4)
                g.FillPolygon(SystemBrushes.ControlText, {New Point(x + 3, cy - 2), New Point(x + 10, cy - 2), New Point(x + 6, cy + 2)})
            End If
            If Image IsNot Nothing Then
                g.DrawImage(Image, 3, (Height - Image.Height) \ 2, Image.Width, Image.Height)
                r = New Rectangle(Image.Width + 3, 0, r.Width - Image.Width - 3, Height)
            End If
            Dim col As Color = If(_tc.IsEmpty, ForeColor, _tc), txt As String = Text
            ' In this stub the symbol is drawn only when Text is empty and there is no Image,
            ' unlike DotNetBar, which can show the symbol beside the text.
            If txt = "" AndAlso Image Is Nothing Then
                txt = Glyph(Symbol)
                If Not SymbolColor.IsEmpty Then col = SymbolColor
            End If
            If Not Enabled Then col = SystemColors.GrayText
            TextRenderer.DrawText(g, txt, Font, r, col, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            ControlPaint.DrawBorder(g, ClientRectangle, If(_checked, Color.DarkOrange, SystemColors.ControlDark), ButtonBorderStyle.Solid)
            If _checked Then g.DrawRectangle(Pens.DarkOrange, 1, 1, Width - 3, Height - 3)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _inDrop = HasDrop AndAlso e.X >= Width - DropW
            _down = e.Button = MouseButtons.Left : Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            _down = False : Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        ' A click on the drop-down part opens the sub items; choosing one raises that item's Click.
        Protected Overrides Sub OnClick(e As EventArgs)
            If Not _inDrop Then
                MyBase.OnClick(e)
                Return
            End If
            _inDrop = False
            If _menu Is Nothing Then _menu = New ContextMenuStrip()
            _menu.Items.Clear()
            For Each it As BaseItem In SubItems
                Dim item As BaseItem = it
                _menu.Items.Add(item.Text, Nothing, Sub() item.RaiseClick())
            Next
            _menu.Show(Me, New Point(0, Height))
        End Sub
    End Class

    ' A left click opens a colour menu that sets SelectedColor; other mouse buttons only raise the
    ' usual mouse events. The colour is painted in SelectedColorImageRectangle (over the Image).
    Public Class ColorPickerButton
        Inherits ButtonX
        Private _color As Color = Color.Empty
        Private _palette As ContextMenuStrip

        ''' <summary>
        ''' AutoExpandOnClick is only kept, and this stub opens the colour menu on every click,
        ''' whereas DotNetBar reads it to decide whether a click opens the popup.
        ''' </summary>
        Public Property AutoExpandOnClick As Boolean
        Public Property SelectedColorImageRectangle As Rectangle
        Public Event SelectedColorChanged As EventHandler

        Public Property SelectedColor As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                If value = _color Then Return
                _color = value : Invalidate()
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If _palette Is Nothing Then
                _palette = New ContextMenuStrip()
                For Each c As Color In {Color.Black, Color.White, Color.Red, Color.Orange, Color.Yellow, Color.Lime, Color.Green, Color.Cyan, Color.Blue, Color.Magenta, Color.Gray}
                    Dim cc As Color = c, bmp As New Bitmap(12, 12)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.Clear(cc) : g.DrawRectangle(Pens.Gray, 0, 0, 11, 11)
                    End Using
                    _palette.Items.Add(cc.Name, bmp, Sub() SelectedColor = cc)
                Next
                _palette.Items.Add("...", Nothing, Sub()
                                                       Using d As New ColorDialog With {.Color = SelectedColor}
                                                           If d.ShowDialog(Me) = DialogResult.OK Then SelectedColor = d.Color
                                                       End Using
                                                   End Sub)
            End If
            _palette.Show(Me, New Point(0, Height))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As Rectangle = SelectedColorImageRectangle
            If Image IsNot Nothing AndAlso Not r.IsEmpty Then
                r.Offset(3, (Height - Image.Height) \ 2)
            Else
                r = New Rectangle(3, Height - 6, Width - 6, 4)
            End If
            Using b As New SolidBrush(_color)
                e.Graphics.FillRectangle(b, r)
            End Using
        End Sub
    End Class

End Namespace
