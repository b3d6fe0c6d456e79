Imports System.Collections.Specialized

Namespace pelnodexModCommon
    ''' <summary>Saves and restores the location and size of a form and its named controls as "name|x|y|w|h" strings.</summary>
    Public Module modControlsSize
        Public Sub ControlsSize_MakeCollection(form As Form, ByRef collection As StringCollection)
            collection = New StringCollection
            ' The form's normal bounds, also when it is maximized.
            Dim b = If(form.WindowState = FormWindowState.Normal, form.Bounds, form.RestoreBounds)
            collection.Add(String.Join("|", form.Name, b.X, b.Y, b.Width, b.Height))
            AddControls(form, collection)
        End Sub

        Private Sub AddControls(parent As Control, collection As StringCollection)
            For Each c As Control In parent.Controls
                ' Child viewer forms shown inside a panel keep their own layout.
                If TypeOf c Is Form Then Continue For
                If c.Name <> "" Then collection.Add(String.Join("|", c.Name, c.Left, c.Top, c.Width, c.Height))
                AddControls(c, collection)
            Next
        End Sub

        Public Sub ControlsSize_Load(form As Form, collection As StringCollection)
            If collection Is Nothing OrElse collection.Count = 0 Then Exit Sub
            Dim d As New Dictionary(Of String, Rectangle)
            For Each s As String In collection
                Dim a = s.Split("|"c)
                If a.Length = 5 Then d(a(0)) = New Rectangle(CInt(a(1)), CInt(a(2)), CInt(a(3)), CInt(a(4)))
            Next
            Dim r As Rectangle
            If d.TryGetValue(form.Name, r) Then
                form.StartPosition = FormStartPosition.Manual
                form.Bounds = r
            End If
            LoadControls(form, d)
        End Sub

        ' Parents before children, so a parent's anchoring does not change a restored child.
        Private Sub LoadControls(parent As Control, d As Dictionary(Of String, Rectangle))
            For Each c As Control In parent.Controls
                Dim r As Rectangle
                If c.Name <> "" AndAlso d.TryGetValue(c.Name, r) Then c.Bounds = r
                LoadControls(c, d)
            Next
        End Sub
    End Module
End Namespace
