' Stands in for FarPoint Spread: the sheet model (cells, columns, headers, selection, active cell).
Imports System.ComponentModel
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    Public Class SheetView
        Implements ISupportInitialize
        Friend Owner As FpSpread
        Private mRows As New List(Of Cell())
        Private mCols As New List(Of Column)
        Friend Sel As New List(Of CellRange)
        Private mActRow, mActCol As Integer

        Public Sub New()
            Reset()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub Reset()
            mRows.Clear() : mCols.Clear() : Sel.Clear() : mActRow = 0 : mActCol = 0
            Cells = New CellAccess(Me) : Columns = New ColumnCollection(Me) : Rows = New AxisInfo(Me)
            ColumnHeader = New SheetArea(Me) : RowHeader = New SheetArea(Me) With {.ColumnCount = 1}
            ColumnFooter = New SheetArea(Me) : FilterBar = New SheetArea(Me)
            DefaultStyle = New NamedStyle : SheetCornerStyle = New NamedStyle
            ColumnFooterSheetCornerStyle = New NamedStyle : FilterBarHeaderStyle = New NamedStyle
            Protect = True
            Touch(True)
        End Sub

        ' Kept only.
        Public Property SheetName As String
        Public Property ReferenceStyle As ReferenceStyle
        Public Property ActiveSkin As Object
        Public Property DefaultStyle As NamedStyle
        Public Property SheetCornerStyle As NamedStyle
        Public Property ColumnFooterSheetCornerStyle As NamedStyle
        Public Property FilterBarHeaderStyle As NamedStyle
        Public Property ColumnFooter As SheetArea
        Public Property FilterBar As SheetArea

        ''' <summary>When True, cells of Locked columns cannot be edited.</summary>
        Public Property Protect As Boolean
        Public Property ColumnHeader As SheetArea
        Public Property RowHeader As SheetArea
        Public Property Cells As CellAccess
        Public Property Columns As ColumnCollection
        Public Property Rows As AxisInfo

        Public Property RowCount As Integer
            Get
                Return mRows.Count
            End Get
            Set(value As Integer)
                If value < mRows.Count Then
                    mRows.RemoveRange(value, mRows.Count - value)
                    Sel = Sel.Where(Function(s) s.Row < value).Select(Function(s) New CellRange(s.Row, s.Column, Math.Min(s.RowCount, value - s.Row), s.ColumnCount)).ToList()
                    mActRow = Math.Max(0, Math.Min(mActRow, value - 1))
                End If
                While mRows.Count < value
                    mRows.Add(New Cell(mCols.Count - 1) {})
                End While
                Touch(True)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return mCols.Count
            End Get
            Set(value As Integer)
                If value < mCols.Count Then mCols.RemoveRange(value, mCols.Count - value)
                While mCols.Count < value
                    mCols.Add(New Column(Me))
                End While
                For i = 0 To mRows.Count - 1
                    Dim r = mRows(i)
                    ReDim Preserve r(value - 1)
                    mRows(i) = r
                Next
                Touch(True)
            End Set
        End Property

        Friend Function GetCell(r As Integer, c As Integer) As Cell
            Dim row = mRows(r)
            If row(c) Is Nothing Then row(c) = New Cell(Me)
            Return row(c)
        End Function
        Friend Function PeekValue(r As Integer, c As Integer) As Object
            Dim cl = mRows(r)(c)
            Return If(cl Is Nothing, Nothing, cl.Value)
        End Function
        Friend Function GetColumn(i As Integer) As Column
            Return mCols(i)
        End Function
        Friend Function ColumnIndex(col As Column) As Integer
            Return mCols.IndexOf(col)
        End Function

        ''' <summary>Repaints the owning grid; layout = True also recomputes the scroll range.</summary>
        Friend Sub Touch(layout As Boolean)
            If Owner IsNot Nothing Then Owner.SheetChanged(Me, layout)
        End Sub

        ''' <summary>
        ''' This property and ActiveColumnIndex are read-only here, so the active cell changes only
        ''' through SetActiveCell or a click, whereas Spread lets both be set.
        ''' </summary>
        Public ReadOnly Property ActiveRowIndex As Integer
            Get
                Return mActRow
            End Get
        End Property
        Public ReadOnly Property ActiveColumnIndex As Integer
            Get
                Return mActCol
            End Get
        End Property
        ''' <summary>Makes the cell active and scrolls its row into view.</summary>
        Public Sub SetActiveCell(row As Integer, column As Integer)
            mActRow = row : mActCol = column
            If Owner IsNot Nothing Then Owner.ShowRow(Me, row)
            Touch(False)
        End Sub
        Public Sub ClearSelection()
            Sel.Clear() : Touch(False)
        End Sub
        ''' <summary>column = -1 with columnCount = -1 selects whole rows.</summary>
        Public Sub AddSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Sel.Add(New CellRange(row, column, rowCount, columnCount)) : Touch(False)
        End Sub
        Public Function GetSelections() As CellRange()
            Return Sel.ToArray()
        End Function
        Friend Function IsSelected(r As Integer, c As Integer) As Boolean
            Return Sel.Any(Function(s) r >= s.Row AndAlso r < s.Row + s.RowCount AndAlso
                               (s.Column < 0 OrElse (c >= s.Column AndAlso c < s.Column + s.ColumnCount)))
        End Function
    End Class

    Public Class Cell
        Private ReadOnly mSheet As SheetView
        Private mValue As Object
        Friend Sub New(sheet As SheetView)
            mSheet = sheet
        End Sub
        Public Property Tag As Object
        Public Property Value As Object
            Get
                Return mValue
            End Get
            Set(v As Object)
                mValue = v : mSheet.Touch(False)
            End Set
        End Property
    End Class

    Public Class CellAccess
        Private ReadOnly mSheet As SheetView
        Friend Sub New(sheet As SheetView)
            mSheet = sheet
        End Sub
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return mSheet.GetCell(row, column)
            End Get
        End Property
    End Class

    Public Class Column
        Private ReadOnly mSheet As SheetView
        Private mLabel As String = ""
        Private mWidth As Single = 60
        Friend Sub New(sheet As SheetView)
            mSheet = sheet
        End Sub
        Public ReadOnly Property Index As Integer
            Get
                Return mSheet.ColumnIndex(Me)
            End Get
        End Property
        ''' <summary>The header text (same as ColumnHeader.Cells.Get(0, i).Value).</summary>
        Public Property Label As String
            Get
                Return mLabel
            End Get
            Set(v As String)
                mLabel = v : mSheet.Touch(False)
            End Set
        End Property
        Public Property Width As Single
            Get
                Return mWidth
            End Get
            Set(v As Single)
                mWidth = v : mSheet.Touch(True)
            End Set
        End Property
        Public Property Tag As Object
        Public Property Locked As Boolean
        Public Property CellType As Object
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
    End Class

    Public Class ColumnCollection
        Private ReadOnly mSheet As SheetView
        Friend Sub New(sheet As SheetView)
            mSheet = sheet
        End Sub
        ''' <summary>The column whose Label or Tag equals label, else Nothing.</summary>
        Default Public ReadOnly Property Item(label As String) As Column
            Get
                For i = 0 To mSheet.ColumnCount - 1
                    Dim c = mSheet.GetColumn(i)
                    If c.Label = label OrElse (TypeOf c.Tag Is String AndAlso CStr(c.Tag) = label) Then Return c
                Next
                Return Nothing
            End Get
        End Property
        Public Function [Get](index As Integer) As Column
            Return mSheet.GetColumn(index)
        End Function
    End Class

    ''' <summary>Rows or columns of an area: only Default is used.</summary>
    Public Class AxisInfo
        Friend Sub New(sheet As SheetView)
            [Default] = New AxisDefault(sheet)
        End Sub
        Public ReadOnly Property [Default] As AxisDefault
    End Class
    Public Class AxisDefault
        Private ReadOnly mSheet As SheetView
        Private mHeight As Single = 20
        Friend Sub New(sheet As SheetView)
            mSheet = sheet
        End Sub
        Public Property VisualStyles As VisualStyles
        Public Property Resizable As Boolean = True
        Public Property Height As Single
            Get
                Return mHeight
            End Get
            Set(v As Single)
                mHeight = v : mSheet.Touch(True)
                If mSheet.Owner IsNot Nothing Then mSheet.Owner.RowHeightSet(mSheet)
            End Set
        End Property
    End Class

    ''' <summary>A header, footer or filter bar of the sheet.</summary>
    Public Class SheetArea
        Private ReadOnly mSheet As SheetView
        Private mColCount As Integer
        Friend Sub New(sheet As SheetView)
            mSheet = sheet : Columns = New AxisInfo(sheet) : Rows = New AxisInfo(sheet) : Cells = New HeaderCells(sheet)
        End Sub
        Public ReadOnly Property Columns As AxisInfo
        Public ReadOnly Property Rows As AxisInfo
        Public ReadOnly Property Cells As HeaderCells
        Public Property DefaultStyle As New NamedStyle
        ''' <summary>For the row header: 0 hides it.</summary>
        Public Property ColumnCount As Integer
            Get
                Return mColCount
            End Get
            Set(v As Integer)
                mColCount = v : mSheet.Touch(True)
            End Set
        End Property
    End Class
    Public Class HeaderCells
        Private ReadOnly mSheet As SheetView
        Friend Sub New(sheet As SheetView)
            mSheet = sheet
        End Sub
        ''' <summary>
        ''' The row argument is ignored, so every header row maps to the column's single Label,
        ''' whereas Spread keeps separate text for each column header row.
        ''' </summary>
        Public Function [Get](row As Integer, column As Integer) As HeaderCell
            Return New HeaderCell(mSheet.GetColumn(column))
        End Function
    End Class
    ''' <summary>A column header cell: its Value is the column's Label.</summary>
    Public Class HeaderCell
        Private ReadOnly mCol As Column
        Friend Sub New(col As Column)
            mCol = col
        End Sub
        Public Property Value As Object
            Get
                Return mCol.Label
            End Get
            Set(v As Object)
                mCol.Label = If(v Is Nothing, "", v.ToString())
            End Set
        End Property
    End Class
End Namespace
