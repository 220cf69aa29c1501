' ヘッダーパネル: 0 タイトル、1 プログラムID、2 バージョン、3～8 店舗・端末・担当者の項目名と値、9 担当者名。
Public Class cntHeadPanel
    Inherits UserControl

    ''' <summary>
    ''' The labels show these texts only when mcntHP_Disp copies them.
    ''' </summary>
    Public mcntHP_NAME(9) As String

    Private ReadOnly mlblName(9) As Label

    Public Sub New()
        For i As Integer = 0 To 9
            mlblName(i) = New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
            Controls.Add(mlblName(i))
        Next
        ' The title uses the control's own font family at size 16, in bold.
        mlblName(0).Font = New Font(Font.FontFamily, 16, FontStyle.Bold)
        mlblName(1).TextAlign = ContentAlignment.MiddleRight
        mlblName(2).TextAlign = ContentAlignment.MiddleRight
        mcntHP_Init()
    End Sub

    Public Sub mcntHP_Init()
        For i As Integer = 0 To 9
            mcntHP_NAME(i) = ""
        Next
    End Sub

    Public Sub mcntHP_Disp()
        For i As Integer = 0 To 9
            mlblName(i).Text = mcntHP_NAME(i)
        Next
        Refresh()
    End Sub

    ' Laid out in OnLayout, after the form's auto-scaling has scaled this panel and its labels.
    Protected Overrides Sub OnLayout(e As LayoutEventArgs)
        MyBase.OnLayout(e)
        ' Layout can run while the labels are still being created in the constructor.
        If mlblName(9) Is Nothing Then Return
        ' The top half holds the title on the left and, on the right, the ID and version stacked
        ' in three-tenths of the width.
        Dim intH As Integer = Height \ 2
        Dim intW As Integer = (Width - 8) \ 10
        mlblName(0).SetBounds(4, 0, Width - 8 - intW * 3, intH)
        mlblName(1).SetBounds(Width - 4 - intW * 3, 0, intW * 3, intH \ 2)
        mlblName(2).SetBounds(Width - 4 - intW * 3, intH \ 2, intW * 3, intH \ 2)
        '2 段目 (右 2/3、左は画面のプリンター・処理区分の欄): 店舗・端末・担当者 (項目名・値) と担当者名 (幅 2)
        Dim intX As Integer = Width \ 3
        ' Eight cells share the width right of the first third: labels 3 to 8 take one each and
        ' label 9 takes two. With a width of 900, a cell is 74 and label 9 starts at 744 with a
        ' width of 148.
        Dim intC As Integer = (Width - intX - 4) \ 8
        For i As Integer = 3 To 9
            mlblName(i).SetBounds(intX + (i - 3) * intC, intH, If(i = 9, intC * 2, intC), Height - intH)
        Next
    End Sub

End Class
