Namespace cspModCommon
    Public Class myDialog
        ''' <summary>Modal list to pick one item from; returns "" on cancel or with nothing picked.</summary>
        Public Shared Function ShowList(title As String, list As List(Of String)) As String
            ' The dialog is fixed-size, centred on screen and kept out of the taskbar.
            Using f As New Form With {.Text = title, .ClientSize = New Size(300, 280), .FormBorderStyle = FormBorderStyle.FixedDialog,
                                      .StartPosition = FormStartPosition.CenterScreen, .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
                Dim lb As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
                lb.Items.AddRange(list.ToArray())
                Dim lbl As New Label With {.Text = title, .Dock = DockStyle.Top, .Height = 28, .TextAlign = ContentAlignment.MiddleLeft}
                ' The right-to-left flow puts the first added button, cancel, at the right edge,
                ' with OK to its left.
                Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
                Dim ok As New Button With {.Text = "확인", .DialogResult = DialogResult.OK}
                Dim cancel As New Button With {.Text = "취소", .DialogResult = DialogResult.Cancel}
                pnl.Controls.AddRange({cancel, ok})
                ' Docking works from the back of the z-order, so the button panel and the label
                ' take the bottom and top edges first and the list fills what remains.
                f.Controls.AddRange({lb, lbl, pnl})
                f.AcceptButton = ok
                f.CancelButton = cancel
                ' Setting DialogResult on a modal form closes it, so a double click acts as OK
                ' only while an item is selected.
                AddHandler lb.DoubleClick, Sub() If lb.SelectedIndex >= 0 Then f.DialogResult = DialogResult.OK
                ' The choice is read before the Using disposes the form; OK with no item selected
                ' falls through to "".
                If f.ShowDialog() = DialogResult.OK AndAlso lb.SelectedItem IsNot Nothing Then Return lb.SelectedItem.ToString()
            End Using
            Return ""
        End Function
    End Class
End Namespace
