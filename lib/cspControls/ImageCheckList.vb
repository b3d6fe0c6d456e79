Namespace cspControls
    ''' <summary>Scrolling list of images, each fitted into WidthOfItem x HeightOfItem with a check box, wrapping left to right.</summary>
    Public Class ImageCheckList
        Inherits FlowLayoutPanel

        ''' <summary>
        ''' Each entry is a bordered panel holding the image and its check box; the image field is
        ''' kept so GetImageList can return it without going through the PictureBox.
        ''' </summary>
        Private Class Item
            Inherits Panel
            Public ReadOnly Image As Image
            Public ReadOnly Check As New CheckBox With {.Dock = DockStyle.Top, .Height = 20}

            Public Sub New(image As Image, checked As Boolean)
                Me.Image = image
                BorderStyle = BorderStyle.FixedSingle
                Check.Checked = checked
                ' The PictureBox is added before the check box, so docking places the check box
                ' along the top first and the picture fills the remaining height.
                Controls.Add(New PictureBox With {.Dock = DockStyle.Fill, .Image = image, .SizeMode = PictureBoxSizeMode.Zoom})
                Controls.Add(Check)
            End Sub
        End Class

        ''' <summary>
        ''' These are the default item sizes used by Add; the properties below also resize entries
        ''' already present.
        ''' </summary>
        Private _heightOfItem As Integer = 140
        Private _widthOfItem As Integer = 180

        Public Sub New()
            AutoScroll = True
            WrapContents = True
        End Sub

        Public Property HeightOfItem As Integer
            Get
                Return _heightOfItem
            End Get
            Set(value As Integer)
                _heightOfItem = value
                For Each it In Items : it.Height = value : Next
            End Set
        End Property

        Public Property WidthOfItem As Integer
            Get
                Return _widthOfItem
            End Get
            Set(value As Integer)
                _widthOfItem = value
                For Each it In Items : it.Width = value : Next
            End Set
        End Property

        ''' <summary>
        ''' A new list is built from the panel's children on each call, so callers can remove
        ''' controls while looping over it; only Item children are included.
        ''' </summary>
        Private ReadOnly Property Items As List(Of Item)
            Get
                Return Controls.OfType(Of Item).ToList()
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Sub Add(image As Image, checked As Boolean)
            ' New entries take the current width and height, e.g. 180 by 140 before either
            ' property is set.
            Dim it As New Item(image, checked) With {.Size = New Size(_widthOfItem, _heightOfItem)}
            Controls.Add(it)
            ' Scrolls so the newly added entry, last in the flow, is visible.
            ScrollControlIntoView(it)
        End Sub

        ''' <summary>The images of the checked items, in list order.</summary>
        Public Function GetImageList() As List(Of Image)
            Return Items.Where(Function(x) x.Check.Checked).Select(Function(x) x.Image).ToList()
        End Function

        Public Sub ClearCheckedItems()
            ' The checked entries are copied into a list first, so removing them from Controls
            ' does not disturb the loop.
            For Each it In Items.Where(Function(x) x.Check.Checked).ToList()
                Controls.Remove(it)
                ' Removing the panel alone leaves it alive; Dispose releases it and its child
                ' controls.
                it.Dispose()
            Next
        End Sub

        Public Sub ClearAll()
            For Each it In Items
                Controls.Remove(it)
                it.Dispose()
            Next
        End Sub
    End Class
End Namespace
