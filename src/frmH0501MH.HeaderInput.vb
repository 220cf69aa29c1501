' Handles header input for a sales slip entry form. It validates the header key fields against
' master tables and a sales lock-date window, and resets and focuses those fields from the
' per-item settings in gudt項目Data. It also wires the lookup popups, combo boxes and calendar that
' fill the code boxes and their name labels. The shared flag mblnChk_Cancel ties these together:
' the reset and focus routines raise it while they move text and focus, CheckLockDDate and
' fncGetNM skip their checks while it is set, and fncGetNM clears it again after each call. Each
' header control carries its item index in Tag, which selects the guide message shown through
' CntFP, while the detail grid handlers set per-column guidance, cap the row count and keep the
' delete checkbox and gudtMeisai in step before recalculating totals.
Imports GrapeCity.Win.MultiRow

Partial Public Class frmH0501MH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 売上ロック日をチェックする
    ''' </summary>
    ''' <returns></returns>
    Private Function CheckLockDDate() As Boolean
        ' Returns True only when the entered sales date falls outside the lock window, after
        ' warning the user. It returns False when the date is empty, when the check is switched
        ' off or no lock date is set, when the date is inside the window, or when mblnChk_Cancel
        ' is raised.
        Dim LockDDate As Boolean = False
        If txtDDate.Text = "" Then
            Return LockDDate
        End If

        ' The check runs only when gblnEnableLockDate_DDate is False and gintLockDate is positive,
        ' so a zero lock date disables it entirely.
        If gblnEnableLockDate_DDate = False And gintLockDate > 0 Then
            ' The window is open at the lock date and closed at gintLockDateEnd. With lock date L
            ' and end E as yyyyMMdd integers, an entry equal to L or anything above E is rejected,
            ' while values after L up to and including E pass.
            If (fncCheck_CInt(txtDDate.Text) <= gintLockDate Or
                fncCheck_CInt(txtDDate.Text) > gintLockDateEnd) = True And
                mblnChk_Cancel = False Then

                Dim stNext As String
                Dim Ldat As DateTime
                Dim strLockDate As String
                ' Implicit Integer-to-String conversion; the Substring calls below need eight
                ' digits so the value splits 4/2/2 into a yyyy/MM/dd string that CDate can parse.
                strLockDate = gintLockDate
                strLockDate = strLockDate.Substring(0, 4) & "/" & strLockDate.Substring(4, 2) & "/" & strLockDate.Substring(6, 2)
                Ldat = CDate(strLockDate)

                ' ロック日の翌日を取得
                stNext = Ldat.AddDays(1)
                ' The message shows the first allowed day (lock date plus one, as the culture's
                ' date string) and the end date formatted from its eight digits, matching the
                ' open-closed window tested above.
                Dim strMsg As String = "売上ロック日 " & stNext & " ～ " & Format(gintLockDateEnd, "0000/00/00") & " 以外は入力出来ません"
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                LockDDate = True
            Else
                LockDDate = False
            End If
        End If
        Return LockDDate
    End Function

    ''' <summary>
    ''' Looks up the code typed in the NnsTextBox passed as sender in dtb. It returns 1 when found,
    ''' with strNM receiving the name and the error flag cleared, and -1 when the code is
    ''' unregistered. It returns 0 when nothing was checked: checks are suppressed, the box already
    ''' flags an error, or it is empty. strNM is written only on success.
    ''' </summary>
    Private Function fncGetNM(bln未登録_許可 As Boolean, sender As Object, ByRef strNM As String, dtb As DataTable) As Integer

        Dim txt As NnsTextBox.NnsTextBox = sender
        Dim vntCD As Object
        Dim intRet As Integer = 0
        Dim strMyNM As String = ""

        ' The error flag starts raised, so every path that does not explicitly clear it leaves the
        ' field in error, including the empty and skipped cases.
        mblnERR_On = True

        If Not (mblnChk_Cancel Or txt.NnsErrValue) Then

            If txt.Text = "" Then
                txt.Focus()
                mblnERR_On = True
            Else
                vntCD = txt.Text
                strMyNM = fncGetNM_MyTable(dtb, vntCD)

                ' fncGetNM_MyTable signals a missing code with the marker string 未登録; any other
                ' result is taken as the name.
                If Not (strMyNM = "未登録") Then
                    txt.Text = vntCD.ToString
                    mblnERR_On = False

                    strNM = strMyNM
                    intRet = 1

                Else
                    intRet = -1
                    ' With bln未登録_許可 the caller accepts unknown codes: the result stays -1, but
                    ' the error flag is cleared and focus is not forced back.
                    If bln未登録_許可 Then
                        mblnERR_On = False
                    Else
                        txt.SelectAll()
                        txt.Focus()
                        mblnERR_On = True

                    End If

                End If

            End If

        End If

        ' The suppression flag is consumed on every exit, so one raised mblnChk_Cancel covers a
        ' single call only.
        mblnChk_Cancel = False
        Return intRet
    End Function

    ''' <summary>
    ''' ヘッダーと検索ボタンで使用するキーの入力があるかどうか
    ''' </summary>
    ''' <returns>True:入力よし</returns>
    Public Function fncCheck_HeddaKeyValue() As Boolean
        ' Performs the full header check. First every key except the remarks field must be
        ' non-blank; then the store, customer, customer segment and staff codes are checked
        ' against their masters. The first failure is reported and focused, and False is also
        ' returned silently when the slip number is zero.
        Dim str As String = ""
        Dim i1 As Integer
        Dim lngCD As Long

        ' Exit For keeps i1 on the first blank control, which the message block below then
        ' focuses; if none is blank, str stays empty and i1 is not used.
        For i1 = KeyCtrl.店舗 To KeyCtrl.伝票番号
            If i1 = KeyCtrl.備考 Then Continue For
            If mctrlKey(i1).Text = "" Then
                Select Case i1
                    Case KeyCtrl.店舗
                        str = "店舗番号の入力がありません"
                    Case KeyCtrl.顧客
                        str = "得意先の入力がありません"
                    Case KeyCtrl.客層
                        str = "客層の入力がありません"
                    Case KeyCtrl.担当者
                        str = "担当者の入力がありません"
                    Case KeyCtrl.レジ番号
                        str = "レジ番号の入力がありません"
                    Case KeyCtrl.売上日付
                        str = "売上日付の入力がありません"
                    Case KeyCtrl.伝票番号
                        str = "伝票番号の入力がありません"
                End Select
                Exit For
            End If

        Next

        If str <> "" Then
            MessageBox.Show(str, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mctrlKey(i1).Focus()
            Return False
        End If

        ' txtTenpo is non-blank here because the loop above has already returned otherwise, so the
        ' store must exist in gdtbTENPO.
        If fncGetNM_MyTable(gdtbTENPO, CInt(txtTenpo.Text)) = "未登録" Then
            str = "店舗番号の登録がありません"
            i1 = KeyCtrl.店舗
        End If

        lngCD = CLng(txt顧客.Text)
        ' The company is set on the shared customer-master object before the lookup, so
        ' fncGetByCCD searches within gintIni会社.
        gobjKmf.mintKaisya = gintIni会社
        If str = "" Then
            ' Codes of zero or less skip the master lookup, so customer, segment and staff are
            ' optional as long as the box is not blank. Each lookup runs only if no earlier check
            ' failed, so the first problem found wins.
            If lngCD > 0 Then
                If gobjKmf.fncGetByCCD(lngCD) = False Then
                    str = "得意先コードの登録がありません"
                    i1 = KeyCtrl.顧客
                End If
            End If
        End If

        lngCD = CLng(txt客層.Text)
        If str = "" Then
            If lngCD > 0 Then
                If fncGetNM_MyTable(gdtbKYAKUSOU, lngCD) = "未登録" Then
                    str = "客層コードの登録がありません"
                    i1 = KeyCtrl.客層
                End If
            End If
        End If

        lngCD = fncCheck_CLng(txtTanto.Text)
        If str = "" Then
            If lngCD > 0 Then
                If fncGetNM_MyTable(gdtbTANTO, CInt(txtTanto.Text)) = "未登録" Then
                    str = "担当者番号の登録がありません"
                    i1 = KeyCtrl.担当者
                End If
            End If
        End If

        ' i1 now points at the control of whichever lookup failed, so focus lands on the offending
        ' field.
        If str <> "" Then
            MessageBox.Show(str, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mctrlKey(i1).Focus()
            Return False
        Else
            '伝票番号は該当なしでも次へ移動する
            If CInt(mctrlKey(KeyCtrl.伝票番号).Text.Trim) = 0 Then
                Return False
            End If

        End If

        Return True

    End Function
    ''' <summary>
    ''' 伝票検索ボタンで使用するキーの入力があるかどうか
    ''' </summary>
    ''' <returns>True:入力よし</returns>
    Private Function fncCheck_HeddaKey検索() As Boolean

        ' Lighter check for the slip search button: store, register number, sales date and slip
        ' number must be non-zero numbers, while customer, segment and staff may be blank or zero.
        Dim i1 As Integer
        Dim str As String = ""

        For i1 = KeyCtrl.店舗 To KeyCtrl.伝票番号
            If i1 = KeyCtrl.備考 Then Continue For
            ' fncCheck_CLng makes blank and zero equivalent here, unlike fncCheck_HeddaKeyValue,
            ' which tests only for blank text.
            If fncCheck_CLng(mctrlKey(i1).Text) = 0 Then
                Select Case i1
                    Case KeyCtrl.店舗
                        str = "店舗番号の入力がありません"
                    Case KeyCtrl.顧客
                        ' Continue For inside the Select moves on to the next control and skips
                        ' the Exit For, so optional fields never end the scan.
                        Continue For
                    Case KeyCtrl.客層
                        Continue For
                    Case KeyCtrl.担当者
                        Continue For
                    Case KeyCtrl.レジ番号
                        str = "レジ番号の入力がありません"
                    Case KeyCtrl.売上日付
                        str = "売上日付の入力がありません"
                    Case KeyCtrl.伝票番号
                        str = "伝票番号の入力がありません"
                End Select
                Exit For
            End If

        Next

        If str <> "" Then
            MessageBox.Show(str, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mctrlKey(i1).Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Resets header items 1 to C_MAX_項目 to their strNewSet defaults. With bln初期化 False only items
    ''' whose intInit is positive are reset; with True every item is.
    ''' </summary>
    Private Sub subInit_KeyControl(bln初期化 As Boolean)
        Dim i As Integer
        For i = 1 To C_MAX_項目
            If 0 < gudt項目Data(i).intInit Or bln初期化 = True Then
                ' The flag is raised for each item rather than once, so even if something clears
                ' it mid-reset, the next item is again reset with checks suppressed.
                mblnChk_Cancel = True
                Select Case i
                    Case KeyCtrl.区分 : cboKUBUN.SelectedIndex = CInt(gudt項目Data(i).strNewSet)
                    Case KeyCtrl.納品書印刷
                        ' A hidden checkbox is never checked, whatever the default says.
                        chkPrint.Checked = CBool(gudt項目Data(i).strNewSet) And chkPrint.Visible
                        chkReceipt.Checked = CBool(gudt項目Data(i).strNewSet) And chkReceipt.Visible
                    Case KeyCtrl.店舗
                        '2015.01.20 gintIni処理店舗=99999は表示しない。
                        If gintIni処理店舗 <> C_本部店舗 Then
                            mctrlKey(i).Text = gintIni処理店舗.ToString
                            lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, gintIni処理店舗)
                        Else

                            mctrlKey(i).Text = ""
                            lblTenpoNM.Text = ""
                        End If
                    Case KeyCtrl.顧客 : mctrlKey(i).Text = gudt項目Data(i).strNewSet : lbl顧客NM.Text = ""
                    Case KeyCtrl.客層 : mctrlKey(i).Text = gudt項目Data(i).strNewSet : lbl客層NM.Text = ""
                    ' Staff is always cleared regardless of strNewSet, while customer and segment
                    ' get their default code with an empty name label.
                    Case KeyCtrl.担当者 : mctrlKey(i).Text = "" : lblTantoNM.Text = ""
                    Case KeyCtrl.売上日付
                        ' For the sales date, strNewSet acts as a switch, not a value: blank or 0
                        ' leaves the box empty, and any other number fills in today's date.
                        If Trim(gudt項目Data(i).strNewSet) = "" OrElse CInt(gudt項目Data(i).strNewSet) = 0 Then
                            mctrlKey(i).Text = ""
                        Else
                            mctrlKey(i).Text = Format(Today, "yyyy/MM/dd")
                        End If
                    Case Else
                        mctrlKey(i).Text = gudt項目Data(i).strNewSet
                End Select
            End If
        Next
        mblnChk_Cancel = False
    End Sub
    ''' <summary>
    ''' キーのフォーカスに設定する
    ''' </summary>
    Private Sub subSetFocus_KeyControl()
        ' Focuses the lowest-indexed item whose intFocus is positive, falling back to the division
        ' combo. The suppression flag is held while focus moves, so checks that test
        ' mblnChk_Cancel are skipped, and it is cleared on both exits.
        Dim i As Integer

        mblnChk_Cancel = True
        For i = 1 To C_MAX_項目
            If 0 < gudt項目Data(i).intFocus Then
                mctrlKey(i).Focus()
                mblnChk_Cancel = False
                Exit Sub
            End If
        Next

        mctrlKey(KeyCtrl.区分).Focus()
        mblnChk_Cancel = False
    End Sub

    Private Sub txt小計値引_GotFocus(sender As Object, e As System.EventArgs) Handles txt小計値引.GotFocus
        CntFP.mcntFPstrMsg = "小計値引額を入力してください"
        CntFP.cntsubFP_Disp(5)
        '2007.11.28  訂正：諸口
    End Sub
    ''' <summary>
    ''' Enter jumps straight to the detail grid instead of the next header control.
    ''' </summary>
    Private Sub txt小計値引_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txt小計値引.KeyDown


        If e.KeyCode = Keys.Enter Then
            mrsMeisai.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the total as pre-tax subtotal plus tax minus the subtotal discount, after
    ''' stripping thousands separators. For example, "10,000", "1,000" and "500" give 10500, shown
    ''' as "10,500"; a zero total shows "0" because of the trailing 0 in the format.
    ''' </summary>
    Private Sub txt小計値引_LostFocus(sender As Object, e As System.EventArgs) Handles txt小計値引.LostFocus

        Dim decZeiBetu As Decimal
        Dim decTotal As Decimal
        Dim decTax As Decimal
        Dim dec値引 As Decimal

        decZeiBetu = CDec(Replace(lblTURkei.Text, ",", ""))
        decTax = CDec(Replace(lblTtax.Text, ",", ""))
        dec値引 = CDec(Replace(txt小計値引.Text, ",", ""))

        decTotal = decZeiBetu + decTax - dec値引

        lblTotal.Text = Format(decTotal, "#,###,##0")

    End Sub

#Region "set各控え外の親側の処理"

    ''' <summary>
    ''' Index 0 keeps the normal colours; any other division is drawn white on red.
    ''' </summary>
    Private Sub cboKUBUN_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKUBUN.SelectedIndexChanged
        If cboKUBUN.SelectedIndex = 0 Then
            cboKUBUN.ForeColor = Color.Black
            cboKUBUN.BackColor = Color.White
        Else
            cboKUBUN.ForeColor = Color.White
            cboKUBUN.BackColor = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' ヘッダーコントールのフォーカス
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HeddaControl_GotFocus(sender As Object, e As EventArgs) Handles txtBiko.GotFocus _
                                            , txtDenp.GotFocus, txtDDate.GotFocus, txtTenpo.GotFocus, txtTanto.GotFocus, txt顧客.GotFocus _
                                            , cboKUBUN.GotFocus _
                                            , txtRegi.GotFocus, txt客層.GotFocus _
                                            , chkPrint.GotFocus, chkReceipt.GotFocus
        ' One-shot flag: when set, the current guide message is kept and the flag is cleared, so
        ' only this one focus event is skipped.
        If gblnFlgGuidMsg残す = True Then
            gblnFlgGuidMsg残す = False
            Exit Sub
        End If

        Dim c As Control = CType(sender, Control)
        ' Each header control's Tag must hold its numeric item index into gudt項目Data, whose
        ' strMemo1 is the guide text.
        Dim myIndex = CInt(c.Tag)

        CntFP.mcntFPstrMsg = gudt項目Data(myIndex).strMemo1
        CntFP.cntsubFP_Disp(5)

        '** 2007/08/03 取込データをセットした時に使用する
        If c.GetType Is GetType(CheckBox) Then
            ' Only checkboxes get the orange highlight; chk_Leave resets it to Transparent when
            ' they lose focus.
            c.BackColor = Color.Orange
        End If

    End Sub

    ''' <summary>
    ''' 再印刷チェック　レシート発行
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chk_Leave(sender As Object, e As EventArgs) Handles chkPrint.Leave, chkReceipt.Leave
        CType(sender, Control).BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Home opens the master search. The returned code is taken only when it is zero or more;
    ''' otherwise the name label is re-read from whatever code is already typed.
    ''' </summary>
    Private Sub txtTenpo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTenpo.KeyDown

        Dim myIndex As Integer
        Dim myRet As Long

        If e.KeyCode = Keys.Home Then
            myIndex = 3
            myRet = fnc検索ByMasterGet(myIndex, lblTenpoNM)
            If -1 < myRet Then
                txtTenpo.Text = myRet.ToString
            Else
                lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
            End If
        End If
        ' The label is repainted on every key press, not only after a search.
        lblTenpoNM.Refresh()

    End Sub

    ''' <summary>
    ''' Runs the same search on a double-click of the box or a click on its caption label, but only
    ''' while the box is enabled. A pick moves on to the customer box; otherwise focus returns to
    ''' the store box.
    ''' </summary>
    Private Sub txtTenpo_DoubleClick(sender As Object, e As EventArgs) Handles txtTenpo.DoubleClick, lblTenpoCD.Click
        Dim myIndex As Integer = 3
        Dim myRet As Long
        If txtTenpo.Enabled = True Then
            myRet = fnc検索ByMasterGet(myIndex, lblTenpoNM)
            If -1 < myRet Then
                txtTenpo.Text = myRet.ToString
                txt顧客.Focus()

            Else
                lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
                txtTenpo.Focus()
            End If
            lblTenpoNM.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the store, segment and staff handlers, a search that yields no code leaves the name
    ''' label as fnc検索ByMasterGet left it rather than re-reading it from the typed code.
    ''' </summary>
    Private Sub txt顧客_KeyDown(sender As Object, e As KeyEventArgs) Handles txt顧客.KeyDown
        Dim myRet As Long
        Dim myIndex As Integer

        If e.KeyCode = Keys.Home Then
            myIndex = 22
            myRet = fnc検索ByMasterGet(myIndex, lbl顧客NM)
            If -1 < myRet Then txt顧客.Text = myRet.ToString
        End If
    End Sub

    ''' <summary>
    ''' Mouse counterpart of the Home-key customer search, active only while the box is enabled;
    ''' focus is not moved either way.
    ''' </summary>
    Private Sub txt顧客_DoubleClick(sender As Object, e As EventArgs) Handles txt顧客.DoubleClick, lbl顧客CCD.Click
        Dim myRet As Long
        Dim myIndex As Integer

        If txt顧客.Enabled = True Then
            myIndex = 22
            myRet = fnc検索ByMasterGet(myIndex, lbl顧客NM)
            If -1 < myRet Then txt顧客.Text = myRet.ToString
        End If
    End Sub

    ''' <summary>
    ''' Segment search: a result of zero or more is kept, otherwise the name is reloaded from
    ''' gdtbKYAKUSOU for the current text.
    ''' </summary>
    Private Sub txt客層_KeyDown(sender As Object, e As KeyEventArgs) Handles txt客層.KeyDown
        Dim myIndex As Integer
        Dim myRet As Long

        If e.KeyCode = Keys.Home Then
            myIndex = 13
            myRet = fnc検索ByMasterGet(myIndex, lbl客層NM)
            If -1 < myRet Then
                txt客層.Text = myRet.ToString
            Else
                lbl客層NM.Text = fncGetNM_MyTable(gdtbKYAKUSOU, fncCheck_CInt(txt客層.Text))
            End If
            lbl客層NM.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' On a pick, focus advances to staff; otherwise it returns to the segment box.
    ''' </summary>
    Private Sub txt客層_DoubleClick(sender As Object, e As EventArgs) Handles txt客層.DoubleClick, lbl客層CD.Click
        Dim myIndex As Integer = 13
        Dim myRet As Long
        If txt客層.Enabled = True Then
            myRet = fnc検索ByMasterGet(myIndex, lbl客層NM)
            If -1 < myRet Then
                txt客層.Text = myRet.ToString
                txtTanto.Focus()
            Else
                lbl客層NM.Text = fncGetNM_MyTable(gdtbKYAKUSOU, fncCheck_CInt(txt客層.Text))
                txt客層.Focus()
            End If
            lbl客層NM.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Staff search by Home key, following the same pattern against gdtbTANTO.
    ''' </summary>
    Private Sub txtTanto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTanto.KeyDown
        Dim myIndex As Integer
        Dim myRet As Long

        If e.KeyCode = Keys.Home Then
            myIndex = 14
            myRet = fnc検索ByMasterGet(myIndex, lblTantoNM)
            If -1 < myRet Then
                txtTanto.Text = myRet.ToString
            Else
                lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
            End If
            lblTantoNM.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' A pick moves on to the remarks box; otherwise focus stays on staff.
    ''' </summary>
    Private Sub txtTanto_DoubleClick(sender As Object, e As EventArgs) Handles txtTanto.DoubleClick, lblTantoCD.Click
        Dim myIndex As Integer = 14
        Dim myRet As Long
        If txtTanto.Enabled = True Then
            myRet = fnc検索ByMasterGet(myIndex, lblTantoNM)
            If -1 < myRet Then
                txtTanto.Text = myRet.ToString
                txtBiko.Focus()
            Else
                lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
                txtTanto.Focus()
            End If
            lblTantoNM.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' 店舗コンボボックスのドロップダウンににイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboTenpo_DropDown(sender As Object, e As EventArgs) Handles cboTenpo.DropDown
        ' Widens the combo by the name label's width while the list is open. The close handler
        ' subtracts the same width, so the two must stay paired or the width will drift.
        cboTenpo.Width += lblTenpoNM.Width
    End Sub
    ''' <summary>
    ''' 店舗コンボボックスのドロップダウンクローズイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboTenpo_DropDownClosed(sender As Object, e As EventArgs) Handles cboTenpo.DropDownClosed
        ' Restores the width and always moves to the customer box, whether or not a row was
        ' picked.
        cboTenpo.Width -= lblTenpoNM.Width
        txt顧客.Focus()
    End Sub
    ''' <summary>
    ''' 店舗コンボボックスの選択確定イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboTenpo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTenpo.SelectionChangeCommitted
        ' SelectedIndex is used directly as a row index into gdtbTENPO, so the combo items must be
        ' in the same order as the table rows; the CD and NM columns fill the code box and the
        ' name label.
        txtTenpo.Text = gdtbTENPO.Rows(cboTenpo.SelectedIndex)("CD").ToString
        lblTenpoNM.Text = gdtbTENPO.Rows(cboTenpo.SelectedIndex)("NM").ToString
        txt顧客.Focus()
    End Sub
    ''' <summary>
    ''' 客層コンボボックスのドロップダウンににイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbo客層_DropDown(sender As Object, e As EventArgs) Handles cbo客層.DropDown
        ' Same widen-on-open, shrink-on-close pairing as the store combo.
        cbo客層.Width += lbl客層NM.Width
    End Sub
    ''' <summary>
    ''' 客層コンボボックスのドロップダウンクローズイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbo客層_DropDownClosed(sender As Object, e As EventArgs) Handles cbo客層.DropDownClosed
        ' Focus returns to the segment box after the list closes.
        cbo客層.Width -= lbl客層NM.Width
        txt客層.Focus()
    End Sub
    ''' <summary>
    ''' 客層コンボボックスの選択確定イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbo客層_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbo客層.SelectionChangeCommitted
        ' As with the store combo, the row index must line up with the order of gdtbKYAKUSOU.
        txt客層.Text = gdtbKYAKUSOU.Rows(cbo客層.SelectedIndex)("CD").ToString
        lbl客層NM.Text = gdtbKYAKUSOU.Rows(cbo客層.SelectedIndex)("NM").ToString
        txt客層.Focus()
    End Sub
    ''' <summary>
    ''' 担当者コンボボックスのドロップダウンににイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboTanto_DropDown(sender As Object, e As EventArgs) Handles cboTanto.DropDown
        ' Staff combo widening, undone in cboTanto_DropDownClosed.
        cboTanto.Width += lblTantoNM.Width
    End Sub
    ''' <summary>
    ''' 担当者コンボボックスのドロップダウンクローズイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboTanto_DropDownClosed(sender As Object, e As EventArgs) Handles cboTanto.DropDownClosed
        ' Closing the list moves on to the remarks box.
        cboTanto.Width -= lblTantoNM.Width
        txtBiko.Focus()
    End Sub
    ''' <summary>
    ''' 担当者コンボボックスの選択確定イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboTanto_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTanto.SelectionChangeCommitted
        ' Rows of gdtbTANTO must match the combo order; focus moves on to remarks.
        txtTanto.Text = gdtbTANTO.Rows(cboTanto.SelectedIndex)("CD").ToString
        lblTantoNM.Text = gdtbTANTO.Rows(cboTanto.SelectedIndex)("NM").ToString
        txtBiko.Focus()
    End Sub

    ''' <summary>
    ''' Focus moves on to the slip number only when fncShowCalendar returns True, i.e. a date was
    ''' taken from the calendar.
    ''' </summary>
    Private Sub txtDDate_DoubleClick(sender As Object, e As EventArgs) Handles txtDDate.DoubleClick
        '**************2019/08/02(0892)請求書添付 ここから*****************
        If fncShowCalendar(sender, Me) = True Then
            '**************2019/08/02(0892)請求書添付 ここまで*****************
            txtDenp.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The sender here is the label, so txtDDate is passed explicitly as the box the calendar
    ''' fills.
    ''' </summary>
    Private Sub lblDDate_Click(sender As Object, e As EventArgs) Handles lblDDate.Click
        '**************2019/08/02(0892)請求書添付 ここから*****************
        If fncShowCalendar(txtDDate, Me) = True Then
            '**************2019/08/02(0892)請求書添付 ここまで*****************
            txtDenp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Home opens the same calendar; focus moves to the slip number only when a date was picked.
    ''' </summary>
    Private Sub txtDDate_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDDate.KeyDown
        If e.KeyCode = Keys.Home Then
            '**************2019/08/02(0892)請求書添付 ここから*****************
            If fncShowCalendar(sender, Me) = True Then
                '**************2019/08/02(0892)請求書添付 ここまで*****************
                txtDenp.Focus()
            End If
        End If
    End Sub

#End Region

#Region "明細MultiRowの処理"

    ''' <summary>
    ''' Clicking the chkDelete cell flips that row's delete flag; only exactly 0 counts as
    ''' unchecked, so any other value becomes 0. Other columns are ignored.
    ''' </summary>
    Private Sub mrsMeisai_CellContentClick(sender As Object, e As CellEventArgs) Handles mrsMeisai.CellContentClick
        Dim strColName As String
        Dim intRow As Integer

        intRow = e.RowIndex
        strColName = e.CellName


        'Specified cast is not valid. エラー回避用 2008.02.20
        If strColName = "chkDelete" Then
            '値を反転する
            If CInt(mrsMeisai(intRow, "chkDelete").Value) = 0 Then
                mrsMeisai(intRow, "chkDelete").Value = 1

                ' gudtMeisai is 1-based while grid rows are 0-based, hence intRow + 1. The grid
                ' cell and the array must always be flipped together.
                gudtMeisai(intRow + 1).intchkDelete = 1

            Else
                mrsMeisai(intRow, "chkDelete").Value = 0

                gudtMeisai(intRow + 1).intchkDelete = 0

            End If

            '合計を計算
            subTotal_Mrs()
        End If

    End Sub


    ''' <summary>
    ''' Runs on every cell entry: it clears mblnFlgMrsNG, blocks rows past the limit, applies any
    ''' pending focus redirect, selects the numeric editor's text and shows the guide message for
    ''' the column.
    ''' </summary>
    Private Sub mrsMeisai_CellEnter(sender As Object, e As CellEventArgs) Handles mrsMeisai.CellEnter

        Dim mrsNumber As NumericUpDown
        Dim stColNm As String

        mblnFlgMrsNG = False

        ' Rows are 0-based, so with gintMaxGYO = 10 rows 0 to 9 are allowed, and entering row 10
        ' shows the message and moves back one row.
        If gintMaxGYO <= e.RowIndex Then
            Dim strRow As String = "登録は最大 " & gintMaxGYO & "行までです。  追加出来ません。"
            MessageBox.Show(strRow, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SelectionActions.MoveToPreviousRow.Execute(mrsMeisai)
            Exit Sub
        End If

        ' mstrNextFocus is a pending redirect to a named column in the entered row. It is cleared
        ' only once applied, so if that cell is not selectable the redirect stays pending for a
        ' later entry.
        If Not mstrNextFocus = "" Then
            If mrsMeisai(e.RowIndex, mstrNextFocus).Selectable = True Then
                mrsMeisai.CurrentCellPosition = New CellPosition(e.RowIndex, mstrNextFocus)
                mstrNextFocus = ""
            End If
        End If

        ' Only numeric editors are handled; selecting from 0 for length 100 selects the whole
        ' text, so typing replaces the old value.
        mrsNumber = TryCast(mrsMeisai.EditingControl, System.Windows.Forms.NumericUpDown)
        If Not mrsNumber Is Nothing Then
            '先頭から選択する
            mrsNumber.Select(0, 100)
        End If

        ' Columns not listed below keep the previous guide message, which is still redisplayed.
        stColNm = mrsMeisai.CurrentCell.Name

        If stColNm = "JAN" Then
            CntFP.mcntFPstrMsg = "商品コードを入力して下さい。 Homeｷｰ 又は ﾀﾞﾌﾞﾙｸﾘｯｸ で商品検索"

        ElseIf stColNm = "ITEM" Then
            CntFP.mcntFPstrMsg = "部門コードを入力して下さい。 Homeｷｰ 又は ﾀﾞﾌﾞﾙｸﾘｯｸ で部門検索"

        ElseIf stColNm = "KOSU" Then
            CntFP.mcntFPstrMsg = "数量を入力してください"

        ElseIf stColNm = "HKIN" Then
            CntFP.mcntFPstrMsg = "標準売価を確認、入力してください"

        ElseIf stColNm = "WARIBIKI" Then
            CntFP.mcntFPstrMsg = "割引率を確認、入力してください"

        ElseIf stColNm = "URKIN" Then
            CntFP.mcntFPstrMsg = "売上単価を確認、入力してください"

        ElseIf stColNm = "NEBIKI" Then
            CntFP.mcntFPstrMsg = "値引金額を確認、入力してください"

        ElseIf stColNm = "chkDelete" Then
            ' The chkDelete hint depends on the mode: in new-entry mode a checked row is not
            ' registered, otherwise it is deleted.
            If genmMode = 処理Mode.新規 Then
                CntFP.mcntFPstrMsg = "この行を取り消す（登録しない）場合、チェックして下さい"
            Else
                CntFP.mcntFPstrMsg = "この行を削除する場合、チェックして下さい"
            End If
        End If

        CntFP.cntsubFP_Disp(5)

    End Sub

#End Region

End Class
