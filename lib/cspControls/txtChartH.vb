Namespace cspControls
    ''' <summary>Chart number box: Enter or the search button raises Set_ChartLoaded with the chart before "(" ; the clear button empties it.</summary>
    Public Class txtChartH
        Inherits DevComponents.DotNetBar.Controls.TextBoxX

        Public Event Set_ChartLoaded(Chart As String)

        Public Property ShowSuname As Boolean

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Enter Then LoadChart()
        End Sub

        Private Sub LoadChart()
            ' After a load the bound text is "chart(name)".
            Dim chart = Text.Split("("c)(0).Trim()
            If chart <> "" Then RaiseEvent Set_ChartLoaded(chart)
        End Sub

        Private Sub txtChartH_ButtonCustom2Click(sender As Object, e As EventArgs) Handles Me.ButtonCustom2Click
            LoadChart()
        End Sub

        Private Sub txtChartH_ButtonCustomClick(sender As Object, e As EventArgs) Handles Me.ButtonCustomClick
            Text = ""
        End Sub
    End Class
End Namespace
