Imports FarPoint.Win.Spread

Namespace pelnodexModComSpread
    Public Module modSpreadRow
        ''' <summary>Swaps the active row's values with the row above (up) or below; the active cell and selection follow.</summary>
        Public Sub SpreadRow_UPandDown(sheet As SheetView, up As Boolean)
            Dim r = sheet.ActiveRowIndex
            Dim t = If(up, r - 1, r + 1)
            If r < 0 OrElse t < 0 OrElse t >= sheet.RowCount Then Exit Sub
            For c = 0 To sheet.ColumnCount - 1
                Dim v = sheet.Cells(r, c).Value
                sheet.Cells(r, c).Value = sheet.Cells(t, c).Value
                sheet.Cells(t, c).Value = v
            Next
            Dim col = sheet.ActiveColumnIndex
            sheet.SetActiveCell(t, col)
            sheet.ClearSelection()
            sheet.AddSelection(t, -1, 1, -1)
        End Sub
    End Module
End Namespace
