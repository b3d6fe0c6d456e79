' Edits, in a grid, the list of screenshot kinds kept as baselist rows under one bl_gubun. Kinds
' load through clsBaseList in bl_myung order into the 종류이름 column. Saving deletes every row of
' that gubun, writes each non-blank trimmed cell back through clsBaseList.Replace with a running
' count starting at 1, then reloads the grid. The Up and Down buttons move grid rows, so row order
' becomes the count order on save.
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model


Public Class frmScreenShotKindSetting
    Const blGubun As String = "스크린샷_종류"

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        Call ListLoad()
    End Sub

    ''' <summary>
    ''' Shared so callers can read the kinds without opening the form; it returns bl_code values
    ''' sorted by bl_myung, or an empty list.
    ''' </summary>
    Public Shared Function GetKindList() As List(Of String)
        Dim rtData As List(Of String) = New List(Of String)

        Dim dt As DataTable = clsBaseList.Get_DataTable(blGubun, Nothing, {"bl_code", "bl_myung"})

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Select("", "bl_myung")
                rtData.Add(dr("bl_code"))
            Next
        End If

        Return rtData
    End Function

    Private Sub ListLoad()
        With Spreadsheet.Sheets(0)
            .RowCount = 0
            ' Clearing to zero and then setting 50 rows blanks the old values; kinds fill rows
            ' from index 0 downward.
            .RowCount = 50

            Dim lists As List(Of String) = GetKindList()


            If lists.Count > 0 Then
                Dim i As Integer = -1
                For Each kindName As String In lists
                    i = i + 1

                    .Cells(i, .Columns("종류이름").Index).Value = kindName

                Next

            End If
        End With
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        Dim strdel_SQL As String
        ' Deleting first means rows cleared in the grid vanish. Blank cells are skipped, so the
        ' counts stay consecutive: non-blank values in rows 0 and 3 get 1 and 2.
        strdel_SQL = String.Format("DELETE FROM baselist WHERE bl_gubun = '{0}'", blGubun)
        My_EXECUTE(myCon, strdel_SQL, WSREC.DBDir)

        With Spreadsheet.Sheets(0)
            Dim resultTitles As List(Of String) = New List(Of String)


            For j As Integer = 0 To .RowCount - 1


                Dim title As String = Trim(.Cells(j, .Columns("종류이름").Index).Value)

                If title <> "" Then

                    resultTitles.Add(title)

                End If

            Next

            Dim iCount As Integer = 0

            For Each s As String In resultTitles
                iCount = iCount + 1
                clsBaseList.Replace(blGubun, s, iCount)
            Next


        End With

        Call Msg("저장되었습니다.", MessageBoxButtons.OK, 1, "")


        Call ListLoad()
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click, btnDown.Click

        ' One handler serves both buttons, and the sender decides the direction.
        Dim isbtnUp As Boolean = sender Is Me.btnUp

        SpreadRow_UPandDown(Spreadsheet.Sheets(0), isbtnUp)


    End Sub
End Class
