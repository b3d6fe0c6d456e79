' Stands in for FarPoint Spread: cell types (the grid draws check boxes, images and text by type).
Namespace FarPoint.Win.Spread.CellType
    Public Class BaseCellType
    End Class
    Public Class TextCellType
        Inherits BaseCellType
    End Class
    Public Class GeneralCellType
        Inherits BaseCellType
    End Class
    Public Class FilterBarCellType
        Inherits BaseCellType
        Public Property FormatString As String
    End Class
    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public ReadOnly Property Picture As New CheckBoxPictures
    End Class
    ''' <summary>Pictures for the check states; kept but not drawn.</summary>
    Public Class CheckBoxPictures
        Public Property [False] As Image
        Public Property FalseDisabled As Image
        Public Property FalsePressed As Image
        Public Property Indeterminate As Image
        Public Property IndeterminateDisabled As Image
        Public Property IndeterminatePressed As Image
        Public Property [True] As Image
        Public Property TrueDisabled As Image
        Public Property TruePressed As Image
    End Class
    ''' <summary>
    ''' The grid ignores these three properties and always fits the image into the cell with its
    ''' aspect kept, whereas Spread draws by Style and clears pixels near TransparencyColor.
    ''' </summary>
    Public Class ImageCellType
        Inherits BaseCellType
        Public Property Style As RenderStyle
        Public Property TransparencyColor As Color
        Public Property TransparencyTolerance As Integer
    End Class
    Public Class HeaderRenderer
        Public Property Name As String
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property DarkColor As Color
        Public Property LightColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property HorizontalAlignment As HorizontalAlignment
        Public Property VerticalAlignment As VerticalAlignment
        Public Property TextRotationAngle As Double
    End Class
    Public Class ColumnHeaderRenderer
        Inherits HeaderRenderer
    End Class
    Public Class RowHeaderRenderer
        Inherits HeaderRenderer
    End Class
End Namespace
