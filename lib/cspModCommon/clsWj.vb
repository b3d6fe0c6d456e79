Imports cspModCommon.modCommon

Namespace cspModCommon
    ' Patients (table wj).
    Public Class clsWj
        Public Structure WjStruct
            Public suName As String
            Public sex As String
            Public birthday As String
        End Structure

        ' The given wj_ columns of the chart; fields not read stay Nothing.
        Public Shared Function GetData(chart As String, columns As String()) As WjStruct
            Dim r As New WjStruct
            Dim dt = My_SELECT(myCon, $"SELECT {String.Join(", ", columns)} FROM wj WHERE wj_chart = ?1", WSREC.DBDir, chart)
            If dt.Rows.Count > 0 Then
                Dim v = Function(c As String) If(dt.Columns.Contains(c), Trim("" & dt.Rows(0)(c)), Nothing)
                r.suName = v("wj_suname") : r.sex = v("wj_sex") : r.birthday = v("wj_birthday")
            End If
            Return r
        End Function

        ' The patient shown on a printout of the chart's images of ymd (the wj row is the same for any date).
        Public Shared Function GetChartInfoModel(chart As String, ymd As String) As WjStruct
            Return GetData(chart, {"wj_suname", "wj_sex", "wj_birthday"})
        End Function
    End Class
End Namespace
