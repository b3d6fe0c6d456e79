' Stand-in for DevComponents DotNetBar controls (DevComponents.DotNetBar.Controls): ComboBoxEx, TextBoxX.
Imports DevComponents.DotNetBar
Imports DevComponents.Editors

Namespace DevComponents.DotNetBar.Controls

    ' A ComboBox that draws its own items' display text (the designer sets DrawMode OwnerDrawFixed).
    Public Class ComboBoxEx
        Inherits ComboBox
        Public Property Style As eDotNetBarStyle

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), Font, e.Bounds, e.ForeColor,
                                      TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    ' A TextBox with two optional small clickable boxes docked at its right (ButtonCustom, ButtonCustom2).
    Public Class TextBoxX
        Inherits TextBox
        Public ReadOnly Property Border As New ElementStyle
        Public ReadOnly Property ButtonCustom As InputButtonSettings
        Public ReadOnly Property ButtonCustom2 As InputButtonSettings
        Public Property PreventEnterBeep As Boolean
        Public Event ButtonCustomClick As EventHandler
        Public Event ButtonCustom2Click As EventHandler

        Public Sub New()
            ButtonCustom2 = New InputButtonSettings(AddButton("?", Sub() RaiseEvent ButtonCustom2Click(Me, EventArgs.Empty)))
            ButtonCustom = New InputButtonSettings(AddButton("x", Sub() RaiseEvent ButtonCustomClick(Me, EventArgs.Empty)))
        End Sub

        Private Function AddButton(txt As String, onClick As Action) As Control
            Dim b As New Label With {.Text = txt, .Width = 16, .Dock = DockStyle.Right, .Visible = False, .Cursor = Cursors.Default,
                                     .TextAlign = ContentAlignment.MiddleCenter, .BackColor = SystemColors.Control, .BorderStyle = BorderStyle.FixedSingle}
            AddHandler b.Click, Sub() onClick()
            Controls.Add(b)
            Return b
        End Function

        ' Enter still raises KeyDown; only the beep (the KeyPress of Enter) is swallowed.
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If PreventEnterBeep AndAlso e.KeyChar = ChrW(13) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

End Namespace
