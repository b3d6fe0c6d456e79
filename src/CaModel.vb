' Builds one record from a DataRow, reading ca_ and wj_ columns through a lookup that returns
' Nothing for any column the row's table lacks, so a query selecting fewer columns still
' constructs.
Imports cspModCommon

Public Structure CaModel
    Public Auto As Integer
    Public Chart As String
    Public Suname As String
    Public Yuhyung As String
    Public Ymd As String
    Public Etc As String
    Public Sex As String
    Public Nai As String
    Public Chamgo As String
    Public UserName As String
    Public inDate As String
    Public inUser As String

    Public Sub New(dataRow As DataRow)
        Dim GetString = Function(columnName As String) If(dataRow.Table.Columns.Contains(columnName), dataRow(columnName), Nothing)

        ' A missing ca_auto column gives Nothing, which converts to 0.
        Auto = GetString("ca_auto")
        ' Appending "" turns Nothing or DBNull into an empty string before Trim.
        Chart = Trim(GetString("ca_chart") & "")
        Ymd = Trim(GetString("ca_ymd") & "")
        Yuhyung = Trim(GetString("ca_yuhyung") & "")
        Etc = Trim(GetString("ca_etc") & "")
        Suname = Trim(GetString("wj_suname") & "")
        Sex = Trim(GetString("wj_sex") & "")
        Dim wjBirthday = Trim(GetString("wj_birthday") & "")
        ' Val keeps the leading number in the first three characters of the age text, yielding 0
        ' if none.
        Nai = Val(Left(modCommon.AgeCalculate(Ymd, wjBirthday), 3)).ToString()
    End Sub
End Structure
