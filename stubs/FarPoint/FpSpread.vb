' Stands in for FarPoint Spread: the grid control (owner-drawn; row selection, check boxes, images, text editing).
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    Public Class CellClickEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, column As Integer, button As MouseButtons, columnHeader As Boolean)
            Me.Row = row : Me.Column = column : Me.Button = button : Me.ColumnHeader = columnHeader
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property ColumnHeader As Boolean
    End Class

    Public Class SheetViewCollection
        Inherits Collection(Of SheetView)
        Private ReadOnly mOwner As FpSpread
        Friend Sub New(owner As FpSpread)
            mOwner = owner
        End Sub
        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets
                Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            item.Owner = mOwner
            MyBase.InsertItem(index, item)
            mOwner.SheetChanged(item, True)
        End Sub
    End Class

    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Public Event CellClick(sender As Object, e As CellClickEventArgs)
        ''' <summary>The first visible row changed.</summary>
        Public Event TopChange As EventHandler
        Public Event RowHeightChanged As EventHandler

        ''' <summary>
        ''' This is the only scroll bar: columns that run past the control are clipped, whereas
        ''' Spread also scrolls them horizontally.
        ''' </summary>
        Private ReadOnly vsb As New VScrollBar With {.Visible = False}
        Private ReadOnly editor As New TextBox With {.Visible = False, .BorderStyle = BorderStyle.None}
        Private ReadOnly selBrush As New SolidBrush(Color.FromArgb(200, 225, 250))
        Private mTop, mAnchor, editRow, editCol As Integer
        Private editing, showBar As Boolean
        Private mBorder As BorderStyle = BorderStyle.FixedSingle
        ''' <summary>
        ''' The row header is always drawn 35 pixels wide, whereas Spread takes its width from the
        ''' row header's column settings.
        ''' </summary>
        Private Const RowHeaderWidth As Integer = 35

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            Sheets = New SheetViewCollection(Me)
            Controls.Add(vsb) : Controls.Add(editor)
            AddHandler vsb.ValueChanged, Sub() SetTop(vsb.Value)
            AddHandler editor.KeyDown, AddressOf Editor_KeyDown
            AddHandler editor.LostFocus, Sub() EndEdit(True)
        End Sub
        ''' <summary>
        ''' The legacy argument is ignored, so this grid acts the same with or without it, whereas
        ''' Spread uses it to switch on older behaviors.
        ''' </summary>
        Public Sub New(legacy As LegacyBehaviors)
            Me.New()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' Kept only.
        Public Property Skin As SpreadSkin
        Public Property FocusRenderer As Object
        Public Property TabStripPolicy As TabStripPolicy
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property VisualStyles As VisualStyles
        Public ReadOnly Property HorizontalScrollBar As New ScrollBarSettings
        Public ReadOnly Property VerticalScrollBar As New ScrollBarSettings
        Public ReadOnly Property NamedStyles As New List(Of NamedStyle)
        ''' <summary>
        ''' The body is empty, so a map passed here changes no key handling, whereas Spread replaces
        ''' the given mode's key bindings with it.
        ''' </summary>
        Public Sub SetInputMap(mode As InputMapMode, opMode As OperationMode, map As InputMap)
        End Sub

        Public Property BorderStyle As BorderStyle
            Get
                Return mBorder
            End Get
            Set(v As BorderStyle)
                mBorder = v : UpdateScroll() : Invalidate()
            End Set
        End Property
        Public ReadOnly Property Sheets As SheetViewCollection
        ''' <summary>
        ''' This property is read-only and always gives the first sheet, or Nothing when there are
        ''' no sheets, whereas Spread lets ActiveSheet be set to any sheet in Sheets.
        ''' </summary>
        Public ReadOnly Property ActiveSheet As SheetView
            Get
                Return If(Sheets IsNot Nothing AndAlso Sheets.Count > 0, Sheets(0), Nothing)
            End Get
        End Property

        ' ---- geometry (inside the border) ----
        Private ReadOnly Property B As Integer
            Get
                Return If(mBorder = BorderStyle.None, 0, 1)
            End Get
        End Property
        Private Function RowH() As Integer
            Return Math.Max(1, CInt(ActiveSheet.Rows.Default.Height))
        End Function
        Private Function HeadH() As Integer
            Return CInt(ActiveSheet.ColumnHeader.Rows.Default.Height)
        End Function
        Private Function LeftX() As Integer
            Return If(ActiveSheet.RowHeader.ColumnCount > 0, RowHeaderWidth, 0)
        End Function
        Private Function InnerH() As Integer
            Return ClientSize.Height - 2 * B
        End Function
        ''' <summary>Rows that fit fully below the header.</summary>
        Private Function FullRows() As Integer
            Return Math.Max(1, (InnerH() - HeadH()) \ RowH())
        End Function
        Private Function ColAt(x As Integer) As Integer ' -1 = row header, -2 = right of the columns
            Dim sh = ActiveSheet, l = LeftX()
            If x < l Then Return -1
            For c = 0 To sh.ColumnCount - 1
                l += CInt(sh.Columns.Get(c).Width)
                If x < l Then Return c
            Next
            Return -2
        End Function
        Private Function CellRect(r As Integer, c As Integer) As Rectangle
            Dim sh = ActiveSheet, x = LeftX()
            For i = 0 To c - 1
                x += CInt(sh.Columns.Get(i).Width)
            Next
            Return New Rectangle(x, HeadH() + (r - mTop) * RowH(), CInt(sh.Columns.Get(c).Width), RowH())
        End Function

        ''' <summary>
        ''' Here and in GetViewportBottomRow the pane argument is ignored because the grid has a
        ''' single scroll position, whereas Spread keeps one per viewport.
        ''' </summary>
        Public Function GetViewportTopRow(pane As Integer) As Integer
            Return mTop
        End Function
        ''' <summary>The last row that is at least partly visible.</summary>
        Public Function GetViewportBottomRow(pane As Integer) As Integer
            If ActiveSheet Is Nothing Then Return 0
            Return Math.Min(ActiveSheet.RowCount - 1, mTop + (InnerH() - HeadH() + RowH() - 1) \ RowH() - 1)
        End Function

        ' ---- scrolling ----
        Friend Sub SheetChanged(sheet As SheetView, layout As Boolean)
            If sheet IsNot ActiveSheet Then Return
            If layout Then EndEdit(False) : UpdateScroll()
            Invalidate()
        End Sub
        Friend Sub RowHeightSet(sheet As SheetView)
            If sheet Is ActiveSheet Then RaiseEvent RowHeightChanged(Me, EventArgs.Empty)
        End Sub
        Private Sub UpdateScroll()
            If vsb Is Nothing OrElse ActiveSheet Is Nothing Then Return
            Dim n = ActiveSheet.RowCount, full = FullRows()
            showBar = n > full : vsb.Visible = showBar
            If showBar Then
                vsb.SetBounds(ClientSize.Width - B - vsb.Width, B, vsb.Width, InnerH())
                vsb.Maximum = n - 1 : vsb.LargeChange = full : vsb.SmallChange = 1
            End If
            SetTop(mTop)
        End Sub
        Private Sub SetTop(t As Integer)
            t = Math.Max(0, Math.Min(t, ActiveSheet.RowCount - FullRows()))
            If showBar AndAlso vsb.Value <> t Then vsb.Value = t
            If t = mTop Then Return
            EndEdit(True)
            mTop = t : Invalidate()
            RaiseEvent TopChange(Me, EventArgs.Empty)
        End Sub
        Friend Sub ShowRow(sheet As SheetView, r As Integer)
            If sheet IsNot ActiveSheet Then Return
            If r < mTop Then SetTop(r) Else If r >= mTop + FullRows() Then SetTop(r - FullRows() + 1)
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScroll()
        End Sub
        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If ActiveSheet IsNot Nothing Then SetTop(mTop - Math.Sign(e.Delta) * 3)
        End Sub

        ' ---- mouse, keys, editing ----
        Private Shared Function Editable(sh As SheetView, col As Column) As Boolean
            Return Not (sh.Protect AndAlso col.Locked)
        End Function
        Private Shared Function IsText(col As Column) As Boolean
            Return col.CellType Is Nothing OrElse TypeOf col.CellType Is TextCellType OrElse TypeOf col.CellType Is GeneralCellType
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim sh = ActiveSheet
            If sh Is Nothing Then Return
            Dim x = e.X - B, y = e.Y - B, c = ColAt(x)
            If c = -2 OrElse y < 0 Then Return
            If y < HeadH() Then
                If c >= 0 Then RaiseEvent CellClick(Me, New CellClickEventArgs(-1, c, e.Button, True))
                Return
            End If
            Dim r = mTop + (y - HeadH()) \ RowH()
            If r >= sh.RowCount Then Return
            ' A left click always selects whole rows (column -1), and Shift and Ctrl extend those
            ' row ranges whatever the operation mode, whereas Spread's default mode selects cell
            ' ranges.
            If e.Button = MouseButtons.Left Then
                Dim wasActive = r = sh.ActiveRowIndex AndAlso c = sh.ActiveColumnIndex
                If (ModifierKeys And Keys.Shift) <> 0 AndAlso sh.Sel.Count > 0 Then
                    Dim a = Math.Min(mAnchor, sh.RowCount - 1)
                    sh.Sel(sh.Sel.Count - 1) = New CellRange(Math.Min(a, r), -1, Math.Abs(r - a) + 1, -1)
                ElseIf (ModifierKeys And Keys.Control) <> 0 Then
                    If Not sh.IsSelected(r, Math.Max(c, 0)) Then sh.Sel.Add(New CellRange(r, -1, 1, -1))
                    mAnchor = r
                Else
                    sh.Sel.Clear() : sh.Sel.Add(New CellRange(r, -1, 1, -1)) : mAnchor = r
                End If
                sh.SetActiveCell(r, Math.Max(c, 0))
                If c >= 0 AndAlso Editable(sh, sh.Columns.Get(c)) Then
                    Dim col = sh.Columns.Get(c), v = sh.PeekValue(r, c)
                    If TypeOf col.CellType Is CheckBoxCellType Then
                        sh.Cells(r, c).Value = Not (TypeOf v Is Boolean AndAlso CBool(v))
                    ElseIf wasActive AndAlso IsText(col) Then
                        BeginEdit(r, c, Nothing) ' a click on the active cell edits it
                    End If
                End If
            End If
            RaiseEvent CellClick(Me, New CellClickEventArgs(r, c, e.Button, False))
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim sh = ActiveSheet
            If e.Handled OrElse sh Is Nothing OrElse Char.IsControl(e.KeyChar) OrElse
               sh.ActiveRowIndex >= sh.RowCount OrElse sh.ActiveColumnIndex >= sh.ColumnCount Then Return
            Dim col = sh.Columns.Get(sh.ActiveColumnIndex)
            If Editable(sh, col) AndAlso IsText(col) Then
                BeginEdit(sh.ActiveRowIndex, sh.ActiveColumnIndex, e.KeyChar.ToString()) ' typing replaces the text
                e.Handled = True
            End If
        End Sub

        Private Sub BeginEdit(r As Integer, c As Integer, text As String)
            Dim sh = ActiveSheet
            ShowRow(sh, r)
            editRow = r : editCol = c : editing = True
            Dim rc = CellRect(r, c)
            rc.Offset(B, B) : rc.Inflate(-1, -1)
            editor.Bounds = rc
            editor.Text = If(text, If(sh.PeekValue(r, c), "").ToString())
            editor.Visible = True
            editor.Focus()
            editor.SelectionStart = editor.Text.Length
        End Sub
        ''' <summary>Closes the editor; commit writes its text into the cell's Value.</summary>
        Private Sub EndEdit(commit As Boolean)
            If Not editing Then Return
            editing = False
            Dim sh = ActiveSheet, hadFocus = editor.Focused
            If commit AndAlso editRow < sh.RowCount AndAlso editCol < sh.ColumnCount Then sh.Cells(editRow, editCol).Value = editor.Text
            If hadFocus Then Focus()
            editor.Visible = False
        End Sub
        Private Sub Editor_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Escape Then
                EndEdit(e.KeyCode = Keys.Enter)
                e.Handled = True : e.SuppressKeyPress = True
            End If
        End Sub

        ' ---- painting ----
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics, sh = ActiveSheet
            If mBorder <> BorderStyle.None Then g.DrawRectangle(SystemPens.ControlDark, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            If sh Is Nothing Then Return
            g.SetClip(New Rectangle(B, B, ClientSize.Width - 2 * B - If(showBar, vsb.Width, 0), InnerH()))
            g.TranslateTransform(B, B)
            Dim hh = HeadH(), rh = RowH(), lx = LeftX(), x = lx
            If lx > 0 Then DrawHeader(g, New Rectangle(0, 0, lx, hh), "")
            For c = 0 To sh.ColumnCount - 1
                Dim cw = CInt(sh.Columns.Get(c).Width)
                DrawHeader(g, New Rectangle(x, 0, cw, hh), sh.Columns.Get(c).Label)
                x += cw
            Next
            Dim y = hh, r = mTop
            While y < InnerH() AndAlso r < sh.RowCount
                If lx > 0 Then DrawHeader(g, New Rectangle(0, y, lx, rh), (r + 1).ToString())
                x = lx
                For c = 0 To sh.ColumnCount - 1
                    Dim cw = CInt(sh.Columns.Get(c).Width)
                    DrawCell(g, sh, sh.Columns.Get(c), r, c, New Rectangle(x, y, cw, rh))
                    x += cw
                Next
                y += rh : r += 1
            End While
        End Sub
        ''' <summary>
        ''' Headers always take system colors and the control's Font, whereas Spread draws them with
        ''' the renderer, skin and style settings, which are only kept here.
        ''' </summary>
        Private Sub DrawHeader(g As Graphics, rc As Rectangle, text As String)
            g.FillRectangle(SystemBrushes.Control, rc)
            g.DrawRectangle(SystemPens.ControlDark, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
            TextRenderer.DrawText(g, text, Font, rc, SystemColors.ControlText,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
        End Sub
        Private Sub DrawCell(g As Graphics, sh As SheetView, col As Column, r As Integer, c As Integer, rc As Rectangle)
            g.FillRectangle(If(sh.IsSelected(r, c), selBrush, SystemBrushes.Window), rc)
            Dim v = sh.PeekValue(r, c)
            If TypeOf col.CellType Is CheckBoxCellType Then
                Dim s = Math.Max(4, Math.Min(13, Math.Min(rc.Width, rc.Height) - 4))
                ControlPaint.DrawCheckBox(g, rc.X + (rc.Width - s) \ 2, rc.Y + (rc.Height - s) \ 2, s, s,
                                          If(TypeOf v Is Boolean AndAlso CBool(v), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
            ElseIf TypeOf col.CellType Is ImageCellType Then
                Dim im = TryCast(v, Image)
                If im IsNot Nothing AndAlso im.Width > 0 AndAlso im.Height > 0 Then ' fitted, aspect kept
                    Dim k = Math.Min((rc.Width - 2) / im.Width, (rc.Height - 2) / im.Height)
                    Dim iw = CInt(im.Width * k), ih = CInt(im.Height * k)
                    g.DrawImage(im, rc.X + (rc.Width - iw) \ 2, rc.Y + (rc.Height - ih) \ 2, iw, ih)
                End If
            ElseIf v IsNot Nothing AndAlso Not (editing AndAlso r = editRow AndAlso c = editCol) Then
                Dim f = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or
                    If(col.HorizontalAlignment = CellHorizontalAlignment.Center, TextFormatFlags.HorizontalCenter,
                       If(col.HorizontalAlignment = CellHorizontalAlignment.Right, TextFormatFlags.Right, TextFormatFlags.Left)) Or
                    If(col.VerticalAlignment = CellVerticalAlignment.Top, TextFormatFlags.Top, TextFormatFlags.VerticalCenter)
                TextRenderer.DrawText(g, v.ToString(), Font, Rectangle.Inflate(rc, -2, 0), SystemColors.WindowText, f)
            End If
            g.DrawLine(Pens.LightGray, rc.Right - 1, rc.Y, rc.Right - 1, rc.Bottom - 1)
            g.DrawLine(Pens.LightGray, rc.X, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            If r = sh.ActiveRowIndex AndAlso c = sh.ActiveColumnIndex Then g.DrawRectangle(Pens.SteelBlue, rc.X, rc.Y, rc.Width - 2, rc.Height - 2)
        End Sub
    End Class
End Namespace
