''' <summary>
''' 여러 이미지를 경량화 된 형태로 표시해주는 뷰어
''' </summary>
Public Class frmImageViewer_MDI

    ''' <summary>
    ''' pDoc is declared WithEvents, but no handler for it and no other use of it appears in this
    ''' class.
    ''' </summary>
    Private WithEvents pDoc As Printing.PrintDocument

    Private images() As Image
    ''' <summary>
    ''' Holds the child viewers in the same order as the input images; the Shown handler reads this
    ''' list to tile them, so both steps depend on that order.
    ''' </summary>
    Private ReadOnly frms As List(Of Form)

    Public Sub New(imgs As Image())

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

        Me.SuspendLayout()

        ' 자식뷰어 초기설정
        frms = New List(Of Form)
        For Each img As Image In imgs
            ' Each child gets a manual start position far off-screen, so it does not appear at a
            ' default spot before the Shown handler moves it into the grid.
            Dim f As frmImageViewer = New frmImageViewer(img, 0, False, "", "", "") With
                {
                    .MdiParent = Me,
                    .StartPosition = FormStartPosition.Manual,
                    .Location = New Point(-1000, -1000),
                    .ControlBox = False,
                    .Text = ""
                }
            f.Show()
            frms.Add(f)
        Next

        ' 이미지 멤버변수에 할당
        Me.images = imgs

        Me.ResumeLayout()

    End Sub

    Private Sub frmImageViewer_MDI_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Me.SuspendLayout()

        ' 위치 설정
        Dim halfW As Double = Me.ClientSize.Width / 2
        Dim halfH As Double = Me.ClientSize.Height / 2
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        ' Tiles the children two per row, each half the client width and height: k flips the
        ' column and j is updated after placement. Trace: forms 1 and 2 go at top 0 (left 0, then
        ' halfW), and forms 3 and 4 go at top halfH.
        For Each frm As Form In frms
            i += 1
            frm.Size = New Size(halfW, halfH)
            frm.Left = If(k = 0, 0, halfW)
            frm.Top = halfH * j
            j = i \ 2
            k = If(k = 1, 0, 1)
        Next

        Me.ResumeLayout()

    End Sub


    Public ReadOnly Property IsVisible As Boolean
        Get
            Return Me.Visible
        End Get
    End Property


End Class
