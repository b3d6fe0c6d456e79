' Reads and writes ca header rows and the per-year cap image tables for the chart, date, Gubun and
' Etc values fixed at construction. GetCaAuto looks up an existing header, CaInsert creates one,
' and CapInsert numbers each new image with GetCapMaxNo and stores it in the table for the year of
' Ymd. Deletes only set a dc flag, and every read skips flagged rows. CapDelete flags the header
' as well once its last image is gone. GetModelsCap gathers images across a date range by visiting
' one capYYYY table per calendar year.
Imports cspModCommon.modCommon
Imports cspVarSetup.clsVarSetup
Imports MySql.Data.MySqlClient

Public Class CaViewModel
    ''' <summary>
    ''' These filter values never change after construction. The first four characters of Ymd choose
    ''' the cap table, and mUsrR.ID stamps inserts and deletes, so those methods need the
    ''' parameterized constructor.
    ''' </summary>
    Private ReadOnly Gubun As String
    Private ReadOnly Chart As String
    Private ReadOnly Ymd As String
    Private ReadOnly Etc As String
    Private ReadOnly mUsrR As userRecord

    Public Sub New()
    End Sub

    Public Sub New(Optional mUsrR As userRecord = Nothing, Optional Gubun As String = Nothing, Optional Chart As String = Nothing,
            Optional Ymd As String = Nothing, Optional Etc As String = Nothing)

        Me.mUsrR = mUsrR
        Me.Gubun = Gubun
        Me.Chart = Chart
        Me.Ymd = Ymd
        Me.Etc = Etc
    End Sub

    ''' <summary>
    ''' Gives the backtick-quoted table for the year in Ymd, for example Ymd "20240315" gives
    ''' `cap2024`; a backtick inside the year is doubled so it cannot close the quote.
    ''' </summary>
    Private ReadOnly Property capTbl As String
        Get
            Dim mYear As String = Left(Ymd, 4)
            Return "`cap" & mYear.Replace("`", "``") & "`"
        End Get
    End Property

    ''' <summary>
    ''' A Nothing value becomes an empty string before escaping, so the SQL text always gets a
    ''' quoted literal.
    ''' </summary>
    Private Shared Function SqlStr(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Returns the ca_auto of the first non-deleted header that matches all four fields, or 0 when
    ''' none matches.
    ''' </summary>
    Public Function GetCaAuto() As Integer

        Dim sql As String = $"
        SELECT ca_auto FROM ca
        WHERE ca_chart = '{SqlStr(Chart)}'
        AND ca_ymd = '{SqlStr(Ymd)}'
        AND ca_etc = '{SqlStr(Etc)}'
        AND ca_gubun = '{SqlStr(Gubun)}'
        AND ca_dc <> '1' "

        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)

        Dim ret As Integer = If(dt.Rows.Count > 0, dt.Rows(0)("ca_auto"), 0)

        dt.Dispose()
        Return ret
    End Function

    ''' <summary>
    ''' The ON DUPLICATE KEY clause turns a repeated key into an update of only the update user and
    ''' time, so the original insert stamps are kept.
    ''' </summary>
    Public Function CaInsert(caAuto As Integer, Yuhyung As String) As Integer
        Dim sql As String = $"
        INSERT INTO ca(
           ca_auto, ca_chart, ca_yuhyung, ca_ymd, ca_gubun, ca_etc, ca_chamgo,
           ca_indate, ca_inuser
        ) VALUES (
           {caAuto}, '{SqlStr(Chart)}', '{SqlStr(Yuhyung)}', '{SqlStr(Ymd)}', '{SqlStr(Gubun)}', '{SqlStr(Etc)}', '',
           DATE_FORMAT(now(), '%Y%m%d%H%i%s'), '{SqlStr(mUsrR.ID)}'
        )
        ON DUPLICATE KEY UPDATE
           ca_upuser = '{SqlStr(mUsrR.ID)}',
           ca_update = DATE_FORMAT(now(), '%Y%m%d%H%i%s')
        "
        ' When caAuto is zero or negative, the result is whatever mRet holds after My_EXECUTE;
        ' otherwise caAuto itself is returned.
        Dim mRet As Integer = caAuto
        My_EXECUTE(myCon, sql, WSREC.DBDir, mRet)
        Return If(caAuto <= 0, mRet, caAuto)

    End Function

    ''' <summary>
    ''' Gives the next image number within one header, Gubun and Etc in this year's table: a maximum
    ''' of 3 gives 4, and no rows give 0 through IFNULL and then 1.
    ''' </summary>
    Public Function GetCapMaxNo(caAuto As Integer) As Integer
        Dim mRet As Integer = 1
        Dim sql As String = $"
        SELECT IFNULL(MAX(cap_no),0) FROM {capTbl}
        WHERE cap_caauto = {caAuto}
        AND cap_gubun = '{SqlStr(Gubun)}'
        AND cap_etc = '{SqlStr(Etc)}'"
        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            mRet = dt.Rows(0)(0) + 1
        End If

        dt.Dispose()
        Return mRet
    End Function
    Public Function CapInsert(caAuto As Integer, Yuhyung As String, imageBuffer() As Byte) As Integer

        ' The number is read before the insert, so two calls for the same header that overlap in
        ' time can read the same maximum.
        Dim No As Integer = GetCapMaxNo(caAuto)

        Dim sql As String = $"
        INSERT INTO {capTbl}(
           cap_caauto, cap_chart, cap_yuhyung, cap_ymd, cap_gubun, cap_etc, 
           cap_no, cap_indate, cap_inuser, cap_image
        ) VALUES (
           {caAuto}, '{SqlStr(Chart)}', '{SqlStr(Yuhyung)}', '{SqlStr(Ymd)}', '{SqlStr(Gubun)}', '{SqlStr(Etc)}',
           {No}, DATE_FORMAT(now(), '%Y%m%d%H%i%s'), '{SqlStr(mUsrR.ID)}', ?1
        )"
        ' The image bytes are bound to the ?1 placeholder through BlobExecute and are not written
        ' into the SQL text.
        Return BlobExecute(myCon, sql, WSREC.DBDir, New Byte()() {imageBuffer})

    End Function

    ''' <summary>
    ''' Soft delete: the row stays in the table, and every query here filters on ca_dc &lt;&gt; '1'.
    ''' </summary>
    Public Sub CaDelete(caAuto As Integer)

        Dim sql As String = $"
        UPDATE ca SET
          ca_dc = '1', 
          ca_dcuser = '{SqlStr(mUsrR.ID)}',
          ca_dcdate = DATE_FORMAT(now(), '%Y%m%d%H%i%s')
        WHERE ca_auto = {caAuto}"
        My_EXECUTE(myCon, sql, WSREC.DBDir)
    End Sub
    Public Sub CapDelete(caAuto As Integer, capAuto As Integer)

        Dim sql As String = $"
        UPDATE {capTbl} SET
          cap_dc = '1',
          cap_dcuser = '{SqlStr(mUsrR.ID)}',
          cap_dcdate = DATE_FORMAT(now(), '%Y%m%d%H%i%s')
        WHERE cap_caauto = {caAuto}
        AND cap_auto = {capAuto}"
        My_EXECUTE(myCon, sql, WSREC.DBDir)

        ' GetModelsCap with only caAuto set scans the table for this object's Ymd year and filters
        ' by header, so the header is flagged once no active image is left under it there.
        If GetModelsCap("", "", "", "", caAuto).Count = 0 Then
            CaDelete(caAuto)
        End If
    End Sub

    ''' <summary>
    ''' The parameters shadow the fields of the same names. The INNER JOIN drops headers whose chart
    ''' has no wj row.
    ''' </summary>
    Public Function GetModelCa(Gubun As String, Ymd As String) As List(Of CaModel)
        Dim list As New List(Of CaModel)
        Dim sql As String = $"
        SELECT ca_chart, ca_yuhyung, ca_ymd, ca_etc, wj_suname, wj_birthday, wj_sex FROM ca
        INNER JOIN wj
        ON ca_chart = wj_chart
        WHERE ca_ymd = '{SqlStr(Ymd)}'
        AND ca_gubun = '{SqlStr(Gubun)}'
        AND ca_dc <> '1' "

        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                Dim item As New CaModel(dr)
                list.Add(item)
            Next
        End If
        dt.Dispose()
        Return list
    End Function

    ''' <summary>
    ''' Returns up to Count distinct dates, newest first, that fall before Ymd (or on it, when
    ''' includingYmd is True). Empty Chart or Gubun arguments fall back to the object's values.
    ''' </summary>
    Public Function GetYmds(Ymd As String, includingYmd As Boolean,
                            Optional Chart As String = "", Optional Gubun As String = "", Optional Count As Integer = 10) As List(Of String)
        If Chart = "" Then Chart = Me.Chart
        If Gubun = "" Then Gubun = Me.Gubun

        Dim list As New List(Of String)
        Dim sql As String = $"
        SELECT ca_ymd FROM ca
        WHERE ca_chart = '{SqlStr(Chart)}'
        AND ca_gubun = '{SqlStr(Gubun)}'
        AND ca_ymd {If(includingYmd, "<=", "<")} '{SqlStr(Ymd)}'
        AND ca_dc <> '1' 
        GROUP BY ca_ymd 
        ORDER BY ca_ymd DESC "

        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                Ymd = Trim("" & dr("ca_ymd"))
                ' The limit is checked before adding, so Count 0 returns an empty list and a
                ' negative Count never stops the loop.
                If list.Count = Count Then Exit For
                list.Add(Ymd)
            Next
        End If
        dt.Dispose()
        Return list
    End Function

    ''' <summary>
    ''' An empty Chart, Ymd or Gubun falls back to the object's values, and an empty eYmd makes the
    ''' range a single day.
    ''' </summary>
    Public Function GetModelsCap(Optional Chart As String = "", Optional Ymd As String = "", Optional eYmd As String = "",
            Optional Gubun As String = "", Optional caAuto As Integer = 0, Optional capAuto As Integer = 0,
            Optional SelectColumnGubun As Integer = 0) As List(Of CapModel)

        If Chart = "" Then Chart = Me.Chart
        If Ymd = "" Then Ymd = Me.Ymd
        If Gubun = "" Then Gubun = Me.Gubun

        eYmd = If(eYmd = "", Ymd, eYmd)

        Dim firstDate As Date = getDate(Ymd)
        Dim endDate As Date = getDate(eYmd)

        Dim curDate As Date = firstDate

        Dim list As New List(Of CapModel)

        Dim Columns As String
        ' With SelectColumnGubun 1 only the image column is read; any other value reads the
        ' identifying columns.
        Select Case SelectColumnGubun
            Case 1
                Columns = " cap_image "
            Case Else
                Columns = " cap_auto, cap_caauto, cap_chart, cap_ymd, cap_etc, cap_no "
        End Select

        ' The Do loop runs at least once and steps one calendar year at a time. For example,
        ' 20231201 to 20240110 visits cap2023 and then cap2024, and years with no table are
        ' skipped.
        Do

            Dim capTbl As String = $"cap{curDate:yyyy}"
            If TableExists(WSREC.DBDir, capTbl) Then

                Dim sql As String = $"
SELECT {Columns} FROM ca
INNER JOIN {capTbl}
ON ca_auto = cap_caauto AND cap_dc <> '1' "
                ' The filters are chosen in this order: caAuto first, then capAuto, and otherwise
                ' chart, Gubun and the date range.
                If caAuto > 0 Then
                    sql &= $"
WHERE ca_auto = {caAuto}"
                ElseIf capAuto > 0 Then
                    sql &= $"
AND cap_auto = {capAuto}"
                Else
                    sql &= $"
WHERE ca_chart = '{SqlStr(Chart)}'        
AND ca_gubun = '{SqlStr(Gubun)}' 
AND ca_ymd >= '{SqlStr(Ymd)}'
AND ca_ymd <= '{SqlStr(eYmd)}'"
                End If
                sql &= "
AND ca_ymd <> '' 
AND ca_dc <> '1' "

                Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
                If dt.Rows.Count > 0 Then
                    For Each dr As DataRow In dt.Rows
                        Dim item As New CapModel(dr)
                        list.Add(item)
                    Next
                End If
                dt.Dispose()
            End If

            curDate = curDate.AddYears(1)

        Loop While curDate.ToString("yyyy") <= endDate.ToString("yyyy")
        ' Rows from all years are merged, then sorted by date descending, then by Etc, then by the
        ' numeric value of no.
        Return list.OrderByDescending(Function(cap) cap.Ymd).ThenBy(Function(cap) cap.Etc).ThenBy(Function(cap) Val(cap.no)).ToList

    End Function

    ''' <summary>
    ''' fromQuery is inserted as the column list and whereQuery is appended unchanged after WHERE
    ''' 1=1, so it has to begin with AND or another clause that can follow.
    ''' </summary>
    Public Function GetCaList(Optional chart As String = Nothing,
            Optional fromQuery As String = "*",
            Optional whereQuery As String = Nothing) As List(Of CaModel)

        Dim list As New List(Of CaModel)
        Dim sql As String = $"
SELECT {fromQuery} FROM ca
WHERE 1=1 "
        ' In VB, comparing a string with Nothing treats Nothing as "", so an empty chart also
        ' skips this filter.
        If chart <> Nothing Then
            sql &= $"
AND ca_chart = '{SqlStr(chart)}'"
        End If
        If whereQuery <> Nothing Then
            sql &= whereQuery
        End If
        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                Dim item As New CaModel(dr)
                list.Add(item)
            Next
        End If
        dt.Dispose()
        Return list
    End Function

    ''' <summary>
    ''' Moves an image to another header and sets its Etc value. Only the table for this object's
    ''' Ymd year is touched.
    ''' </summary>
    Friend Sub UpdateCapKind(capAuto As Long, caAuto As Long, kind As String)
        Dim sql As String = $"
UPDATE {capTbl} SET
  cap_caauto = {caAuto}
, cap_etc = '{SqlStr(kind)}'
WHERE cap_auto = {capAuto}"
        My_EXECUTE(myCon, sql, WSREC.DBDir)
    End Sub

End Class
