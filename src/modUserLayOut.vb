''' <summary>
''' Turns window repainting of a control off and back on by sending WM_SETREDRAW through the Windows
''' API, with wParam 0 to suspend and 1 to resume.
''' </summary>
Module modUserLayOut
    Private Const WM_SETREDRAW = 11

    Declare Function SendMessage Lib "user32" _
        Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, _
        ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public Sub ResumeDrawing( _
            ByVal Target As Control, ByVal Redraw As Boolean)
        SendMessage(Target.Handle, WM_SETREDRAW, 1, 0)
        ' Redraw forces an immediate repaint; the one-argument overload always requests it.
        If Redraw Then Target.Refresh()
    End Sub

    Public Sub SuspendDrawing( _
            ByVal Target As Control)
        SendMessage(Target.Handle, WM_SETREDRAW, 0, 0)
    End Sub
    Public Sub ResumeDrawing(ByVal Target As Control)
        ResumeDrawing(Target, True)
    End Sub

End Module
