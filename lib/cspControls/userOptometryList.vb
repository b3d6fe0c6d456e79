Imports cspModCommon

Namespace cspControls
    ' The day's optometry list (left) and the inpatients of that day (right); a double click hands the row on.
    Public Class userOptometryList
        Inherits UserControl

        ''' <summary>
        ''' Carries the OptometryModel stored in the double-clicked row's Tag.
        ''' </summary>
        Public Event CellDoubleClicked(sender As Object, e As OptometryModel)
        ''' <summary>
        ''' Carries the inpatient record (clsIt.Itch) stored in that grid row's Tag.
        ''' </summary>
        Public Event CellDoubleClicked_Ibwon(sender As Object, e As clsIt.Itch)

        ' Set by the designer; this control shows no context menu.
        Public Property ShowContextMenu As Boolean = True

        ''' <summary>
        ''' The left grid shows chart, name and type for each optometry record, and every row's Tag
        ''' holds its OptometryModel.
        ''' </summary>
        Private ReadOnly grdOpto As DataGridView = NewGrid("검안 차트", "이름", "유형")
        Private ReadOnly grdIbwon As DataGridView = NewGrid("입원 차트", "이름", "유형", "입원일")

        Public Sub New()
            Dim tl As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
            tl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 55))
            tl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 45))
            tl.Controls.Add(grdOpto, 0, 0)
            tl.Controls.Add(grdIbwon, 1, 0)
            Controls.Add(tl)
            ' RowIndex is -1 for a header double click, so only data rows raise the event.
            AddHandler grdOpto.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then RaiseEvent CellDoubleClicked(Me, grdOpto.Rows(e.RowIndex).Tag)
            AddHandler grdIbwon.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then RaiseEvent CellDoubleClicked_Ibwon(Me, grdIbwon.Rows(e.RowIndex).Tag)
        End Sub

        Private Shared Function NewGrid(ParamArray headers() As String) As DataGridView
            ' The grid is read-only with single full-row selection and columns stretched to fill
            ' the width, so a double click picks exactly one row.
            Dim g As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .MultiSelect = False,
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
            For Each h In headers
                g.Columns.Add(h, h)
            Next
            Return g
        End Function

        ' Optometry records of ymd (today when Nothing) and the inpatients of ymd.
        Public Sub ListLoad(chart As String, ymd As String)
            ' VB treats Nothing as equal to "", so both fall back to today in yyyyMMdd, the format
            ' the queries compare against.
            If ymd = "" Then ymd = Now.ToString("yyyyMMdd")
            grdOpto.Rows.Clear()
            ' opAuto 0 means no single-record filter, so this lists every optometry record of ymd
            ' with all columns.
            For Each o In OptometryData.GetList(0, chart, ymd, Nothing, Nothing, Nothing, Nothing, "*")
                ' Rows.Add returns the new row's index, which is used to attach the record as that
                ' row's Tag.
                grdOpto.Rows(grdOpto.Rows.Add(o.chart, o.suname, o.yuhyung)).Tag = o
            Next
            grdIbwon.Rows.Clear()
            For Each i In clsIt.GetList(ymd)
                ' The admission date is shown as yyyy-MM-dd through sFormat, e.g. 20240105 becomes
                ' 2024-01-05.
                grdIbwon.Rows(grdIbwon.Rows.Add(i.chart, i.suname, i.yuhyung, sFormat(i.inYmd, "0000-00-00"))).Tag = i
            Next
        End Sub
    End Class
End Namespace
