Public Class frmScreenLocationSetting

    ''' <summary>
    ''' The shared settings; the edits reach them, and disk, only through 저장.
    ''' </summary>
    ReadOnly ms As My.MySettings = My.Settings

    Public Sub New()
        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        ii_X.Value = ms.x
        ii_Y.Value = ms.y
        ii_width.Value = ms.w
        ii_height.Value = ms.h
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ms.x = ii_X.Value
        ms.y = ii_Y.Value
        ms.w = ii_width.Value
        ms.h = ii_height.Value
        ' Persists all four values to the user's settings; closing any other way discards edits.
        ms.Save()
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
