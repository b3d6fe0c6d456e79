' Builds one image record from a DataRow's cap_ columns, using a lookup that yields Nothing for
' columns absent from the table; stored image bytes are decompressed and loaded only when present.
Imports cspModCommon

Public Structure CapModel
    Public Auto As Integer
    Public caAuto As Integer
    Public Chart As String
    Public Yuhyung As String
    Public Ymd As String
    Public Etc As String
    Public no As String
    Public Chamgo As String
    Public UserName As String
    Public inDate As String
    Public inUser As String
    Public image As Image

    Public Sub New(dataRow As DataRow)
        Dim GetString = Function(columnName As String) If(dataRow.Table.Columns.Contains(columnName), dataRow(columnName), Nothing)

        ' Missing cap_auto or cap_caauto columns convert to 0.
        Auto = GetString("cap_auto")
        caAuto = GetString("cap_caauto")
        Chart = Trim(GetString("cap_chart") & "")
        Ymd = Trim(GetString("cap_ymd") & "")
        Etc = Trim(GetString("cap_etc") & "")
        no = Trim(GetString("cap_no") & "")

        Dim cap_image = GetString("cap_image")
        ' Nothing means the column is absent and DBNull means no stored bytes; either way image
        ' stays Nothing.
        If cap_image IsNot Nothing AndAlso Not IsDBNull(cap_image) Then
            ' ImgLoad receives the decompressed bytes, not the stored ones.
            cap_image = modCommon.DecompressByte_FromByte(cap_image)
            image = modCommon.ImgLoad(cap_image)
        End If

    End Sub
End Structure
