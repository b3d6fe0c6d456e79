Namespace cspVarSetup
    Public Class clsVarSetup
        ' The logged-in user; ID is stamped on the rows written.
        Public Structure userRecord
            Public ID As String
        End Structure

        ' A table that modCommon.TableCreate creates when missing; Group picks the kind of table.
        Public Class CreateTableRecord
            Public ReadOnly DB As String, Table As String, Group As String
            Public Sub New(db As String, table As String, group As String)
                Me.DB = db : Me.Table = table : Me.Group = group
            End Sub
        End Class
    End Class
End Namespace
