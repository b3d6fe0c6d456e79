' Stand-in for DevComponents DotNetBar (DevComponents.DotNetBar): style enums and classes, OfficeForm, PanelEx, LabelX.
Namespace DevComponents.DotNetBar

    Public Enum eButtonColor : OrangeWithBackground : Office2007WithBackground : Flat : End Enum
    Public Enum eDotNetBarStyle : StyleManagerControlled : Office2007 : Office2010 : End Enum
    Public Enum eColorSchemePart : PanelBackground : PanelBackground2 : PanelBorder : PanelText : ItemBackground : ItemBackground2 : ItemSeparator : End Enum
    Public Enum eCornerType : Square : End Enum
    Public Enum eShortcut : F2 : AltDown : End Enum
    Public Enum eStyleBorderType : Solid : End Enum
    Public Enum eBorderType : SingleLine : End Enum
    Public Enum eSymbolSet : Material : End Enum

    ' A colour given by a scheme part (styling only).
    Public Class ColorPart
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ' One style class for every styling object the designers touch; values are only kept.
    Public Class ElementStyle
        Public Property [Class] As String
        Public Property CornerType As eCornerType
        Public Property Alignment As StringAlignment
        Public ReadOnly Property BackColor1 As New ColorPart
        Public ReadOnly Property BackColor2 As New ColorPart
        Public ReadOnly Property BorderColor As New ColorPart
        Public ReadOnly Property ForeColor As New ColorPart
        Public Property Border As eBorderType
        Public Property GradientAngle As Integer
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderTop As eStyleBorderType
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderTopWidth As Integer
    End Class

    ''' <summary>
    ''' This stub has an empty body, unlike DotNetBar, where this class carries the corner sizes of
    ''' a rounded button shape.
    ''' </summary>
    Public Class RoundRectangleShapeDescriptor
    End Class

    Public Class OfficeForm
        Inherits Form
        ''' <summary>
        ''' EnableGlass is only kept, so the form draws as a plain Form rather than as DotNetBar's
        ''' styled window.
        ''' </summary>
        Public Property EnableGlass As Boolean
    End Class

    Public Class PanelEx
        Inherits Panel
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public ReadOnly Property Style As New ElementStyle
    End Class

    Public Class LabelX
        Inherits Label
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Symbol As String
        Public Property SymbolSize As Single
        Public Property PaddingTop As Integer
            Get
                Return Padding.Top
            End Get
            Set(value As Integer)
                Padding = New Padding(Padding.Left, value, Padding.Right, Padding.Bottom)
            End Set
        End Property
    End Class

End Namespace
