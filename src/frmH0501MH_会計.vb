' Collects the payment breakdown for a sales slip, after the caller has placed the sale total,
' tax, slip total and subtotal discount in the public fields. The user can first set a subtotal
' discount as a percentage or an amount. The user then splits the remaining balance across tender
' types into the grid, using the amount, tender, credit code and count fields, the function keys
' or the combo boxes. The remaining balance lives only as the text of lbl残金額, so every handler
' parses it back with commas removed. The ReadOnly state of txt小計値引 works as the flag that the
' discount is locked. On F12 the balance must be zero; the final totals are then written back to
' the public fields and the grid rows are passed to subAdd売上合計.
Option Strict Off
Option Explicit On

Public Class frmH0501MH_会計
    ''' <summary>
    ''' Input values from the caller, read once by sub画面初期化. On load, 売価計 plus 消費税 gives the base
    ''' that discounts are computed from.
    ''' </summary>
    Public mdec売価計 As Decimal     '売価計
    Public mdec消費税 As Decimal     '消費税計
    ''' <summary>
    ''' Written back by fnc実行処理 on a successful F12 from the displayed labels, so after the dialog
    ''' closes the caller can read the final slip total and discount amount from these fields.
    ''' </summary>
    Public mdec伝票合計 As Decimal   '伝票合計

    Public mdec小計値引 As Decimal

    ''' <summary>
    ''' Per-key enable flags indexed by function key number, filled at the end of subInit_FuncPanel
    ''' from the panel's own flags.
    ''' </summary>
    Private mblnFkeyUse(C_MAX_Fkey) As Boolean

    Dim mblnChk_Cancel As Boolean
    ''' <summary>
    ''' Set True inside fnc実行処理 and cleared after it returns, so a second F12 is ignored only while
    ''' a run is still in progress.
    ''' </summary>
    Dim mblnDoubleAction As Boolean

    ''' <summary>
    ''' Function key numbers as delivered by cntFkey_Down, F1 = 1 through F12 = 12. F5 and F7–F10
    ''' map to tender codes 1 and 3–6 by offset, while F6 (tender 2) has its own path.
    ''' </summary>
    Const F終了 As Integer = 1
    Const F中止 As Integer = 3
    Const F会計1 As Integer = 5
    Const F会計2 As Integer = 6
    Const F会計3 As Integer = 7
    Const F会計4 As Integer = 8
    Const F会計5 As Integer = 9
    Const F会計6 As Integer = 10
    Const F実行 As Integer = 12

    Sub New()

        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        With Me
            .MaximizeBox = False
            .MinimizeBox = False
            .ControlBox = False
            .StartPosition = FormStartPosition.CenterScreen
            .KeyPreview = True
            .Text = " "
        End With

        ' With KeyPreview on, the form's KeyDown sees arrow and F-keys before the focused control.
        Call subMF_Index_Get_Tender(cboTender)
        Call subMF_Index_Get_Credit(cboCredit)
        Call subMF_Index_Get_支払回数(cbo回数)

        ' These tables back the codes for tenders 3, 4 and 5 in fncChangeCreditSource and in the
        ' grid load.
        Call subMF_Index_Get_その他名(gdtb売掛, 33, Nothing)
        Call subMF_Index_Get_その他名(gdtb信販券, 34, Nothing)
        Call subMF_Index_Get_その他名(gdtbデベ券, 35, Nothing)
    End Sub

#Region " フォーム・イベント "
    ''' <summary>
    ''' Runs before Shown, so the discount fields, totals and an empty grid are in place before
    ''' Shown loads existing rows in change or delete mode.
    ''' </summary>
    Private Sub frmH0501MH_会計_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '   画面初期表示
        Call subInit_HeadPanel()
        Call subInit_FuncPanel(mblnFkeyUse)
        Call sub画面初期化()
        mblnDoubleAction = False

    End Sub
    Private Sub frmH0501MH_会計_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Dim strMsg As String
        cntFP.cntsubFP_Disp(1)
        Call sub処理区分画面設定(genmMode)

        ' In change or delete mode the saved payment rows are added to the grid, and the remaining
        ' balance becomes the slip total minus their sum. Example: total 5,000 with saved rows of
        ' 3,000 and 2,000 gives 0. The discount fields are locked because payments already exist.
        If genmMode <> 処理Mode.新規 Then                                   '新規以外
            lbl残金額.Text = Format(mdec伝票合計 - fnc表示dgvGrid(gobjURTZ.mintT_Raed_Max), "#,###,##0")
            txt小計割引.ReadOnly = True
            txt小計値引.ReadOnly = True
            txt小計割引.BackColor = Color.LightGray
            txt小計値引.BackColor = Color.LightGray
            dgv会計.Focus()
            strMsg = "訂正する行を 削除 して、再登録出来ます。"
            cntFP.mcntFPstrMsg = strMsg
            cntFP.cntsubFP_Disp(5)
        End If
        txt金額.Focus()
        txt金額.SelectAll()
    End Sub
    Private Sub subFkey_Function()

        Dim ii As Integer
        For ii = 1 To C_MAX_Fkey
            cntFP.mcntFPintF_FUNC(ii) = mblnFkeyUse(ii)
        Next

        cntFP.cntsubFP_Disp(1)

    End Sub
#End Region


    ''' <summary>
    ''' Resets the screen from the caller's public fields and clears the grid. F3 also calls it, so
    ''' a cancel throws away all payment rows and any discount typed here and unlocks the discount
    ''' fields again.
    ''' </summary>
    Private Sub sub画面初期化()


        Dim dec売価計, dec消費税, dec伝票合計, dec小計値引 As Decimal
        Dim dec売価合計 As Decimal

        dec売価計 = mdec売価計
        dec消費税 = mdec消費税
        dec伝票合計 = mdec伝票合計
        dec小計値引 = mdec小計値引

        With Me

            .txt小計割引.Text = "0"
            .txt小計値引.Text = Format(dec小計値引, "#,###,##0")
            ' The discount percentage is derived from the amount as Int(amount*100/base + 0.9), so
            ' a fractional part of 0.1 or more rounds up. Example: 売価計 1,000 + tax 100 = 1,100 and
            ' discount 150 gives 13.63 + 0.9 = 14.53, shown as 14. A zero base shows 100.
            dec売価合計 = dec売価計 + dec消費税
            .lbl売価合計.Text = Format(dec売価合計, "#,###,##0")
            If dec売価合計 = 0 Then
                .txt小計割引.Text = "100"
            Else
                .txt小計割引.Text = Int(((dec小計値引 * 100) / dec売価合計) + 0.9).ToString
            End If

            ' The slip total shown is the caller's value as given, not recomputed from base minus
            ' discount, and the remaining balance starts equal to it.
            .lbl伝票合計.Text = Format(dec伝票合計, "#,###,###,##0")
            .lbl残金額.Text = .lbl伝票合計.Text

            .txt金額.Text = "0"

            '支払方法
            .txtTender.Text = "1"   '現金
            .txtCredit.Text = "1"   '現金
            .txt回数.Text = "1"     '１回払い

            .lblTenderNM.Text = fncGetNM_MyTable(gdtbTENDER, fncCheck_CInt(txtTender.Text))
            .lblCreditNM.Text = fncGetNM_MyTable(gdtbCREDIT, fncCheck_CInt(txtCredit.Text))
            .lbl回数NM.Text = fncGetNM_MyTable(gdtbKAISUU, fncCheck_CInt(txt回数.Text))

            .txt小計割引.ReadOnly = False
            .txt小計値引.ReadOnly = False
            .txt小計割引.BackColor = Color.White
            .txt小計値引.BackColor = Color.White
        End With


        '画面の初期化
        If dgv会計.RowCount > 0 Then
            dgv会計.RowCount = 0
        End If
    End Sub


#Region "画面クリア処理"


    ''' <summary>
    ''' Only the three known modes change the back colour; any other value leaves it unchanged.
    ''' </summary>
    Private Sub sub処理区分画面設定(ByVal enmMode As 処理Mode)

        Select Case enmMode
            Case 処理Mode.新規
                Me.BackColor = gcolB新規
            Case 処理Mode.変更
                Me.BackColor = gcolB変更
            Case 処理Mode.削除
                Me.BackColor = gcolB削除
        End Select
    End Sub


#End Region

#Region " キー押下イベント「Form,Control」 "

    Private Sub frmH0501MH_会計_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown


        ' Keys.F1 is 112, so subtracting 111 turns F1..F24 into 1..24, the numbers the function
        ' panel and the F-key constants use.
        Select Case e.KeyCode

            Case Keys.ShiftKey
                Exit Sub

            Case Keys.F1 To Keys.F24

                cntFP.cntFkey_Down_Chk(e.KeyCode - 111)

            ' Up moves to the previous field, except from the grid or the discount percentage.
            ' From the amount field it stays put when the discount fields are locked, because the
            ' fields before it are then read-only.
            Case Keys.Up

                If Me.ActiveControl IsNot dgv会計 AndAlso Me.ActiveControl IsNot txt小計割引 Then

                    If Me.ActiveControl Is txt金額 Then
                        If txt小計値引.ReadOnly = True Then
                            '読み取り専用の場合 次に行く項目が無いので何もしない
                        Else
                            Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
                        End If
                    Else
                        Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
                    End If
                End If

            ' Down moves to the next field, except from the grid or the count field, which ends
            ' the entry order.
            Case Keys.Down

                If Me.ActiveControl IsNot dgv会計 AndAlso _
                    Me.ActiveControl IsNot txt回数 Then
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                End If

            Case Keys.PageUp

            Case Keys.PageDown


            Case Else

        End Select

    End Sub

#End Region

#Region " ボタンクリック「Function」"


    ''' <summary>
    ''' Dispatches function panel presses and the F-keys routed here from the form's KeyDown.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles cntFP.cntFkey_Down
        Dim intTender As Integer
        Select Case e

            Case F終了
                DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            Case F中止

                '画面再表示
                Call sub画面初期化()

                txt金額.Focus()
                txt金額.SelectAll()

            ' Tender code is e − 4, for example F7 (7) gives 3 and F10 (10) gives 6. The current
            ' amount is added straight to the grid for that tender.
            Case F会計1, F会計3 To F会計6
                intTender = e - F会計1 + 1
                subAdd(intTender)

            ' Card payment needs a credit code and count before a row can be added. This only
            ' switches the tender to 2, rebinds the credit list and moves to the credit code. The
            ' row is added later by Enter in the count field.
            Case F会計2
                If txtTender.Text <> "2" Then
                    txtTender.Text = "2"
                    lblTenderNM.Text = fncGetNM_MyTable(gdtbTENDER, fncCheck_CInt(txtTender.Text))
                    fncChangeCreditSource(2)                                 'クレジット
                End If
                txtCredit.Focus()

            Case F実行


                If mblnDoubleAction = True Then
                    Exit Sub
                End If


                ' On success the dialog closes with Yes so the caller can read the written-back
                ' totals; on failure it stays open.
                If fnc実行処理(genmMode) = True Then
                    DialogResult = Windows.Forms.DialogResult.Yes
                    Me.Close()
                End If
                mblnDoubleAction = False
        End Select

    End Sub


#End Region

#Region " チェック処理 "

#Region "  最終チェックまたは 実行処理 実行のチェック "


    ''' <summary>
    ''' Checks that the balance is fully covered, optionally asks for confirmation, and then
    ''' publishes the results. The displayed slip total and discount are copied back to the public
    ''' fields, and subMake合計行 rebuilds gudtGoukei from the grid. Returns False without changing
    ''' those fields when the balance is not zero or the user answers No.
    ''' </summary>
    Private Function fnc実行処理(ByVal enmMode As 処理Mode) As Boolean

        Dim strMSG1 As String = ""
        Dim strMSG2 As String = ""
        Dim rtn As DialogResult
        Dim dec残金額 As Decimal

        '残金のチェック
        dec残金額 = Replace(lbl残金額.Text, ",", "")

        mblnDoubleAction = True

        If dec残金額 <> 0 Then
            strMSG1 = "残金額が ゼロ ではありません。  処理を中止します。"
            MessageBox.Show(strMSG1, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Return False
        End If

        ' The confirmation prompt appears only when the gblnIni実行chk setting is on; otherwise a
        ' zero balance goes straight to the publish step.
        If gblnIni実行chk = True Then

            Select Case enmMode
                Case 処理Mode.新規
                    strMSG1 = "　新規登録処理　"
                Case 処理Mode.変更
                    strMSG1 = "　変更登録処理　"
                Case 処理Mode.削除
                    strMSG1 = "　削除処理　"
            End Select

            strMSG2 = strMSG1 & "を実行してもいよろしいですか？　"
            rtn = MessageBox.Show(strMSG2, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If rtn = DialogResult.No Then
                Return False
            End If
        End If
        mdec伝票合計 = Replace(lbl伝票合計.Text, ",", "")
        mdec小計値引 = Replace(txt小計値引.Text, ",", "")
        subMake合計行()
        Return True

    End Function

#End Region

#Region "小計・割引率チェック"

    ''' <summary>
    ''' Applies a percentage discount to the sale base, 売価計 plus tax. The discount is Int(base ×
    ''' rate / 100), for example 1,234 × 10 / 100 = 123.4 giving 123, and the slip total becomes
    ''' 1,234 − 123 = 1,111. Both discount fields are then locked, so the discount can be set only
    ''' once until F3.
    ''' </summary>
    Private Sub txt小計割引_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt小計割引.Validated
        Dim dec伝票合計 As Decimal
        Dim dec小計値引 As Decimal

        If txt小計値引.ReadOnly = True Then                                     '値引 - 割引が入力されていたら終わり 
            Exit Sub
        End If
        ' An empty or zero rate leaves everything unchanged and the fields editable, so the user
        ' can type an amount discount instead.
        If txt小計割引.Text = "" Then                                           'Nullならゼロ
            txt小計割引.Text = "0"
        End If
        If txt小計割引.Text = "0" Then
            Exit Sub
        End If

        dec伝票合計 = Replace(lbl売価合計.Text, ",", "")
        dec小計値引 = Int(dec伝票合計 * CDec(txt小計割引.Text) / 100)

        txt小計値引.Text = Format(dec小計値引, "#,###,##0")
        lbl伝票合計.Text = Format(dec伝票合計 - dec小計値引, "#,###,##0")
        lbl残金額.Text = lbl伝票合計.Text

        txt小計割引.ReadOnly = True                                             '入力不可
        txt小計値引.ReadOnly = True                                             '入力不可
        txt小計割引.BackColor = Color.LightGray
        txt小計値引.BackColor = Color.LightGray

        ' Marks the discount as entered by rate; the value 1 marks it as entered by amount.
        gint小計値引区分 = 2                                                    '割引入力

        txt金額.Focus()
        txt金額.SelectAll()
    End Sub
    ''' <summary>
    ''' Applies an amount discount to the sale base and back-derives the percentage with the same
    ''' rounding as sub画面初期化. Unlike the rate path it does not lock the fields, so the amount can be
    ''' changed until the first payment row is added. A discount larger than the base only shows a
    ''' message and leaves the totals as they were.
    ''' </summary>
    Private Sub txt小計値引_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt小計値引.Validated
        ' This parse runs before the ReadOnly check, so the field is normalised to "0" even when
        ' it is locked.
        If txt小計値引.Text = "" Then txt小計値引.Text = "0"                     'Nullならゼロ
        Dim dec小計値引 As Decimal = Replace(Me.txt小計値引.Text, ",", "")
        Dim dec伝票合計 As Decimal = Replace(Me.lbl売価合計.Text, ",", "")
        Dim strMSg As String = ""

        If txt小計値引.ReadOnly = True Then                                     '値引 - 割引が入力されていたら終わり
            Exit Sub
        End If

        If dec伝票合計 < dec小計値引 Then
            strMSg = "伝票合計より大きな金額です。"
            MessageBox.Show(strMSg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            lbl伝票合計.Text = Format(dec伝票合計 - dec小計値引, "#,###,##0")
            lbl残金額.Text = lbl伝票合計.Text

            If dec伝票合計 = 0 Then
                txt小計割引.Text = "100"
            Else
                txt小計割引.Text = Int(((dec小計値引 * 100) / dec伝票合計) + 0.9).ToString
            End If

            gint小計値引区分 = 1                                                    '値引入力
        End If


    End Sub


#End Region
#Region "金額チェック"
    ''' <summary>
    ''' Only warns on Enter, about an amount above the remaining balance or a zero amount. It adds
    ''' no row; rows are added from the tender and count fields or the function keys.
    ''' </summary>
    Private Sub txt金額_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt金額.KeyDown
        Dim dec残金額 As Decimal = Replace(Me.lbl残金額.Text, ",", "")
        Dim dec金額 As Decimal
        Dim strMSG As String = ""

        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If

        If txt金額.Text = "" Then
            txt金額.Text = "0"
        End If

        dec金額 = Replace(Me.txt金額.Text, ",", "")

        If dec残金額 < dec金額 Then
            strMSG = "残金額より大きな金額です。"
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If dec金額 = 0 Then
            strMSG = "金額の入力がありません。"
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

    End Sub

    Private Sub txtTender_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTender.KeyDown

        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If

        AddTender()

    End Sub

    ''' <summary>
    ''' Shared by Enter in the tender field and by a tender combo selection. It validates the
    ''' amount, then adds a row for the typed tender unless that tender is 2, which needs a credit
    ''' code and count first, or the code has no name in the tender table.
    ''' </summary>
    Private Sub AddTender()
        Dim dec残金額 As Decimal = Replace(Me.lbl残金額.Text, ",", "")
        Dim dec金額 As Decimal
        Dim strMSG As String = ""
        Dim strTender As String

        '金額チェック
        If txt金額.Text = "" Then
            txt金額.Text = "0"
        End If

        dec金額 = Replace(Me.txt金額.Text, ",", "")

        ' A negative amount passes both checks but fails the later 0 < amount test, so it is
        ' ignored without a message.
        If dec残金額 < dec金額 Then
            strMSG = "残金額より大きな金額です。"
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt金額.Focus()

            Exit Sub
        End If

        If 0 = dec金額 Then
            strMSG = "金額の入力がありません。"
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt金額.Focus()

            Exit Sub
        End If

        If 0 < dec金額 Then
            strTender = txtTender.Text
            If strTender = "2" Then
                txtCredit.Focus()
                Exit Sub
            End If

            lblTenderNM.Text = fncGetNM_MyTable(gdtbTENDER, fncCheck_CInt(txtTender.Text))

            If lblTenderNM.Text <> "未登録" Then
                subAdd(fncCheck_CInt(txtTender.Text))
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' On leaving the tender field, the name is refreshed and the credit list is rebound to the
    ''' matching code table, so the later credit code and combo refer to that tender.
    ''' </summary>
    Private Sub txtTender_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTender.Validated
        Dim intTender As Integer = fncCheck_CInt(txtTender.Text)

        lblTenderNM.Text = fncGetNM_MyTable(gdtbTENDER, intTender)
        fncChangeCreditSource(intTender)


    End Sub

#End Region

#Region "カード詳細チェック"
    ''' <summary>
    ''' Re-looks up the credit name in the table for the current tender; an empty code leaves the
    ''' old name.
    ''' </summary>
    Private Sub txtCredit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCredit.Validated

        If txtCredit.Text <> "" Then
            fncChangeCreditSource(fncCheck_CInt(txtTender.Text))
        End If

    End Sub
#End Region

#Region "支払回"
    ''' <summary>
    ''' The name is refreshed only when the count combo is enabled, which the focus handler allows
    ''' for tender 2 alone; other tenders keep the fixed text it sets.
    ''' </summary>
    Private Sub txt回数_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt回数.Validated

        If Me.cbo回数.Enabled = True Then
            lbl回数NM.Text = fncGetNM_MyTable(gdtbKAISUU, fncCheck_CInt(txt回数.Text))
        End If
    End Sub


    ''' <summary>
    ''' Enter here adds the row for the current tender after checking the amount again. Because the
    ''' focus handler fixes the count at 1 for tenders other than 2, this is how rows for tenders
    ''' 3–5 with a credit code are added too.
    ''' </summary>
    Private Sub txt回数_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt回数.KeyDown

        Dim dec残金額 As Decimal = Replace(Me.lbl残金額.Text, ",", "")
        Dim dec金額 As Decimal
        Dim strMSG As String = ""

        ' The amount field is normalised for every key press, before the Enter test.
        If txt金額.Text = "" Then
            txt金額.Text = "0"
        End If

        dec金額 = Replace(Me.txt金額.Text, ",", "")

        If e.KeyCode = Keys.Enter Then

            If dec残金額 < dec金額 Then
                strMSG = "残金額より大きな金額です。"
                MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Handled = True
                txt金額.Focus()
                Exit Sub
            End If

            If dec金額 = 0 Then
                strMSG = "金額の入力がありません。"
                MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Handled = True
                txt金額.Focus()
                Exit Sub
            End If


            If dec金額 > 0 Then
                lbl回数NM.Text = fncGetNM_MyTable(gdtbKAISUU, fncCheck_CInt(txt回数.Text))

                ' A count with no name in the count table blocks the row, and the message uses the
                ' current credit caption.
                If lbl回数NM.Text <> "未登録" Then
                    subAdd(fncCheck_CInt(txtTender.Text))
                Else
                    strMSG = "この" & lblCredit.Text & "の登録はありません。"
                    MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub

                End If

            End If

        End If
    End Sub


#End Region

#End Region

#Region "会計種別・詳細呼び出し処理"

    ''' <summary>
    ''' Points the credit caption, combo and name label at the code table for tenders 2–5 and
    ''' returns the looked-up name. For tender 1 or any other code nothing is changed and "" is
    ''' returned, so the caption and list of the previous tender stay as they were.
    ''' </summary>
    Private Function fncChangeCreditSource(ByVal intTender As Integer) As String
        Dim strReturn As String = ""

        Select Case intTender

            Case 1
                '現金
            Case 2
                lblCredit.Text = "クレジット"
                cboCredit.DataSource = gdtbCREDIT
                strReturn = fncGetNM_MyTable(gdtbCREDIT, fncCheck_CInt(txtCredit.Text))
                lblCreditNM.Text = strReturn

            Case 3
                lblCredit.Text = "売掛"
                cboCredit.DataSource = gdtb売掛
                strReturn = fncGetNM_MyTable(gdtb売掛, fncCheck_CInt(txtCredit.Text))
                lblCreditNM.Text = strReturn

            Case 4
                lblCredit.Text = "信販券"
                cboCredit.DataSource = gdtb信販券
                strReturn = fncGetNM_MyTable(gdtb信販券, fncCheck_CInt(txtCredit.Text))
                lblCreditNM.Text = strReturn

            Case 5
                lblCredit.Text = "デベ券"
                cboCredit.DataSource = gdtbデベ券
                strReturn = fncGetNM_MyTable(gdtbデベ券, fncCheck_CInt(txtCredit.Text))
                lblCreditNM.Text = strReturn


        End Select
        Return strReturn

    End Function

    ''' <summary>
    ''' Copies the code and name of the selected credit combo row into the text field and label,
    ''' choosing the table by the tender code. Tender 1 and unknown tenders change nothing.
    ''' </summary>
    Private Sub subDisp_CreditNM()

        Dim intRow As Integer = cboCredit.SelectedIndex
        Dim intTender As Integer = fncCheck_CInt(txtTender.Text)

        Select Case intTender

            Case 1
                '現金
            Case 2

                ' The row index assumes cboCredit is bound to the table that matches the current
                ' tender, as fncChangeCreditSource sets it.
                txtCredit.Text = gdtbCREDIT.Rows(intRow).Item("CD").ToString
                lblCreditNM.Text = gdtbCREDIT.Rows(intRow).Item("NM").ToString


            Case 3

                txtCredit.Text = gdtb売掛.Rows(intRow).Item("CD").ToString
                lblCreditNM.Text = gdtb売掛.Rows(intRow).Item("NM").ToString

            Case 4
                txtCredit.Text = gdtb信販券.Rows(intRow).Item("CD").ToString
                lblCreditNM.Text = gdtb信販券.Rows(intRow).Item("NM").ToString


            Case 5
                txtCredit.Text = gdtbデベ券.Rows(intRow).Item("CD").ToString
                lblCreditNM.Text = gdtbデベ券.Rows(intRow).Item("NM").ToString

        End Select


    End Sub

#End Region

#Region "フォーカスイベント"
    ''' <summary>
    ''' Shows guidance for the focused field on the function panel. Entering the count field also
    ''' decides whether the count can be edited: only tender 2 allows a choice, and every other
    ''' tender forces the count to 1 and makes the field read-only.
    ''' </summary>
    Private Sub HeddaControl_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt金額.GotFocus, _
     txtCredit.GotFocus, txtTender.GotFocus, txt小計値引.GotFocus, txt小計割引.GotFocus, txt回数.GotFocus

        Dim ctl As Control = sender
        Dim strMsg As String = ""

        Select Case ctl.Name

            Case "txt小計割引"

                strMsg = "割引率を入力して下さい。"

            Case "txt小計値引"
                strMsg = "値引額を入力して下さい。"
            Case "txt金額"
                strMsg = "金額を入力して下さい。"
            Case "txtTender"
                strMsg = "会計種別を入力して下さい。"
            Case "txtCredit"
                strMsg = lblCredit.Text & "コードを入力して下さい。"
            Case "txt回数"
                If txtTender.Text = "2" Then
                    strMsg = "クレジットの回数を入力して下さい。"

                    Me.cbo回数.Enabled = True
                    txt回数.ReadOnly = False
                Else
                    strMsg = "回数は１回固定です。 Ｅｎｔｅｒで実行します。"
                    txt回数.Text = "1"
                    Me.cbo回数.Enabled = False
                    txt回数.ReadOnly = True
                    lbl回数NM.Text = "１ 固定です"

                End If


        End Select

        cntFP.mcntFPstrMsg = strMsg
        cntFP.cntsubFP_Disp(5)


    End Sub

#End Region

#Region "選択肢Tender "
    Private Sub cboTender_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTender.MouseHover

    End Sub

    Private Sub cboTender_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTender.MouseLeave

    End Sub

    Private Sub cboTender_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTender.DropDown

        ' The list is widened over the name label while it is open, and the close handler shrinks
        ' it again.
        cboTender.Width += lblTenderNM.Width


    End Sub


    Private Sub cboTender_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTender.DropDownClosed
        ' Restores the width added on DropDown; focus then moves on to the credit code.
        cboTender.Width -= lblTenderNM.Width
        txtCredit.Focus()
    End Sub

    ''' <summary>
    ''' The selected row index is used directly against gdtbTENDER, which assumes the combo lists
    ''' that table in the same order. Choosing a tender immediately tries to add a row with the
    ''' current amount through AddTender.
    ''' </summary>
    Private Sub cboTender_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTender.SelectionChangeCommitted
        txtTender.Text = gdtbTENDER.Rows(cboTender.SelectedIndex).Item("CD").ToString
        lblTenderNM.Text = gdtbTENDER.Rows(cboTender.SelectedIndex).Item("NM").ToString
        AddTender()

    End Sub

#End Region
#Region "選択肢 Credit"

    Private Sub cboCredit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCredit.MouseHover
        mblnChk_Cancel = True

    End Sub

    Private Sub cboCredit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCredit.MouseLeave
        mblnChk_Cancel = False
    End Sub
    Private Sub cboCredit_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCredit.DropDown
        ' Widened while open and restored on close by subtracting the same label width.
        cboCredit.Width += lblCreditNM.Width
    End Sub

    Private Sub cboCredit_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCredit.DropDownClosed
        cboCredit.Width -= lblCreditNM.Width
        txt回数.Focus()
    End Sub

    Private Sub cboCredit_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCredit.SelectionChangeCommitted
        Call subDisp_CreditNM()
        txt回数.Focus()
    End Sub

#End Region

#Region "選択肢 回数"

    Private Sub cbo回数_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo回数.MouseHover
        mblnChk_Cancel = True
    End Sub

    Private Sub cbo回数_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo回数.MouseLeave
        mblnChk_Cancel = False
    End Sub

    Private Sub cbo回数_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo回数.DropDown
        cbo回数.Width += lbl回数NM.Width
    End Sub


    Private Sub cbo回数_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo回数.DropDownClosed
        cbo回数.Width -= lbl回数NM.Width
        txt回数.Focus()
    End Sub


    ''' <summary>
    ''' Copies code and name from the selected count row and keeps focus on the count, so Enter can
    ''' then add the card row.
    ''' </summary>
    Private Sub cbo回数_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo回数.SelectionChangeCommitted
        txt回数.Text = gdtbKAISUU.Rows(cbo回数.SelectedIndex).Item("CD").ToString
        lbl回数NM.Text = gdtbKAISUU.Rows(cbo回数.SelectedIndex).Item("NM").ToString
        txt回数.Focus()

    End Sub
#End Region

#Region "金額　追加処理"
    ''' <summary>
    ''' Adds one payment row for the given tender code after re-checking the amount against the
    ''' balance. Row layout by index: 0 tender name, 1 formatted amount, 2 credit code, 3 credit
    ''' name, 4 count, 6 tender code. This is the same layout fnc表示dgvGrid builds and subMake合計行
    ''' reads back by column name.
    ''' </summary>
    Private Sub subAdd(ByVal intTender As Integer)
        Dim dec残金額 As Decimal = Replace(Me.lbl残金額.Text, ",", "")
        Dim dec金額 As Decimal
        Dim arrData(6) As Object
        Dim strMSG As String = ""

        If txt金額.Text = "" Then
            txt金額.Text = "0"
        End If

        dec金額 = Replace(Me.txt金額.Text, ",", "")

        If dec残金額 < dec金額 Then
            strMSG = "残金額より大きな金額です。"
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If
        If 0 = dec金額 Then
            MessageBox.Show("金額の入力がありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt金額.Focus()
            Exit Sub
        End If


        arrData(0) = fncGetNM_MyTable(gdtbTENDER, intTender)
        arrData(1) = Format(dec金額, "###,###,##0")
        arrData(6) = intTender

        ' Only tenders 2–5 carry a credit code and name, and only tender 2 carries the count;
        ' tender 1 and 6 rows leave those cells empty.
        If intTender > 1 And intTender < 6 Then
            arrData(2) = txtCredit.Text
            arrData(3) = lblCreditNM.Text
            If intTender = 2 Then
                arrData(4) = txt回数.Text
            End If
        End If


        dgv会計.Rows.Add(arrData)

        ' The first payment row locks the discount fields, because changing the discount now would
        ' change the slip total the balance was built from.
        If txt小計値引.ReadOnly = False Then
            txt小計割引.ReadOnly = True
            txt小計値引.ReadOnly = True
            txt小計割引.BackColor = Color.LightGray
            txt小計値引.BackColor = Color.LightGray
        End If

        ' Example: balance 5,000 and payment 3,000 give "2,000" and the amount resets to 0 for the
        ' next payment. The format prints zero as "0", so the text test detects a fully covered
        ' balance and moves focus to F12.
        lbl残金額.Text = Format(dec残金額 - dec金額, "###,###,##0")
        If lbl残金額.Text = "0" Then
            cntFP.mcntFPstrMsg = "残金が ｾﾞﾛ になりました。内容を確認し、F12 実行 出来ます。"
            cntFP.cntsubFP_Disp(5)
            cntFP.cntsubFP_Focus(F実行)         'F12　ファンクション 実行 にフォーカスを設定する
        Else
            txt金額.Text = "0"
            txt金額.Focus()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Clicking column 5 of a data row deletes that payment and adds its amount back to the
    ''' balance. Example: balance 2,000 after deleting a 3,000 row becomes 5,000. The discount
    ''' fields stay locked.
    ''' </summary>
    Private Sub dgv会計_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv会計.CellClick
        Dim intRowNo As Integer
        Dim dec行残 As Decimal
        Dim dec残金額 As Decimal

        If dgv会計.RowCount <= 0 Then
            Return
        End If

        If e.ColumnIndex <> 5 Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        intRowNo = e.RowIndex
        dec残金額 = Replace(Me.lbl残金額.Text, ",", "")

        dec行残 = Replace(dgv会計.Rows(intRowNo).Cells("KINGAKU").Value.ToString, ",", "")

        dgv会計.Rows.RemoveAt(intRowNo)

        lbl残金額.Text = Format(dec残金額 + dec行残, "#,###,##0")

        txt金額.Focus()

    End Sub

    ''' <summary>
    ''' Enter on a column 5 cell does the same delete and balance restore as a click on that cell.
    ''' </summary>
    Private Sub dgv会計_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv会計.KeyDown
        Dim intRowNo As Integer
        Dim dec行残 As Decimal
        Dim dec残金額 As Decimal

        If e.KeyCode = Keys.Enter Then
            If dgv会計.RowCount <= 0 Then
                Exit Sub
            End If

            If dgv会計.CurrentCell.ColumnIndex <> 5 Then Exit Sub
            intRowNo = dgv会計.CurrentCell.RowIndex
            dec残金額 = Replace(Me.lbl残金額.Text, ",", "")

            dec行残 = Replace(dgv会計.Rows(intRowNo).Cells("KINGAKU").Value.ToString, ",", "")

            dgv会計.Rows.RemoveAt(intRowNo)

            lbl残金額.Text = Format(dec残金額 + dec行残, "#,###,##0")

            txt金額.Focus()
        End If
    End Sub

#Region "合計行作成・・売上会計用"
    ''' <summary>
    ''' Rebuilds the global totals from the grid. gudtGoukei is re-dimensioned without Preserve, so
    ''' earlier contents are discarded. Each row's amount, credit code, count and tender code are
    ''' passed in grid order to subAdd売上合計.
    ''' </summary>
    Public Sub subMake合計行()
        ' One structure is reused for every row; each field is overwritten before each call.
        Dim dtl取引行 As T_取引行
        Dim ii, Max行, intDKubun As Integer

        ReDim gudtGoukei(1)

        Max行 = dgv会計.RowCount - 1

        ' 伝票情報
        For ii = 0 To Max行
            With dgv会計.Rows(ii).Cells
                dtl取引行.dec取引金額 = fncCheckNothing(.Item("KINGAKU").Value)
                dtl取引行.intCredit区分 = fncCheckNothing(.Item("CREDIT").Value)
                dtl取引行.intCredit回数 = fncCheckNothing(.Item("KAISU").Value)

                intDKubun = CInt(.Item("DKUBN").Value)

            End With
            Call subAdd売上合計(intDKubun, dtl取引行)
        Next ii

    End Sub

#End Region

#Region " 外部呼出可能関数 "
    ''' <summary>
    ''' Adds the stored transaction rows 1..intReadMax of gobjURTZ to the grid and returns the sum
    ''' of their amounts. Rows with code 0 or above 20 are skipped and not counted. Example: rows of
    ''' tender 1 for 3,000 and tender 2 for 2,000 return 5,000.
    ''' </summary>
    Private Function fnc表示dgvGrid(ByVal intReadMax As Integer) As Decimal

        Dim ii As Integer

        fnc表示dgvGrid = 0

        '   データテーブルから表示用データグリッドへの展開 
        With gobjURTZ
            For ii = 1 To intReadMax
                Dim arrData(6) As Object

                Select Case .mudtT(ii).intDKUBN
                    Case 0
                    Case Is > 20

                    Case Else

                        ' The row's code is used as a tender code for the name lookup, and
                        ' DecDATA3 as the credit code for tenders 2–5; only tender 2 also takes
                        ' DecDATA4 as the count.
                        arrData(0) = fncGetNM_MyTable(gdtbTENDER, .mudtT(ii).intDKUBN)
                        arrData(1) = Format(.mudtT(ii).DecDATA1, "###,###,##0")
                        fnc表示dgvGrid += .mudtT(ii).DecDATA1

                        Select Case .mudtT(ii).intDKUBN

                            Case 2
                                arrData(2) = .mudtT(ii).DecDATA3
                                arrData(3) = fncGetNM_MyTable(gdtbCREDIT, .mudtT(ii).DecDATA3)
                                arrData(4) = .mudtT(ii).DecDATA4

                            Case 3
                                arrData(2) = .mudtT(ii).DecDATA3
                                arrData(3) = fncGetNM_MyTable(gdtb売掛, .mudtT(ii).DecDATA3)

                            Case 4

                                arrData(2) = .mudtT(ii).DecDATA3
                                arrData(3) = fncGetNM_MyTable(gdtb信販券, .mudtT(ii).DecDATA3)
                            Case 5

                                arrData(2) = .mudtT(ii).DecDATA3
                                arrData(3) = fncGetNM_MyTable(gdtbデベ券, .mudtT(ii).DecDATA3)

                        End Select

                        ' Column 5 gets 0 here; rows added by subAdd leave it empty.
                        arrData(5) = 0
                        arrData(6) = .mudtT(ii).intDKUBN
                        dgv会計.Rows.Add(arrData)

                End Select

            Next

        End With

    End Function


#End Region
#Region "ヘッダー及びファンクション　初期処理"

    ''' <summary>
    ''' Fills the header panel with the title, program id, version, store, terminal and staff values
    ''' from the global settings, then draws it.
    ''' </summary>
    Private Sub subInit_HeadPanel()


        With CntHP

            '   画面初期表示
            .mcntHP_Init()

            .mcntHP_NAME(0) = "売上会計 入力"
            .mcntHP_NAME(1) = gstrPGMID
            .mcntHP_NAME(2) = "Ver " & Me.ProductVersion
            .mcntHP_NAME(3) = "店舗番号:"
            .mcntHP_NAME(4) = gintIni店舗.ToString
            .mcntHP_NAME(5) = "端末番号:"
            .mcntHP_NAME(6) = gintIni端末.ToString
            .mcntHP_NAME(7) = "担当者:"
            .mcntHP_NAME(8) = glngIni担当者.ToString
        End With

        Call CntHP.mcntHP_Disp()


    End Sub

    ''' <summary>
    ''' Configures the function panel and returns its enable flags through blnFkeyUse. F1, F3 and
    ''' F12 are always enabled and F4 and F11 are shown disabled. F5–F10 are enabled and captioned
    ''' with the tender name only when tender codes 1–6 have a registered name in gdtbTENDER.
    ''' </summary>
    Private Sub subInit_FuncPanel(ByRef blnFkeyUse() As Boolean)
        Dim i As Integer
        Dim strTenderNM As String

        With cntFP
            .mcntFP_Init()

            '   使用するファンクションキーを指定する
            .mcntFPintF_FUNC(0) = True

            .mcntFPintF_FUNC(F終了) = True
            .mcntFPstrL_NAME(F終了) = "F1"
            .mcntFPstrB_NAME(F終了) = "戻る"
            .mcntFPcolBColor(F終了) = Color.LightCoral
            .mcntFPcolFColor(F終了) = Color.Black

            .mcntFPintF_FUNC(F中止) = True
            .mcntFPstrL_NAME(F中止) = "F3"
            .mcntFPstrB_NAME(F中止) = "中止"
            .mcntFPcolBColor(F中止) = Color.LightPink
            .mcntFPcolFColor(F中止) = Color.Red

            .mcntFPintF_FUNC(4) = False
            .mcntFPstrL_NAME(4) = "F4"
            .mcntFPstrB_NAME(4) = ""
            .mcntFPcolBColor(4) = Color.LightGray
            .mcntFPcolFColor(4) = Color.Black
            ' 会計種別 
            strTenderNM = fncGetNM_MyTable(gdtbTENDER, 1)

            If strTenderNM <> "未登録" Then
                .mcntFPintF_FUNC(F会計1) = True
                .mcntFPstrL_NAME(F会計1) = "F5"
                .mcntFPstrB_NAME(F会計1) = strTenderNM
                .mcntFPcolBColor(F会計1) = Color.LightGray
                .mcntFPcolFColor(F会計1) = Color.Black

            End If

            strTenderNM = fncGetNM_MyTable(gdtbTENDER, 2)

            If strTenderNM <> "未登録" Then
                .mcntFPintF_FUNC(F会計2) = True
                .mcntFPstrL_NAME(F会計2) = "F6"
                .mcntFPstrB_NAME(F会計2) = strTenderNM
                .mcntFPcolBColor(F会計2) = Color.LightGray
                .mcntFPcolFColor(F会計2) = Color.Black

            End If

            strTenderNM = fncGetNM_MyTable(gdtbTENDER, 3)

            If strTenderNM <> "未登録" Then
                .mcntFPintF_FUNC(F会計3) = True
                .mcntFPstrL_NAME(F会計3) = "F7"
                .mcntFPstrB_NAME(F会計3) = strTenderNM
                .mcntFPcolBColor(F会計3) = Color.LightGray
                .mcntFPcolFColor(F会計3) = Color.Black

            End If

            strTenderNM = fncGetNM_MyTable(gdtbTENDER, 4)

            If strTenderNM <> "未登録" Then
                .mcntFPintF_FUNC(F会計4) = True
                .mcntFPstrL_NAME(F会計4) = "F8"
                .mcntFPstrB_NAME(F会計4) = strTenderNM
                .mcntFPcolBColor(F会計4) = Color.LightGray
                .mcntFPcolFColor(F会計4) = Color.Black

            End If

            strTenderNM = fncGetNM_MyTable(gdtbTENDER, 5)

            If strTenderNM <> "未登録" Then
                .mcntFPintF_FUNC(F会計5) = True
                .mcntFPstrL_NAME(F会計5) = "F9"
                .mcntFPstrB_NAME(F会計5) = strTenderNM
                .mcntFPcolBColor(F会計5) = Color.LightGray
                .mcntFPcolFColor(F会計5) = Color.Black

            End If
            ' 会計種別 
            strTenderNM = fncGetNM_MyTable(gdtbTENDER, 6)

            If strTenderNM <> "未登録" Then
                .mcntFPintF_FUNC(F会計6) = True
                .mcntFPstrL_NAME(F会計6) = "F10"
                .mcntFPstrB_NAME(F会計6) = strTenderNM
                .mcntFPcolBColor(F会計6) = Color.LightGray
                .mcntFPcolFColor(F会計6) = Color.Black

            End If


            .mcntFPintF_FUNC(11) = False
            .mcntFPstrL_NAME(11) = "F11"
            .mcntFPstrB_NAME(11) = ""
            .mcntFPcolBColor(11) = Color.LightGray
            .mcntFPcolFColor(11) = Color.Black

            .mcntFPintF_FUNC(F実行) = True
            .mcntFPstrL_NAME(F実行) = "F12"
            .mcntFPstrB_NAME(F実行) = "実行"
            .mcntFPcolBColor(F実行) = Color.WhiteSmoke
            .mcntFPcolFColor(F実行) = Color.DarkGreen


            '   画面上のファンクションキーが押された時に実行するファンクションキーを指定する
            For i = 1 To C_MAX_Fkey
                blnFkeyUse(i) = .mcntFPintF_FUNC(i)
            Next
        End With

    End Sub

#End Region

    Private Sub subSet_MrsProperty()

    End Sub


End Class
