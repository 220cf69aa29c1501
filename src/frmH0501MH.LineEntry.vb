' Handles line-item entry on the detail grid mrsMeisai: moving between cells by key, opening
' master lookups, validating each edited cell, and keeping the per-line record in gudtMeisai in
' step with the grid. When a cell is left, mrsMeisai_CellValidating calls fncCheckSet_MrsValue,
' which branches on the cell name. A JAN code goes through fncCell_JAN, a department code through
' fncSet_CellBUMON, and both then fill the record with subSet_MeisaiArray. A quantity goes through
' subSet_CellKOSU, while price, sale-price and discount-rate cells go through fncCell_HKIN or
' fncCell_URKIN and then recompute the rate. gudtMeisai is indexed one above the grid row, and the
' shared gobjSYOHN and gobjBumon buffers are overwritten by each lookup. mblnChk_Cancel silences
' messages and stops validation from holding focus.
Option Strict Off
Option Explicit On

Imports GrapeCity.Win.MultiRow
Imports Oracle.DataAccess.Client

Partial Public Class frmH0501MH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs cells for arrow movement: Left jumps from KOSU to JAN and from WARIBIKI to URKIN, and
    ''' Right makes the reverse jumps. Home opens a master lookup. Setting e.Handled keeps the grid
    ''' from also applying its own movement for the key.
    ''' </summary>
    Private Sub EditingControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim cellTo As CellPosition
        ' Every branch below reads CurrentRow.Index, so nothing is done while no row is current.
        If mrsMeisai.CurrentRow Is Nothing Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Left '←:項目移動
                If mrsMeisai.CurrentCell.Name = "KOSU" Then
                    '数量から←キーにてJANコードへフォーカス移動
                    cellTo = New CellPosition(mrsMeisai.CurrentRow.Index, "JAN")
                    mrsMeisai.CurrentCellPosition = cellTo
                    e.Handled = True
                ElseIf mrsMeisai.CurrentCell.Name = "WARIBIKI" Then   '//割引率
                    cellTo = New CellPosition(mrsMeisai.CurrentRow.Index, "URKIN")
                    mrsMeisai.CurrentCellPosition = cellTo
                    e.Handled = True
                End If
            ' No action is taken for these keys here, and e.Handled is left unchanged.
            Case Keys.End, Keys.Up, Keys.Down 'End,↑,↓は処理を無効にする
            Case Keys.Right
                If mrsMeisai.CurrentCell.Name = "JAN" Then
                    cellTo = New CellPosition(mrsMeisai.CurrentRow.Index, "KOSU")
                    mrsMeisai.CurrentCellPosition = cellTo
                    e.Handled = True
                ElseIf mrsMeisai.CurrentCell.Name = "URKIN" Then   '//割引率
                    cellTo = New CellPosition(mrsMeisai.CurrentRow.Index, "WARIBIKI")
                    mrsMeisai.CurrentCellPosition = cellTo
                    e.Handled = True
                End If
            Case Keys.Home
                ' Only a result above -1 leads to redrawing the row from gudtMeisai and
                ' recomputing totals. As fncShowMaster is written, that happens for the JAN cell,
                ' whether or not a product was chosen, and for a grid with no rows.
                If fncShowMaster(sender) > -1 Then         '//条件：-1はマスタがキャンセルされた場合のみ
                    e.Handled = True
                    Call Me.subDisp_MeisaiArray(Me.mrsMeisai.CurrentRow.Index)
                    Call Me.subTotal_Mrs()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Runs the same lookup as the Home key, passing True for blnDoubleClick. There is no key event
    ''' here, so there is nothing to mark handled.
    ''' </summary>
    Private Sub EditingControl_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        If fncShowMaster(sender, True) > -1 Then         '//条件：-1はマスタがキャンセルされた場合のみ
            Call Me.subDisp_MeisaiArray(Me.mrsMeisai.CurrentRow.Index)
            Call Me.subTotal_Mrs()
        End If
    End Sub

    ''' <summary>
    ''' マスタ呼込（結果：Mrs明細へセット）
    ''' </summary>
    ''' <returns>0:正常，-1:キャンセル</returns>
    ''' <remarks></remarks>
    Private Function fncShowMaster(ByRef sender As Object, Optional ByVal blnDoubleClick As Boolean = False) As Integer
        Dim intMRow As Integer
        Dim intRet As Integer = -1
        Dim intCode As Integer
        Dim strCellName As String

        ' Exit Function leaves the Integer default, so an empty grid returns 0, not -1.
        If mrsMeisai.RowCount <= 0 Then Exit Function

        intMRow = Me.mrsMeisai.CurrentRow.Index
        strCellName = Me.mrsMeisai.CurrentCell.Name
        '//JANコードのキー項目ならマスタを呼込後セット
        If strCellName = "JAN" Then
            ' Sets the product search dialog's inputs before ShowDialog: the company, and the
            ' store from txtTenpo. The store is forced to 0 when gintSyohnTenpoLock is 1.
            With gFrmSyohn_Get
                .mintInKaisya = gintIni会社
                .mintInTenpo = fncCheck_CInt(Me.txtTenpo.Text)
                If gintSyohnTenpoLock = 1 Then
                    .mintInTenpo = 0
                End If
                .mblnInColorNameType = gblnColorNameType
                .mblnInSizeNameType = gblnSizeNameType
                .mbln初期表示 = False
                .ShowDialog()
                Me.Refresh()
                ' Focus goes back to the grid after the modal dialog, so the editing control and
                ' MoveToNextCell act on the grid again.
                Me.ActiveControl = Me.mrsMeisai
                ' The code is written into the editor only when the dialog sets mblnOutFlag.
                ' sender must be a NumericUpDownEditingControl, or CType throws
                ' InvalidCastException.
                If .mblnOutFlag = True Then
                    'キー入力の場合はJANコードを返却
                    CType(sender, NumericUpDownEditingControl).Value = .mlngOutCD
                    ' The product is not loaded here; the value written into the editor reaches
                    ' fncCell_JAN through the normal cell-validation path when the cell is left.
                    Call SelectionActions.MoveToNextCell.Execute(mrsMeisai)
                End If
            End With
            ' Returns 0 whether the dialog was confirmed or cancelled.
            fncShowMaster = 0
            Exit Function
        ElseIf strCellName = "ITEM" Then
            '//部門コードがTRUEの時は数値項目としてコードをセットする
            If gblnBumonIsCode = True Then
                ' A result above -1 from fnc検索ByMasterGet is treated as the chosen department
                ' code.
                Dim intFindType As Integer = 5
                intCode = fnc検索ByMasterGet(intFindType, Nothing)
                If intCode > -1 Then
                    CType(sender, NumericUpDownEditingControl).Value = intCode
                    Call SelectionActions.MoveToNextCell.Execute(mrsMeisai)
                End If
            End If
        Else
            fncShowMaster = -1      'JANコード，部門以外はマスタ呼込対象ではない
            Exit Function
        End If

        ' Only the ITEM branch reaches here, and intRet is never changed from -1, so callers get
        ' -1 even after a code was set.
        fncShowMaster = intRet

    End Function

    ''' <summary>
    ''' A result of 0 commits the edit, redraws the row and recomputes totals. Any other result
    ''' cancels the move, keeping focus on the cell, and sets mblnFlgMrsNG, but only while
    ''' mblnChk_Cancel is False. When it is True, a bad value does not hold focus.
    ''' </summary>
    Private Sub mrsMeisai_CellValidating(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellValidatingEventArgs) Handles mrsMeisai.CellValidating
        Dim intMRow As Integer
        Dim intRet As Integer

        intMRow = Me.mrsMeisai.CurrentRow.Index
        intRet = Me.fncCheckSet_MrsValue(sender, e)
        If intRet = 0 Then
            '//正常な場合
            Me.mrsMeisai.EndEdit()
            Call Me.subDisp_MeisaiArray(intMRow)
            Call Me.subTotal_Mrs()

        Else
            If mblnChk_Cancel = False Then
                e.Cancel = True
                Me.mrsMeisai.Focus()    '//E:Error位置へ移動
                mblnFlgMrsNG = True
            End If
        End If
    End Sub
    '2012/09/11
    Private Function fncCheckSet_MrsValue(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellValidatingEventArgs) As Integer
        Dim intMRow As Integer
        Dim decKOSU As Decimal
        Dim decHKIN As Decimal
        Dim decURKIN As Decimal
        Dim strMsg As String
        Dim strFORMAT As String
        Dim decHKIN2 As Decimal
        Dim decWARI As Decimal

        intMRow = Me.mrsMeisai.CurrentRow.Index

        strFORMAT = Trim(CStr(e.FormattedValue))
        strMsg = ""
        ' Grows both arrays with spare slots so that index intMRow + 1, at most RowCount, is
        ' always valid. Example: RowCount 10 with length 10 becomes upper bound 15, which is
        ' length 16.
        If gudtMeisai.Length <= Me.mrsMeisai.RowCount Then
            ReDim Preserve gudtMeisai(Me.mrsMeisai.RowCount + 5)
            ReDim Preserve gdec割引率Old(Me.mrsMeisai.RowCount + 5)
        End If


        Select Case Me.mrsMeisai.CurrentCell.Name
            Case "JAN"
                '//暫定『☆0』
                If strFORMAT = "0" Then
                    If gblnBumonIsCode = True Then
                        Me.mrsMeisai.Item(intMRow, "ITEM").Selectable = True    '//部門コードのセルを強制的にEnabled=Trueにする
                        Me.mrsMeisai.Item(intMRow, "HKIN").Selectable = True    '//部門コードのセルを強制的にEnabled=Trueにする
                        Me.mrsMeisai.Item(intMRow, "JAN_NM").Value = gstrMsg部門扱い    '//商品名のセルにメッセージセット
                        If gudtMeisai(intMRow + 1).lngJAN > 0 Then
                            Me.mrsMeisai.Item(intMRow, "JAN_NM").Value = ""
                            ReDim gobjSYOHN.mudtSYOHN(0)
                            Call Me.subSet_MeisaiArray(intMRow, gobjSYOHN.mudtSYOHN(0), 0)
                        End If
                        mstrNextFocus = "ITEM"
                        Return 0
                    Else
                        ' Without department codes, "0" is accepted only on the last row, the
                        ' blank entry row, and is rejected on any filled row.
                        If intMRow = Me.mrsMeisai.RowCount - 1 Then
                            Return 0
                        Else
                            Return -1
                        End If
                    End If
                Else
                    ' A real JAN locks ITEM and HKIN, because both then come from the product and
                    ' department masters.
                    Me.mrsMeisai.Item(intMRow, "ITEM").Selectable = False
                    Me.mrsMeisai.Item(intMRow, "HKIN").Selectable = False
                    If fncCheckJAN_Tool(strFORMAT, mblnChk_Cancel) = False Then
                        Return -1           '//戻り値が-1ならフォーカス移動とならず、同一セルに留まる設定でofunc_Mrs_Validatingを抜ける
                    End If

                    ' Re-entering the stored code skips the lookup, so the row keeps its current
                    ' values, such as the discount.
                    If gudtMeisai(intMRow + 1).lngJAN = CLng(Val(strFORMAT)) Then '//変更がない場合
                        Return 0
                    End If
                    strMsg = Me.fncCell_JAN(intMRow, Val(strFORMAT))
                    If strMsg <> "" Then
                        If mblnChk_Cancel = False Then
                            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        Return -1   '//戻り値が-1ならフォーカス移動とならず、同一セルに留まる設定でofunc_Mrs_Validatingを抜ける
                    End If

                    ' A valid entry on the last row appends a new blank row while RowCount is at
                    ' most gintMaxGYO. With gintMaxGYO 20, RowCount 20 grows to 21, and at 21 no
                    ' further row is added.
                    If intMRow + 1 = Me.mrsMeisai.RowCount Then
                        If Me.mrsMeisai.RowCount <= gintMaxGYO Then
                            Me.mrsMeisai.RowCount = Me.mrsMeisai.RowCount + 1
                        End If
                    End If
                End If
            Case "ITEM"
                ' An empty department code is always rejected.
                If strFORMAT = "" Then
                    Return -1
                End If
                '//顧客部門コード：最終行でゼロがセットされた時、ゼロをクリアする。
                If intMRow = Me.mrsMeisai.RowCount - 1 AndAlso strFORMAT = "0" Then
                    Return 0
                End If
                '//上の行に行番号を取得し、Mrsに同じコードがある時，又は項目名がブランク
                If gudtMeisai(intMRow + 1).intBUMON = CInt(Val(strFORMAT)) AndAlso strFORMAT <> "0" Then
                    Return 0
                End If
                '部門存在チェック
                If Me.fncSet_CellBUMON(intMRow, strFORMAT) = False Then
                    Return -1
                End If
                If intMRow + 1 = Me.mrsMeisai.RowCount Then
                    If Me.mrsMeisai.RowCount <= gintMaxGYO Then
                        Me.mrsMeisai.RowCount = Me.mrsMeisai.RowCount + 1
                    End If
                End If
            Case "KOSU"
                decKOSU = Val(strFORMAT)
                ' Val turns empty or non-numeric text into 0, so a zero quantity is rejected on
                ' every row except the blank last row.
                If decKOSU = 0 And intMRow < Me.mrsMeisai.RowCount - 1 Then
                    Return -1
                Else
                    Call Me.subSet_CellKOSU(intMRow, decKOSU)
                End If
            Case "HKIN"
                decHKIN = Val(strFORMAT)
                ' After the price is accepted, the rate is recomputed as discount × 100 / list
                ' total. Tax-included totals are used when intTAXKUBN is 1, and tax-excluded
                ' totals otherwise. Example: NEBK 300 over UKEI 1,000 gives 30. Convert.ToInt32
                ' rounds halves to even, and a zero total leaves WARIBIKI unchanged. Department
                ' lines, with JAN 0 and a department above 0, also get subSetSDKIN and
                ' subSetDKIN2.
                If Me.fncCell_HKIN(intMRow, decHKIN, False) = True Then
                    '//割引率の計算
                    With gudtMeisai(intMRow + 1)
                        If .intTAXKUBN = 1 Then
                            If .decUKEIS <> 0 Then
                                decWARI = (.decNEBKS * 100) / .decUKEIS
                                Me.mrsMeisai.Item(intMRow, "WARIBIKI").Value = Convert.ToInt32(decWARI)
                            End If
                        Else
                            If .decUKEI <> 0 Then
                                decWARI = (.decNEBK * 100) / .decUKEI
                                Me.mrsMeisai.Item(intMRow, "WARIBIKI").Value = Convert.ToInt32(decWARI)
                            End If
                        End If
                        'END 割引率の計算

                        If gudtMeisai(intMRow + 1).lngJAN = 0 And gudtMeisai(intMRow + 1).intBUMON > 0 Then
                            '//ランゲート時の処理(Mrs2行目の補正)
                            Call Me.subSetSDKIN(decHKIN, intMRow + 1)
                            Call Me.subSetDKIN2(intMRow + 1)
                        End If
                    End With
                End If
            Case "URKIN"
                '//割引率入力時の処理
                decURKIN = Val(strFORMAT)
                ' A sale-price entry recomputes the rate with the same formula as the HKIN branch.
                If fncCell_URKIN(intMRow, decURKIN, False) = True Then
                    '//割引率の計算
                    With gudtMeisai(intMRow + 1)
                        If .intTAXKUBN = 1 Then
                            If .decUKEIS <> 0 Then
                                decWARI = (.decNEBKS * 100) / .decUKEIS
                                Me.mrsMeisai.Item(intMRow, "WARIBIKI").Value = Convert.ToInt32(decWARI)
                            End If
                        Else
                            If .decUKEI <> 0 Then
                                decWARI = (.decNEBK * 100) / .decUKEI
                                Me.mrsMeisai.Item(intMRow, "WARIBIKI").Value = Convert.ToInt32(decWARI)
                            End If
                        End If
                    End With
                    'END 割引率の計算
                End If
            Case "WARIBIKI"
                decWARI = Val(strFORMAT)
                ' Rates above 100 are refused with a message, which is shown only while
                ' mblnChk_Cancel is False.
                If 100 < decWARI Then
                    If mblnChk_Cancel = False Then
                        strMsg = "割引率は 100% までです"
                        MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    Return -1   '//戻り値が-1ならフォーカス移動とならず、同一セルに留まる設定でofunc_Mrs_Validatingを抜ける
                End If

                ' The new rate is compared with the value stored in gdec割引率Old for the line, and
                ' only a different rate drives a price change. This branch does not update the
                ' stored value.
                If decWARI <> gdec割引率Old(intMRow + 1) Then
                    '//変更がある場合だけ処理実行
                    'SEGL-4450
                    decHKIN2 = Me.mrsMeisai.Item(intMRow, "HKIN").Value
                    ' Turns the rate into a sale price. Example: HKIN 1,980 at 15 gives a discount
                    ' of 297, rounded by fncRound with gint値引端数処理, so 1,683 is passed to
                    ' fncCell_URKIN. The returned result is not checked.
                    decURKIN = decHKIN2 * decWARI / 100
                    decURKIN = fncRound(decURKIN, 0, gint値引端数処理)
                    decURKIN = decHKIN2 - decURKIN
                    Call Me.fncCell_URKIN(intMRow, decURKIN, False)
                    'END SEGL-4450
                End If
        End Select

        ' The KOSU, HKIN, URKIN and WARIBIKI branches end here with 0, whatever the helpers they
        ' called returned.
        fncCheckSet_MrsValue = 0

    End Function

    ''' <summary>
    ''' JAN変更処理
    ''' </summary>
    ''' <param name="intMRow">変更対象行</param>
    ''' <param name="lngJAN">新しいJANコード</param>
    ''' <returns>エラーメッセージ（正常時は空文字）</returns>
    Private Function fncCell_JAN(ByVal intMRow As Integer, ByVal lngJAN As Long) As String

        ' Loads the product into the shared gobjSYOHN by company, store and code. A lookup failure
        ' or a non-zero mintDELDATE returns gstrMsg商品未登録. The product's department must then also
        ' exist, or gstrMsg部門未登録 is returned. An empty string means success.
        ReDim gobjSYOHN.mudtSYOHN(0)
        With gobjSYOHN.mudtSYOHN(0)
            .mintKAISYA = gintIni会社
            .mintTENPO = fncCheck_CInt(Me.txtTenpo.Text)
            .mlngCD = lngJAN
        End With
        If gobjSYOHN.fnc商品_get() = True And gobjSYOHN.mudtSYOHN(0).mintDELDATE = 0 Then
            'GET成功、且つ削除データでない場合
        Else
            Return gstrMsg商品未登録
        End If

        '部門はマスタ設定に準ずる
        ReDim gobjBumon.mudtBUMON(0)
        gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
        gobjBumon.mudtBUMON(0).mintCD = gobjSYOHN.mudtSYOHN(0).mintBUMON
        If gobjBumon.fnc部門_get() = False Then
            Return gstrMsg部門未登録
        End If

        '仕入先，季節，消税率
        Me.mrsMeisai.Item(intMRow, "SIIRE_NM").Value = fncGetNM_MyTable(gdtbSIIRE, gobjSYOHN.mudtSYOHN(0).mintSIIRE)
        ' With department codes enabled, ITEM shows the numeric department code; otherwise it
        ' shows the department name.
        If gblnBumonIsCode = True Then
            Me.mrsMeisai.Item(intMRow, "ITEM").Value = gobjSYOHN.mudtSYOHN(0).mintBUMON
        Else
            Me.mrsMeisai.Item(intMRow, "ITEM").Value = gobjBumon.mudtBUMON(0).mstrNM
        End If
        Me.mrsMeisai.Item(intMRow, "KISETU").Value = fncGetNM_MyTable(gdtb季節, gobjSYOHN.mudtSYOHN(0).mintKISETU)
        ' A new product always starts with a rate of 0. subSet_MeisaiArray reads this cell, so the
        ' sale price starts equal to the list price.
        Me.mrsMeisai.Item(intMRow, "WARIBIKI").Value = 0
        ' A product tax class of 9 is replaced by the department's tax class before the row is
        ' filled.
        If gobjSYOHN.mudtSYOHN(0).mintURITAX = 9 Then
            gobjSYOHN.mudtSYOHN(0).mintURITAX = gobjBumon.mudtBUMON(0).mintURITAX
        End If
        ' If either the product or its department has a non-zero mintNKUBN1, the rate and
        ' sale-price cells are disabled for that row.
        If gobjSYOHN.mudtSYOHN(0).mintNKUBN1 <> 0 Or gobjBumon.mudtBUMON(0).mintNKUBN1 <> 0 Then
            Me.mrsMeisai.Item(intMRow, "WARIBIKI").Enabled = False
            Me.mrsMeisai.Item(intMRow, "URKIN").Enabled = False
        Else
            Me.mrsMeisai.Item(intMRow, "WARIBIKI").Enabled = True
            Me.mrsMeisai.Item(intMRow, "URKIN").Enabled = True
        End If
        '//明細配列（指定されたIdx）へ値の移送
        Call Me.subSet_MeisaiArray(intMRow, gobjSYOHN.mudtSYOHN(0), gobjBumon.mudtBUMON(0).mintSIZEKUBN)

        Return ""
    End Function

    ''' <summary>
    ''' Fills gudtMeisai(intMRow + 1) from a product record. It takes the quantity and rate from the
    ''' row's KOSU and WARIBIKI cells, derives the discounted unit prices, and extends every amount
    ''' by the quantity.
    ''' </summary>
    Private Sub subSet_MeisaiArray(ByVal intMRow As Integer, ByVal udtSYOHN As clsSYOHN.mclsSYOHN.Data, ByVal intSIZEKUBN As Integer)
        Dim decWARI As Decimal
        Dim decHENKOU As Decimal
        Dim decTmp As Decimal
        Dim dec税込額 As Decimal
        Dim dec税抜額 As Decimal

        ' Under Option Strict Off an empty cell value converts to 0, so a blank rate or quantity
        ' counts as 0.
        decWARI = Me.mrsMeisai.Item(intMRow, "WARIBIKI").Value
        decHENKOU = Me.mrsMeisai.Item(intMRow, "KOSU").Value
        Dim intDDate As Integer = fncCheck_CInt(Me.txtDDate.Text)
        ' For tax class 0 the discount is taken off the tax-excluded price and truncated by Int.
        ' Example: UKIN 1,000 at 15% gives 150 off, so 850, and fncGet税込額 then derives the
        ' tax-included price. Any other class discounts the tax-included price and derives the
        ' tax-excluded one. A zero discount reuses the master prices unchanged.
        If udtSYOHN.mintURITAX = 0 Then 'SEGL-4794
            decTmp = Int(udtSYOHN.mdecUKIN * decWARI / 100)
            dec税抜額 = udtSYOHN.mdecUKIN - decTmp
            If decTmp = 0 Then
                dec税込額 = udtSYOHN.mdecUKINS
            Else
                dec税込額 = fncGet税込額(dec税抜額, gint端数処理, udtSYOHN.mintBUMON, intDDate)
            End If
        Else
            decTmp = Int(udtSYOHN.mdecUKINS * decWARI / 100)
            dec税込額 = udtSYOHN.mdecUKINS - decTmp
            If decTmp = 0 Then
                dec税抜額 = udtSYOHN.mdecUKIN
            Else
                dec税抜額 = fncGet税抜額(dec税込額, gint端数処理, udtSYOHN.mintBUMON, intDDate)
            End If
        End If
        'END SEGL-4794

        With gudtMeisai(intMRow + 1)
            .intLine = intMRow + 1
            .intMKUBN = udtSYOHN.mintSETKUB
            .intBGYO = 0
            .lngTANTO = Me.txtTanto.Text
            .intSIIRE = udtSYOHN.mintSIIRE
            .intMAKER = udtSYOHN.mintMAKER
            .intBUMON = udtSYOHN.mintBUMON
            '//通常１行目は１ドキ１行だが，複数行の場合数値セット
            '//2ページ目で行追加された場合，再設定する。
            If .intGYO = 0 Then
                ' These fields are reset only when intGYO is 0.
                .intKYKSU = 1
                .intMIX = 0
                .intTOKUBAI = 0
                .intNKUBN = 0
                .intKYKSO1 = 0
                .intZKOSIN = 0
                .lngJan_Old = 0
                .decZKOSU_Old = 0
                .decZDKEI_Old = 0
                .decZUKEI_Old = 0
            End If
            .lngJAN = udtSYOHN.mlngCD
            .intITAK = udtSYOHN.mintITAK
            .intTAXKUBN = udtSYOHN.mintURITAX
            .decKOSU = decHENKOU
            .decDKIN = udtSYOHN.mdecDKIN
            .decDKINS = udtSYOHN.mdecDKINS
            .decUKIN = udtSYOHN.mdecUKIN
            .decUKINS = udtSYOHN.mdecUKINS
            .decURKIN = dec税抜額
            .decURKINS = dec税込額
            ' Every total is unit price × quantity, and the discount is list total minus sale
            ' total. Example: UKIN 1,000, URKIN 850 and KOSU 2 give UKEI 2,000, URKEN 1,700 and
            ' NEBK 300.
            .decDKEI = .decDKIN * .decKOSU
            .decDKEIS = .decDKINS * .decKOSU
            .decUKEI = .decUKIN * .decKOSU
            .decUKEIS = .decUKINS * .decKOSU
            .decURKEN = .decURKIN * .decKOSU
            .decURKES = .decURKINS * .decKOSU
            .decNEBK = .decUKEI - .decURKEN
            .decNEBKS = .decUKEIS - .decURKES
            .decSKEIANBN = 0
            .decMIXANBN = 0
            .decTAXANBN = 0
            .intKYKSO = fncCheck_CInt(Me.txt客層.Text)
            .strHINBAN = udtSYOHN.mstrHINBAN
            .intCOLONO = udtSYOHN.mintCOLONO
            .intSIZENO = udtSYOHN.mintSIZENO
            .intKISETU = udtSYOHN.mintKISETU
            .intCLASS = udtSYOHN.mintCLASS
            .intKIKAKCD1 = udtSYOHN.mintKIKAKCD1
            .intKIKAKCD2 = udtSYOHN.mintKIKAKCD2
            .intKIKAKCD3 = udtSYOHN.mintKIKAKCD3
            .intKIKAKCD4 = udtSYOHN.mintKIKAKCD4
            .intKIKAKCD5 = udtSYOHN.mintKIKAKCD5
            .intKIKAKCD6 = udtSYOHN.mintKIKAKCD6
            .intHINKUBN1 = udtSYOHN.mintHINKUBN1
            .intHINKUBN2 = udtSYOHN.mintHINKUBN2
            .intGENKA = udtSYOHN.mintGENKA
            .intPRES = udtSYOHN.mintPRES
            .intJAN_Flag = 0
            .strNAME = udtSYOHN.mstrNM
            .strCOLONAME = udtSYOHN.mstrCOLOR
            .strSIZENAME = udtSYOHN.mstrSSIZE
            .intSIRTAX = udtSYOHN.mintSIRTAX
            ' Department lines (JAN 0) and products with BUDUMI_FLG 0 take their yield from the
            ' department master; other products take it from the product record. This branch
            ' reloads the shared gobjBumon buffer. If that lookup fails, the SD and yield fields
            ' keep their previous values.
            If .lngJAN = 0 Or udtSYOHN.mintBUDUMI_FLG = 0 Then
                '部門扱いから部門部位の場合
                ReDim gobjBumon.mudtBUMON(0)                            '// 1レコード分の部門マスタデータ構造体の大きさを確保。
                gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社                          '//会社確定（前の処理で確定している）

                gobjBumon.mudtBUMON(0).mintCD = .intBUMON               '//部門確定
                If gobjBumon.fnc部門_get() = True Then
                    .decSDKIN = udtSYOHN.mdecSDKIN                        'ｶ本体売価
                    .decSDKINS = udtSYOHN.mdecSDKINS                        'ｶ本体売価
                    .decSDKEI = .decSDKIN * .decKOSU    '//差異金額
                    .decSDKEIS = .decSDKINS * .decKOSU

                    'ランゲート部品がすべて未設定ならば，部門設定情報をセット
                    .decBUDUMI_P = gobjBumon.mudtBUMON(0).mdecBUDUMIP               '//歩留
                    ' The percentage yield amount is computed by CalcParBudumiGaku from the
                    ' tax-excluded body price and the department's percentage.
                    .decBUDUMI_PKIN = CalcParBudumiGaku(.decSDKIN, .decBUDUMI_P)                                  '//歩留分
                    .decBUDUMI_PKEI = .decBUDUMI_PKIN * .decKOSU      '//歩留分
                    .decBUDUMI_KIN = gobjBumon.mudtBUMON(0).mdecBUDUMIKIN       '//歩留分
                    .decBUDUMI_KEI = .decBUDUMI_KIN * .decKOSU      '//歩留分

                End If
            Else
                'SEGL-856 Get部分もセットされえるように変更
                .decBUDUMI_P = udtSYOHN.mdecBUDUMI_P
                .decBUDUMI_PKIN = udtSYOHN.mdecBUDUMI_PKIN
                .decBUDUMI_PKEI = .decBUDUMI_PKIN * .decKOSU        '//歩留分
                .decBUDUMI_KIN = udtSYOHN.mdecBUDUMI_KIN
                .decBUDUMI_KEI = .decBUDUMI_KIN * .decKOSU        '//歩留分
                .decSDKIN = udtSYOHN.mdecSDKIN                        'ｶ本体売価
                .decSDKINS = udtSYOHN.mdecSDKINS                        'ｶ本体売価
                .decSDKEI = .decSDKIN * .decKOSU    '//差異金額
                .decSDKEIS = .decSDKINS * .decKOSU
            End If
        End With

    End Sub

    ''' <summary>
    ''' 部門変更処理
    ''' </summary>
    ''' <param name="intMRow">変更対象行</param>
    ''' <returns></returns>
    Private Function fncSet_CellBUMON(ByVal intMRow As Integer, ByVal intBUMON As Integer) As Boolean
        ' Validates a department code and turns it into a line with no JAN. It returns False,
        ' after a message that is shown only while mblnChk_Cancel is False, when the department is
        ' missing.
        Dim strMsg As String
        Dim blnRet As Boolean

        strMsg = ""

        ReDim gobjBumon.mudtBUMON(0)
        gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
        gobjBumon.mudtBUMON(0).mintCD = intBUMON
        blnRet = gobjBumon.fnc部門_get()

        '//部品設定されており，戻り値が0なら部品として設定できない
        If blnRet = True Then
        Else
            strMsg = gstrMsg部門未登録
        End If


        If strMsg <> "" Then
            If mblnChk_Cancel = False Then
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Return False
        End If

        '//部品以外の項目をセット,金額項目は数量変更にて値が入る。
        ReDim gobjSYOHN.mudtSYOHN(0)
        With gobjSYOHN.mudtSYOHN(0)
            .mintURITAX = gobjBumon.mudtBUMON(0).mintURITAX
            .mintBUMON = gobjBumon.mudtBUMON(0).mintCD
            .mintITAK = gobjBumon.mudtBUMON(0).mintIKUBN
            .mstrNM = gobjBumon.mudtBUMON(0).mstrNM
        End With

        Call subSet_MeisaiArray(intMRow, gobjSYOHN.mudtSYOHN(0), gobjBumon.mudtBUMON(0).mintSIZEKUBN)

        Return True
    End Function
    '2012/09/11
    Private Sub subSet_CellKOSU(ByVal intMRow As Integer, ByVal decKOSU As Decimal)
        ' Recomputes every extended amount from the unit prices already stored for the line; the
        ' unit prices themselves are not changed. Example: KOSU 3 with UKIN 500 and URKIN 450
        ' gives UKEI 1,500, URKEN 1,350 and NEBK 150.
        Dim intLINE As Integer

        intLINE = intMRow + 1

        With gudtMeisai(intLINE)
            .decKOSU = decKOSU
            .decDKEI = .decDKIN * .decKOSU
            .decDKEIS = .decDKINS * .decKOSU
            .decUKEI = .decUKIN * .decKOSU
            .decUKEIS = .decUKINS * .decKOSU
            .decURKEN = .decURKIN * .decKOSU
            .decURKES = .decURKINS * .decKOSU
            .decNEBK = .decUKEI - .decURKEN
            .decNEBKS = .decUKEIS - .decURKES
            .decBUDUMI_PKEI = .decBUDUMI_PKIN * .decKOSU
            .decBUDUMI_KEI = .decBUDUMI_KIN * .decKOSU
            .decSDKEI = .decSDKIN * .decKOSU
            .decSDKEIS = .decSDKINS * .decKOSU
        End With
    End Sub
End Class
