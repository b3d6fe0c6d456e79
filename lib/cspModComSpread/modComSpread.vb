Imports FarPoint.Win.Spread

Namespace cspModComSpread
    Public Module modComSpread
        ''' <summary>Every grid on the form (recursively) gets the normal arrow cursor.</summary>
        Public Sub SpreadSetCursor(form As Control)
            For Each c As Control In form.Controls
                If TypeOf c Is FpSpread Then c.Cursor = Cursors.Arrow
                SpreadSetCursor(c)
            Next
        End Sub

        ''' <summary>A right click makes the clicked cell active; its row is selected unless it is already in the selection.</summary>
        Public Sub SetActiveCell_RClick(spread As Object, e As CellClickEventArgs)
            If e.Button <> MouseButtons.Right OrElse e.Row < 0 OrElse e.ColumnHeader Then Exit Sub
            Dim sheet As SheetView = CType(spread, FpSpread).ActiveSheet
            Dim inSelection = GetSelectionRowList(sheet).Contains(e.Row)
            sheet.SetActiveCell(e.Row, e.Column)
            If Not inSelection Then
                sheet.ClearSelection()
                sheet.AddSelection(e.Row, -1, 1, -1)
            End If
        End Sub

        ''' <summary>The distinct rows touched by the selections, ascending.</summary>
        Public Function GetSelectionRowList(sheet As SheetView) As List(Of Integer)
            Dim rows As New SortedSet(Of Integer)
            For Each r In sheet.GetSelections()
                ' Row -1 means all rows.
                Dim first = If(r.Row < 0, 0, r.Row)
                Dim last = If(r.Row < 0, sheet.RowCount - 1, Math.Min(r.Row + r.RowCount - 1, sheet.RowCount - 1))
                For i = first To last
                    rows.Add(i)
                Next
            Next
            Return rows.ToList()
        End Function
    End Module
End Namespace
