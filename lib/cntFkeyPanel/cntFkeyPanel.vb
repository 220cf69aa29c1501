' ファンクションキーパネル: ガイダンス行・プログレスバーと F1～F12 (Shift で F13～F24) のボタン。
Public Class cntFkeyPanel
    Inherits UserControl

    ''' <summary>
    ''' Index 1 to 12 is the plain row and 13 to 24 the Shift row. The flag both enables the button
    ''' and gates cntFkey_Down.
    ''' </summary>
    Public mcntFPintF_FUNC(24) As Boolean
    Public mcntFPstrL_NAME(24) As String
    Public mcntFPstrB_NAME(24) As String
    Public mcntFPcolBColor(24) As Color
    Public mcntFPcolFColor(24) As Color
    Public mcntFPstrMsg As String = ""
    ''' <summary>
    ''' Element 0 is the bar maximum and element 1 the current value. A maximum of 0 or less hides
    ''' the bar.
    ''' </summary>
    Public mcntFPintPbar(1) As Integer

    Public Event cntFkey_Down(ByVal e As Integer)
    Public Event cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer)

    ''' <summary>
    ''' Only indexes 1 to 12 are used, one per on-screen button.
    ''' </summary>
    Private ReadOnly mbtnKey(12) As Button
    Private ReadOnly mlblMsg As New Label With {.BorderStyle = BorderStyle.Fixed3D, .TextAlign = ContentAlignment.MiddleLeft}
    Private ReadOnly mpbrBar As New ProgressBar With {.Visible = False}
    Private mintOffset As Integer   '表示中の段 0:F1～F12 12:F13～F24

    Public Sub New()
        Controls.Add(mlblMsg)
        Controls.Add(mpbrBar)
        For i As Integer = 1 To 12
            ' The loop variable is copied so that each lambda keeps its own button number.
            ' mintOffset is read at click time, so the same button raises 13 to 24 after row 2 is
            ' shown.
            Dim intNo As Integer = i
            mbtnKey(i) = New Button With {.TabStop = False}
            AddHandler mbtnKey(i).Click, Sub() subRaise(mintOffset + intNo)
            AddHandler mbtnKey(i).MouseEnter, Sub() RaiseEvent cntFkey_Mouse(True, mintOffset + intNo)
            AddHandler mbtnKey(i).MouseLeave, Sub() RaiseEvent cntFkey_Mouse(False, mintOffset + intNo)
            Controls.Add(mbtnKey(i))
        Next
        mcntFP_Init()
    End Sub

    ''' <summary>
    ''' Resets only the data arrays. The buttons and label keep their old look until cntsubFP_Disp
    ''' is called.
    ''' </summary>
    Public Sub mcntFP_Init()
        For i As Integer = 0 To 24
            mcntFPintF_FUNC(i) = False
            mcntFPstrL_NAME(i) = ""
            mcntFPstrB_NAME(i) = ""
            mcntFPcolBColor(i) = Color.Empty
            mcntFPcolFColor(i) = Color.Empty
        Next
        mcntFPstrMsg = ""
        mcntFPintPbar(0) = 0
        mcntFPintPbar(1) = 0
    End Sub

    ' 1:F1～F12  2:F13～F24  5:メッセージ  6:プログレスバー
    Public Sub cntsubFP_Disp(ByVal intNo As Integer)
        Select Case intNo
            Case 1, 2
                ' 1 gives offset 0 and 2 gives offset 12, so button 3 shows entry 15 on the Shift
                ' row.
                mintOffset = (intNo - 1) * 12
                For i As Integer = 1 To 12
                    Dim k As Integer = mintOffset + i
                    With mbtnKey(i)
                        .Text = mcntFPstrL_NAME(k) & vbCrLf & mcntFPstrB_NAME(k)
                        .BackColor = mcntFPcolBColor(k)
                        .ForeColor = mcntFPcolFColor(k)
                        .Enabled = mcntFPintF_FUNC(k)
                    End With
                Next
            Case 5
                mlblMsg.Text = mcntFPstrMsg
                ' Refresh paints at once, so the message appears even while the caller is still
                ' busy.
                mlblMsg.Refresh()
            Case 6
                mpbrBar.Visible = mcntFPintPbar(0) > 0
                If mpbrBar.Visible Then
                    mpbrBar.Maximum = mcntFPintPbar(0)
                    ' The value is clamped to the range 0 to maximum. With a maximum of 50, a
                    ' value of 70 shows as 50.
                    mpbrBar.Value = Math.Min(Math.Max(mcntFPintPbar(1), 0), mcntFPintPbar(0))
                End If
                mpbrBar.Refresh()
        End Select
    End Sub

    Public Sub cntsubFP_Focus(ByVal intKey As Integer)
        ' Maps 1 to 24 onto a button, so key 15 focuses button (14 Mod 12) + 1 = 3.
        mbtnKey((intKey - 1) Mod 12 + 1).Focus()
    End Sub

    'フォームの F キー (1～12、Shift 中は 13～24)
    Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
        ' Only 1 to 12 are shifted. Numbers above 12 pass through unchanged.
        If intKey <= 12 AndAlso mblnShift Then intKey += 12
        subRaise(intKey)
    End Sub

    Protected Overridable ReadOnly Property mblnShift As Boolean
        Get
            Return (ModifierKeys And Keys.Shift) = Keys.Shift
        End Get
    End Property

    Private Sub subRaise(ByVal intKey As Integer)
        ' Disabled keys raise nothing. intKey must lie in 0 to 24 or the array index throws.
        If mcntFPintF_FUNC(intKey) Then RaiseEvent cntFkey_Down(intKey)
    End Sub

    ' Laid out in OnLayout, after the form's auto-scaling has scaled this panel and its buttons.
    Protected Overrides Sub OnLayout(e As LayoutEventArgs)
        MyBase.OnLayout(e)
        ' Layout can fire from Controls.Add inside the constructor before all buttons exist, so it
        ' waits for the last one.
        If mbtnKey(12) Is Nothing Then Return
        ' Twelve columns after an 8-pixel margin, so a width of 800 gives columns of 66.
        Dim intW As Integer = (Width - 8) \ 12
        Dim intTop As Integer = Height \ 3
        ' The top third holds the message label, left of three button-widths, with the progress
        ' bar in those three widths on the right.
        mlblMsg.SetBounds(2, 2, Width - 4 - intW * 3, intTop - 4)
        mpbrBar.SetBounds(Width - 2 - intW * 3, 2, intW * 3, intTop - 4)
        ' With a column of 66, button 5 starts at 2 + 4 × 66 + 2 = 268 and is 62 wide.
        For i As Integer = 1 To 12
            '4 個ずつ間を空ける
            mbtnKey(i).SetBounds(2 + (i - 1) * intW + ((i - 1) \ 4) * 2, intTop, intW - 4, Height - intTop - 2)
        Next
    End Sub

End Class
