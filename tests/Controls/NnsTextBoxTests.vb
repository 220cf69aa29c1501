' NnsTextBox: 入力制限、抜ける時のチェック (範囲・既定値・日付補完)、Enter で次へ。
Imports Xunit

<Collection("Forms")>
Public Class NnsTextBoxTests
    Implements IDisposable

    ''' <summary>
    ''' Subclass that reaches the box's protected OnKeyPress and OnKeyDown, so tests can feed keys
    ''' without a keyboard. Press returns True when the box let the character through, that is, when
    ''' its handler left Handled False.
    ''' </summary>
    Private Class TestBox
        Inherits NnsTextBox.NnsTextBox
        Public Function Press(c As Char) As Boolean
            Dim e As New KeyPressEventArgs(c)
            OnKeyPress(e)
            Return Not e.Handled
        End Function
        Public Sub PressEnter()
            OnKeyDown(New KeyEventArgs(Keys.Enter))
        End Sub
    End Class

    Private ReadOnly mfrm As New Form
    ''' <summary>
    ''' The box under test starts in Num mode. mtxtNext is the control it is left for and the one
    ''' Enter should move to.
    ''' </summary>
    Private ReadOnly mtxt As New TestBox With {.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Num}
    Private ReadOnly mtxtNext As New TestBox

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a fresh form and boxes. The
    ''' form must be shown before Focus can take effect.
    ''' </summary>
    Public Sub New()
        mtxtNext.Top = 40
        mfrm.Controls.AddRange({mtxt, mtxtNext})
        mfrm.Show()
        ' The exit check is a shared switch. It is turned on here for every test, and a test that
        ' turns it off sets it back afterwards.
        NnsTextBox.NnsTextBox.NnsExitCheckSh = True
        mtxt.Focus()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mfrm.Dispose()
    End Sub

    '次のボックスへ移ろうとする。移れたら True
    Private Function fncLeave(strText As String) As Boolean
        mtxt.Text = strText
        mtxtNext.Focus()
        Application.DoEvents()
        ' Leaving is tried by focusing the next box and pumping messages. If the box's exit check
        ' refuses the value, the focus stays put and this returns False.
        Return mtxtNext.Focused
    End Function

    <Fact>
    Public Sub OutOfRange_KeepsFocusAndSetsErr_UntilValueIsGood()
        mtxt.NnsMinValue = 1
        mtxt.NnsMaxValue = 99
        Assert.False(fncLeave("100"))
        Assert.True(mtxt.NnsErrValue)
        Assert.True(fncLeave("5"))
        Assert.False(mtxt.NnsErrValue)
    End Sub

    <Fact>
    Public Sub ExitCheckShOff_LetsOutOfRangeValueLeave()
        mtxt.NnsMaxValue = 99
        NnsTextBox.NnsTextBox.NnsExitCheckSh = False
        Assert.True(fncLeave("100"))
        ' Restored so later tests in the collection start with the exit check on.
        NnsTextBox.NnsTextBox.NnsExitCheckSh = True
    End Sub

    <Fact>
    Public Sub Empty_TakesDefault()
        mtxt.NnsDefault = "0"
        Assert.True(fncLeave(""))
        Assert.Equal("0", mtxt.Text)
    End Sub

    <Fact>
    Public Sub Num_RefusesLetters_MinusOnlyWithMinus_PointOnlyWithDecimal()
        Assert.True(mtxt.Press("7"c))
        Assert.False(mtxt.Press("a"c))
        Assert.False(mtxt.Press("-"c))
        Assert.False(mtxt.Press("."c))
        mtxt.Nnsﾏｲﾅｽ = True
        mtxt.NnsDecimal = 1
        Assert.True(mtxt.Press("-"c))
        Assert.True(mtxt.Press("."c))
    End Sub

    <Fact>
    Public Sub MaxByte_CountsShiftJisBytes()
        mtxt.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Chr
        mtxt.NnsMaxByte = 4
        mtxt.Text = "ｱｲ"
        ' In Shift_JIS the two half-width kana take 1 byte each and 漢 takes 2, so adding it
        ' reaches exactly the 4-byte limit and is accepted. A further "A" would make 5 bytes and
        ' is refused.
        mtxt.SelectionStart = 2
        Assert.True(mtxt.Press("漢"c))
        mtxt.Text = "ｱｲ漢"
        mtxt.SelectionStart = 3
        Assert.False(mtxt.Press("A"c))
    End Sub

    <Theory>
    <InlineData("1215", "/12/15")>
    <InlineData("20261215", "2026/12/15")>
    Public Sub Dat_CompletesToYyyyMmDd(strIn As String, strOut As String)
        mtxt.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Dat
        mtxt.NnsFormat = "0000/00/00"
        Assert.True(fncLeave(strIn))
        ' A four-digit entry is read as month and day, so the box supplies the current year.
        If strOut.StartsWith("/") Then strOut = Today.Year.ToString & strOut
        Assert.Equal(strOut, mtxt.Text)
    End Sub

    <Fact>
    Public Sub Dat_BadDateIsAnError()
        mtxt.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Dat
        ' Read as month 13 and day 32, which is no date, so the box keeps the focus and flags the
        ' error.
        Assert.False(fncLeave("1332"))
        Assert.True(mtxt.NnsErrValue)
    End Sub

    <Fact>
    Public Sub Enter_MovesToNextOnlyWithNextFocus()
        ' Without NnsNextFocus, Enter leaves the focus where it is.
        mtxt.PressEnter()
        Application.DoEvents()
        Assert.True(mtxt.Focused)
        mtxt.NnsNextFocus = True
        mtxt.PressEnter()
        Application.DoEvents()
        Assert.True(mtxtNext.Focused)
    End Sub

End Class
