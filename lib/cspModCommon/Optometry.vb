Imports cspModCommon.modCommon

Namespace cspModCommon
    ' One entry of the day's optometry list (table optometry, name from wj).
    Public Class OptometryModel
        Public chart As String
        Public suname As String
        Public ymd As String
        Public yuhyung As String

        Public Sub New(dr As DataRow)
            Dim v = Function(c As String) If(dr.Table.Columns.Contains(c), Trim("" & dr(c)), "")
            chart = v("op_chart") : suname = v("wj_suname") : ymd = v("op_ymd") : yuhyung = v("op_yuhyung")
        End Sub
    End Class

    Public Class OptometryData
        ' Of one record when opAuto > 0, of one day when ymd is given; the other filters are not applied.
        Public Shared Function GetList(opAuto As Integer, chart As String, ymd As String, eYmd As String,
                                       yuhyung As String, suname As String, sex As String, columns As String) As List(Of OptometryModel)
            Dim sql = $"SELECT {columns} FROM optometry LEFT JOIN wj ON op_chart = wj_chart WHERE 1=1"
            Dim args As New List(Of Object)
            Dim add = Sub(cond As String, value As Object)
                          args.Add(value)
                          sql &= $" AND {cond} ?{args.Count}"
                      End Sub
            If opAuto > 0 Then add("op_auto =", opAuto)
            If ymd <> "" Then add("op_ymd =", ymd)
            Dim dt = My_SELECT(myCon, sql & " ORDER BY op_ymd, op_auto", WSREC.DBDir, args.ToArray)
            Return dt.Rows.Cast(Of DataRow).Select(Function(dr) New OptometryModel(dr)).ToList
        End Function

        ' The auto of the chart's latest optometry record on ymd; 0 when none.
        Public Shared Function GetAutoFromChartAndYmd(chart As String, ymd As String) As Integer
            Dim dt = My_SELECT(myCon, "SELECT MAX(op_auto) FROM optometry WHERE op_chart = ?1 AND op_ymd = ?2", WSREC.DBDir, chart, ymd)
            Return Val("" & dt.Rows(0)(0))
        End Function
    End Class

    ' Inpatients (table ibwon: admitted on ib_inymd, discharged on ib_outymd or '' while in).
    Public Class clsIt
        Public Class Itch
            Public chart As String
            Public suname As String
            Public yuhyung As String
            Public inYmd As String
        End Class

        Public Shared Function GetList(ymd As String) As List(Of Itch)
            Dim dt = My_SELECT(myCon, "SELECT ib_chart, wj_suname, ib_yuhyung, ib_inymd FROM ibwon LEFT JOIN wj ON ib_chart = wj_chart
 WHERE ib_inymd <= ?1 AND (ib_outymd = '' OR ib_outymd >= ?1) ORDER BY ib_inymd, ib_chart", WSREC.DBDir, ymd)
            Return dt.Rows.Cast(Of DataRow).Select(Function(dr) New Itch With {.chart = Trim("" & dr(0)),
                .suname = Trim("" & dr(1)), .yuhyung = Trim("" & dr(2)), .inYmd = Trim("" & dr(3))}).ToList
        End Function
    End Class
End Namespace
