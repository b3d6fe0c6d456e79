Namespace cspModCommon
    ''' <summary>Combo box items that carry a value besides their display text.</summary>
    Public Class csCombo
        Public Class Item
            Public Property Value As String
            Public Property Text As String
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        Public Shared Sub ItemsAdd(combo As ComboBox, value As String, text As String)
            combo.Items.Add(New Item With {.Value = value, .Text = text})
        End Sub

        ' column 0 is the item's value. Get gives "" with nothing selected; Set leaves the selection
        ' alone when no item has that value.
        Public Shared Property SelectedValue(combo As ComboBox, column As Integer) As String
            Get
                Dim it = TryCast(combo.SelectedItem, Item)
                Return If(it Is Nothing, "", it.Value)
            End Get
            Set(value As String)
                Dim it = combo.Items.OfType(Of Item).FirstOrDefault(Function(x) x.Value = value)
                If it IsNot Nothing Then combo.SelectedItem = it
            End Set
        End Property
    End Class
End Namespace
