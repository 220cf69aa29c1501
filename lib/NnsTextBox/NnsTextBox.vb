' 入力テキストボックス: 数字・日付・文字の入力制限と、抜ける時の範囲チェック・既定値・書式。
Imports System.ComponentModel
Imports System.Globalization
Imports System.Text

Public Class NnsTextBox
    Inherits TextBox

    Public Enum USE_MODE
        Num = 1
        数字 = Num
        Dat = 2
        Chr = 3
        HANSLH = 4
        ZENSLH = 5
    End Enum

    Public Enum CHAR_MODE
        NONE = 0
        FullChar = 1
        文字_数字 = 2
    End Enum

    Public Class CellAttr
    End Class

    'F1・F3 などをマウスで押す間、全ボックスのチェックを止める
    Public Shared Property NnsExitCheckSh As Boolean = True

    Public Property NnsMode As USE_MODE
    Public Property NnsCharMode As CHAR_MODE
    Public Property NnsDecimal As Short
    Public Property NnsDefault As String = ""
    Public Property NnsErrValue As Boolean
    Public Property NnsExitCheck As Boolean = True
    Public Property NnsFormat As String = ""
    ''' <summary>
    ''' Counted in Shift_JIS bytes: half-width characters take 1 byte and full-width characters 2,
    ''' so a limit of 4 fits ab plus one kanji.
    ''' </summary>
    Public Property NnsMaxByte As Short = Short.MaxValue
    Public Property NnsMaxValue As Decimal = Decimal.MaxValue
    Public Property NnsMinValue As Decimal = Decimal.MinValue
    Public Property NnsMsg As String = ""
    Public Property NnsNextFocus As Boolean
    Public Property NnsOnlyChar As String = ""
    Public Property NnsSelAll As Boolean
    Public Property Nnsﾏｲﾅｽ As Boolean

    Private Shared ReadOnly mencSJIS As Encoding = Encoding.GetEncoding("shift_jis")

    Protected Overrides Sub OnEnter(e As EventArgs)
        MyBase.OnEnter(e)
        If NnsSelAll Then SelectAll()
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        'フォームの処理がフォーカスを動かしていなければ次へ
        If e.KeyCode = Keys.Enter AndAlso NnsNextFocus AndAlso Focused Then
            FindForm()?.SelectNextControl(Me, True, True, True, True)
        End If
    End Sub

    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        Dim c As Char = e.KeyChar
        If c = ControlChars.Cr Then
            ' Enter is swallowed so it is never inserted into the text.
            e.Handled = True
        ElseIf Not Char.IsControl(c) Then
            ' The new length is measured as the text with its selection removed plus the typed
            ' character. Putting the character at the end rather than at the caret leaves the byte
            ' count the same.
            e.Handled = Not fncCharOK(c) OrElse
                mencSJIS.GetByteCount(Text.Remove(SelectionStart, SelectionLength) & c) > NnsMaxByte
        End If
        MyBase.OnKeyPress(e)
    End Sub

    Private Function fncCharOK(c As Char) As Boolean
        Dim bln数字 As Boolean = c >= "0"c AndAlso c <= "9"c
        ' A non-empty NnsOnlyChar limits input to its characters before the mode rules apply.
        If NnsOnlyChar <> "" AndAlso NnsOnlyChar.IndexOf(c) < 0 Then Return False
        Select Case NnsMode
            Case USE_MODE.Num, USE_MODE.HANSLH, USE_MODE.ZENSLH
                ' The minus sign and decimal point may be typed anywhere; a misplaced one is
                ' caught when fncCheck parses the value.
                Return bln数字 OrElse (c = "-"c AndAlso Nnsﾏｲﾅｽ) OrElse (c = "."c AndAlso NnsDecimal > 0)
            Case USE_MODE.Dat
                Return bln数字 OrElse c = "/"c
        End Select
        Return True
    End Function

    Protected Overrides Sub OnValidating(e As CancelEventArgs)
        If NnsExitCheck AndAlso NnsExitCheckSh Then
            ' An empty box takes NnsDefault before it is checked.
            If Text = "" Then Text = NnsDefault
            NnsErrValue = Not fncCheck()
            If NnsErrValue Then
                If NnsMsg <> "" Then MessageBox.Show(NnsMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                SelectAll()
                ' Cancelling keeps focus in the box until the value passes.
                e.Cancel = True
            End If
        End If
        MyBase.OnValidating(e)
    End Sub

    '範囲内なら書式を掛けて True
    Private Function fncCheck() As Boolean
        ' Mode 0, unset because no member has that value, and Chr accept anything.
        If Text = "" OrElse NnsMode = 0 OrElse NnsMode = USE_MODE.Chr Then Return True
        ' 1,234 becomes 1234; in date mode, 3/15 becomes 315 before it is completed.
        Dim s As String = Text.Replace(",", "").Replace("/", "")
        Dim dec As Decimal
        If NnsMode = USE_MODE.Dat Then s = fncDate(s)
        ' Dates are compared as yyyyMMdd numbers, so the range limits for a date box are 8-digit
        ' numbers.
        If Not Decimal.TryParse(s, dec) OrElse dec < NnsMinValue OrElse dec > NnsMaxValue Then Return False
        Text = If(NnsFormat = "", s, Format(dec, NnsFormat))
        Return True
    End Function

    '日・月日・年月日(6/8桁)を yyyyMMdd に補う。日付でなければ ""
    Private Shared Function fncDate(s As String) As String
        Dim strToday As String = Today.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
        Dim dt As Date
        Select Case s.Length
            ' Example: 5 becomes today's year and month plus 05, and 315 becomes today's year plus
            ' 0315. A 6-digit value gets the first two digits of today's year.
            Case 1, 2 : s = strToday.Substring(0, 6) & s.PadLeft(2, "0"c)
            Case 3, 4 : s = strToday.Substring(0, 4) & s.PadLeft(4, "0"c)
            Case 6 : s = strToday.Substring(0, 2) & s
            Case 8
            Case Else : Return ""
        End Select
        ' TryParseExact rejects impossible values such as month 13, giving an empty string that
        ' then fails the check.
        Return If(Date.TryParseExact(s, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, dt), s, "")
    End Function

End Class
