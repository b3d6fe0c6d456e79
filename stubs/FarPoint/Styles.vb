' Stands in for FarPoint Spread: enums, skins, styles, renderers and input maps (kept values only, no effect).
Namespace FarPoint.Win
    Public Enum VisualStyles
        Inherit
        Off
    End Enum
    Public Enum RenderStyle
        Normal
        Tile
    End Enum
    Public Enum HorizontalAlignment
        Left
    End Enum
    Public Enum VerticalAlignment
        Top
    End Enum
End Namespace

Namespace FarPoint.Win.Spread
    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum
    Public Enum CellVerticalAlignment
        General
        Top
        Center
    End Enum
    Public Enum LegacyBehaviors
        None
    End Enum
    Public Enum TabStripPolicy
        Always
    End Enum
    Public Enum ScrollBarPolicy
        Never
    End Enum
    Public Enum InputMapMode
        WhenFocused
        WhenAncestorOfFocused
    End Enum
    Public Enum OperationMode
        Normal
    End Enum
    ''' <summary>Actions named in input maps (kept only).</summary>
    Public Class SpreadActions
        ''' <summary>
        ''' Every field here stays Nothing, unlike FarPoint, where each holds an action object that
        ''' an input map entry runs.
        ''' </summary>
        Public Shared ReadOnly CSEStopEditing, CancelEditing, ClearCell, ClearSelectedCellsData, ClipboardCopy, ClipboardCut, ClipboardPasteAll, _
            ComboShowList, DateTimeNow, ExtendToFirstCell, ExtendToFirstColumn, ExtendToLastCell, ExtendToLastColumn, _
            ExtendToNextColumnVisual, ExtendToNextPageOfColumns, ExtendToNextPageOfRows, ExtendToNextRow, ExtendToPreviousColumnVisual, _
            ExtendToPreviousPageOfColumns, ExtendToPreviousPageOfRows, ExtendToPreviousRow, MoveToFirstCell, MoveToFirstColumn, _
            MoveToLastCell, MoveToLastColumn, MoveToNextColumnVisual, MoveToNextColumnWrap, MoveToNextPageOfColumns, _
            MoveToNextPageOfRows, MoveToNextRow, MoveToPreviousColumnVisual, MoveToPreviousColumnWrap, MoveToPreviousPageOfColumns, _
            MoveToPreviousPageOfRows, MoveToPreviousRow, Redo, RotateReference, SelectColumn, SelectRow, SelectSheet, _
            StartEditing, StartEditingFormula, StopEditing, Undo As Object
    End Class

    Public Class Keystroke
        ''' <summary>
        ''' Both constructors discard their arguments, unlike FarPoint, where a keystroke keeps its
        ''' key and modifiers.
        ''' </summary>
        Public Sub New(key As Keys, modifiers As Keys)
        End Sub
        Public Sub New(c As Char)
        End Sub
    End Class
    Public Class InputMap
        Public Property Parent As InputMap
        ''' <summary>
        ''' Put stores nothing in this stub, unlike FarPoint, where it binds the keystroke to the
        ''' action in the map.
        ''' </summary>
        Public Sub Put(ks As Keystroke, action As Object)
        End Sub
    End Class

    Public Class NamedStyle
        ''' <summary>
        ''' The name is ignored and the stub has no Name property, unlike FarPoint, whose NamedStyle
        ''' keeps the name it is given.
        ''' </summary>
        Public Sub New(Optional name As String = Nothing)
        End Sub
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property CellType As Object
        Public Property Renderer As Object
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property VisualStyles As VisualStyles
        Public Property Locked As Boolean
        Public Property Parent As String
    End Class

    Public Class SpreadSkin
        Public Property Name As String
        Public Property ColumnFooterDefaultStyle As NamedStyle
        Public Property ColumnHeaderDefaultStyle As NamedStyle
        Public Property CornerDefaultStyle As NamedStyle
        Public Property DefaultStyle As NamedStyle
        Public Property FilterBarDefaultStyle As NamedStyle
        Public Property FilterBarHeaderDefaultStyle As NamedStyle
        Public Property RowHeaderDefaultStyle As NamedStyle
        Public Property FocusRenderer As Object
        Public Property ScrollBarRenderer As Object
        Public Property SelectionRenderer As Object
        Public Property StatusBarSkin As StatusBarSkin
    End Class
    Public Class StatusBarSkin
        Public Property Name As String
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property ZoomButtonHoverColor As Color
        Public Property ZoomSliderColor As Color
        Public Property ZoomSliderHoverColor As Color
        Public Property ZoomSliderTrackColor As Color
    End Class
    Public Class DefaultSpreadSkins
        Public Shared ReadOnly Office2016White As New SpreadSkin
    End Class
    Public Class DefaultSkins
        Public Shared ReadOnly [Default] As New Object
    End Class

    Public Class DefaultFocusIndicatorRenderer
    End Class
    Public Class DefaultSelectionRenderer
    End Class
    Public Class DefaultScrollBarRenderer
    End Class
    Public Class FlatScrollBarRenderer
        Public Property BackColor As Color
    End Class
    Public Class FpScrollBarButtonCollection
        Public Sub New(buttons As String)
        End Sub
    End Class
    ''' <summary>Settings of a scroll bar; the grid draws its own vertical bar.</summary>
    Public Class ScrollBarSettings
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Name As String
        Public Property Renderer As Object
    End Class
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum
    Public Class CellRange
        Public Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row : Me.Column = column : Me.RowCount = rowCount : Me.ColumnCount = columnCount
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property RowCount As Integer
        Public ReadOnly Property ColumnCount As Integer
    End Class
End Namespace
