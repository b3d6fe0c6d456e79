' Entry point that opens frmScreenShotControl only after a test read of the settings reports no
' error.
Imports pelnodexModCommon

Module Program

    Private Function ErrorOfMySetting() As Boolean
        Try
            ' Reading h only checks that the settings load; the value itself is discarded.
            Dim v As String = My.MySettings.Default.h
            Return False
        Catch ex As Exception
            Return CsException.ErrorOfMySetting(ex)
        End Try
    End Function

    <STAThread>
    Public Sub Main()

        If ErrorOfMySetting() Then
            ' 오류나면 STOP
        Else
            Application.Run(My.Forms.frmScreenShotControl)
        End If

    End Sub

End Module
