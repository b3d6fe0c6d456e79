Imports System.Configuration

Namespace pelnodexModCommon
    Public Class CsException
        ''' <summary>Tells the user the user settings could not be read (with the file, when known). True = stop.</summary>
        Public Shared Function ErrorOfMySetting(ex As Exception) As Boolean
            Dim file As String = Nothing
            Dim e As Exception = ex
            ' Walks the InnerException chain and stops at the first ConfigurationErrorsException
            ' with a file name, so an error wrapped in another still reports its file.
            Do While e IsNot Nothing AndAlso String.IsNullOrEmpty(file)
                If TypeOf e Is ConfigurationErrorsException Then file = CType(e, ConfigurationErrorsException).Filename
                e = e.InnerException
            Loop
            ' The last line shows the innermost exception's message, which may come from deeper in
            ' the chain than the exception the file name was taken from.
            MessageBox.Show("사용자 설정을 읽을 수 없습니다." & vbCrLf & If(String.IsNullOrEmpty(file), "", "설정 파일: " & file & vbCrLf) &
                            "파일을 고치거나 지운 뒤 다시 실행하세요." & vbCrLf & vbCrLf & ex.GetBaseException().Message, "설정 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Function
    End Class
End Namespace
