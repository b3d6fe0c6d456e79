Imports cspModCommon.modCommon

Namespace pelnodexModCommon
    ' Coded lists in table baselist, one list per bl_gubun.
    Public Class clsBaseList
        ' The given columns of the list's rows.
        Public Shared Function Get_DataTable(gubun As String, code As String, columns As String()) As DataTable
            Return My_SELECT(myCon, $"SELECT {String.Join(", ", columns)} FROM baselist WHERE bl_gubun = ?1", WSREC.DBDir, gubun)
        End Function

        ' bl_myung holds the position zero-padded, so it sorts as text in numeric order.
        Public Shared Sub Replace(gubun As String, code As String, order As Integer)
            Using cmd = NewCommand(myCon, "REPLACE INTO baselist (bl_gubun, bl_code, bl_myung) VALUES (?1, ?2, ?3)",
                                   WSREC.DBDir, gubun, code, order.ToString("00000"))
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class
End Namespace
