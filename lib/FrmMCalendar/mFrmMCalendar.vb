''' <summary>
''' 日付を選ぶカレンダー。選んだ日付は mblnOutFlag = True と mdtmOutDate。Escape・閉じるは選択なし。
''' Ini週開始曜日: 週の始まり(0:日曜 ... 6:土曜)
''' </summary>
Public Class mFrmMCalendar
    Inherits Form

    Public WithEvents mclMCalender1 As New MonthCalendar With {.MaxSelectionCount = 1, .Location = New Point(0, 0)}
    Public mblnOutFlag As Boolean = False
    Public mdtmOutDate As Date

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ' With Manual placement the window opens at whatever Location the caller sets before
        ' showing it.
        StartPosition = FormStartPosition.Manual
        ' KeyPreview lets the form's KeyDown see Enter and Escape before the calendar control
        ' does.
        KeyPreview = True
        Controls.Add(mclMCalender1)
        ClientSize = mclMCalender1.Size
    End Sub

    Public WriteOnly Property Ini週開始曜日 As Integer
        Set(value As Integer)
            ' Maps the 0 = Sunday numbering onto the Day enum, which starts at Monday: 0 gives
            ' (0+6) Mod 7 = 6 = Day.Sunday, 1 gives 0 = Day.Monday, and 6 gives 5 = Day.Saturday.
            mclMCalender1.FirstDayOfWeek = CType((value + 6) Mod 7, Day)
        End Set
    End Property

    Private Sub mclMCalender1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles mclMCalender1.DateSelected
        ' MaxSelectionCount is 1, so the end of the selected range is the single day that was
        ' picked.
        mdtmOutDate = e.End
        mblnOutFlag = True
        Close()
    End Sub

    Private Sub mFrmMCalendar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                mdtmOutDate = mclMCalender1.SelectionEnd
                mblnOutFlag = True
                Close()
            Case Keys.Escape
                Close()
        End Select
    End Sub

End Class
