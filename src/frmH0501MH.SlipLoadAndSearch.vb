' Loads one existing sales slip into the form and supports the lookups and grid editing around it.
' fncGet_1伝票 has fncGetDenpCount fill the shared gobjURTZ key from the header fields and confirm
' that the slip exists, then fetches it. sub表示_1伝票 copies the detail rows into gudtMeisai, shows
' the header and totals, and locks the key fields. subSetSDKIN and subSetDKIN2 recompute a detail
' row's cost and selling prices from the department master, and they share gobjBumon with
' fncGet税込額2, which reloads it. The two search functions open modal dialogs and copy the chosen
' values back into the form, and the remaining handlers restrict numeric input and colour grid
' rows.
Option Strict Off
Option Explicit On
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.Win.MultiRow

Partial Public Class frmH0501MH
    Inherits System.Windows.Forms.Form

    'F11時のデフォルト設定値
    Public Structure XmlData
        Dim Xml名称 As String       'フォーム名
        Dim XmlMyPrinter As String  'プリンター名
        Dim Xml区分 As String       '区分
        Dim Xml納品書印刷 As String '納品書印刷(有り仮・専用)
        Dim Xml店舗 As String       '店舗
        Dim Xml顧客 As String       '顧客
        Dim Xml客層 As String       '客層
        Dim Xml担当者 As String     '担当者
        Dim Xml備考 As String       '備考
        Dim Xmlレジ番号 As String   'レジ
        Dim Xml売上日付 As String   '日付
        Dim Xml伝票番号 As String   '伝票番号
    End Structure

    ''' <summary>
    ''' Derives the selling unit price of row intIndex from its cost decSDKIN plus the two BUDUMI
    ''' amounts, cut to a whole number, and then the tax-included price. The tax kind is read from
    ''' gobjBumon.mudtBUMON(0) as left by the last department load, so subSetSDKIN (or another load
    ''' of the same department) must run first; fncGet税込額2 reloads that record with int部門 when it is
    ''' positive.
    ''' </summary>
    Private Sub subSetDKIN2(ByVal intIndex As Integer)
        Dim curBUDUMI_PKIN As Decimal
        Dim curBUDUMI_KIN As Decimal
        Dim cur原価 As Decimal

        Dim cur売価 As Decimal
        Dim cur売価S As Decimal

        Dim int部門 As Integer
        Dim int日付 As Integer

        int部門 = gudtMeisai(intIndex).intBUMON
        curBUDUMI_PKIN = gudtMeisai(intIndex).decBUDUMI_PKIN
        curBUDUMI_KIN = gudtMeisai(intIndex).decBUDUMI_KIN
        cur原価 = gudtMeisai(intIndex).decSDKIN

        cur売価 = 0
        cur売価S = 0
        int日付 = fncCheck_CInt(txtDDate.Text)

        ' A zero cost gives zero prices, and a tax kind other than 0, 1 or 2 also leaves both
        ' prices at zero.
        If cur原価 = 0 Then
            cur売価 = 0
            cur売価S = 0
        Else
            Select Case gobjBumon.mudtBUMON(0).mintURITAX
                Case 0 ' 内税
                    cur売価 = Truncate(cur原価 + curBUDUMI_PKIN + curBUDUMI_KIN, 0)
                    ' Kinds 0 and 1 both treat the truncated sum as tax-excluded: with 1150 and a
                    ' 10% rate, the tax-included price is 1150 + 1150 * 10 / 100 = 1265.
                    cur売価S = fncGet税込額2(cur売価, int部門, int日付)

                Case 1 ' 外税
                    cur売価 = Truncate(cur原価 + curBUDUMI_PKIN + curBUDUMI_KIN, 0)
                    cur売価S = fncGet税込額2(cur売価, int部門, int日付)

                Case 2 ' 非課税
                    cur売価 = Truncate(cur原価 + curBUDUMI_PKIN + curBUDUMI_KIN, 0)
                    cur売価S = cur売価
            End Select
        End If

        '配列への格納
        With gudtMeisai(intIndex)
            .decDKIN = cur売価                       '単価
            .decDKINS = cur売価S                    'DDKING
            ' Selling totals are rounded to whole units in the mode held by gintRound原価, unlike
            ' the cost totals in subSetSDKIN, which are not rounded.
            .decDKEI = fncRound(.decDKIN * .decKOSU, 0, gintRound原価)
            .decDKEIS = fncRound(.decDKINS * .decKOSU, 0, gintRound原価)
        End With
    End Sub

    ''' <summary>
    ''' Derives the cost unit price of row intIndex as the department's GENKARITU percentage of
    ''' decHKIN, and then derives the BUDUMI amounts from that cost. The department is reloaded
    ''' here, which replaces gobjBumon.mudtBUMON with one record for int部門; if that load fails, the
    ''' row is left untouched.
    ''' </summary>
    Private Sub subSetSDKIN(ByVal decHKIN As Decimal, ByVal intIndex As Integer)
        '引数 decHKIN :商品金額

        Dim cur原価 As Decimal
        Dim cur原価S As Decimal

        Dim int部門 As Integer
        Dim int日付 As Integer

        int部門 = gudtMeisai(intIndex).intBUMON
        cur原価 = 0
        cur原価S = 0
        int日付 = fncCheck_CInt(txtDDate.Text)

        '部門マスタにて売上率を読む
        gobjBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}
        gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
        gobjBumon.mudtBUMON(0).mintCD = int部門
        If gobjBumon.fnc部門_get = True Then
            Select Case gobjBumon.mudtBUMON(0).mintURITAX
                Case 0 ' 内税
                    ' For kind 0, decHKIN is taken as tax-excluded: 2000 with GENKARITU 60 gives a
                    ' cost of 1200, and at 10% tax the included cost is 1320.
                    cur原価 = decHKIN * gobjBumon.mudtBUMON(0).mdecGENKARITU / 100@
                    cur原価S = fncGet税込額2(cur原価, int部門, int日付)

                Case 1 ' 外税
                    ' For kind 1, decHKIN is taken as tax-included: the excluded cost is the
                    ' percentage of the amount returned by fncGet税抜額, while the included cost is
                    ' the plain percentage of decHKIN.
                    cur原価 = fncGet税抜額(decHKIN, 0, int部門, int日付) * gobjBumon.mudtBUMON(0).mdecGENKARITU / 100@
                    cur原価S = decHKIN * gobjBumon.mudtBUMON(0).mdecGENKARITU / 100@

                Case 2 ' 非課税
                    ' Tax-exempt departments get the same value for both costs.
                    cur原価S = decHKIN * gobjBumon.mudtBUMON(0).mdecGENKARITU / 100@
                    cur原価 = cur原価S
            End Select

            '配列への格納
            With gudtMeisai(intIndex)
                .decSDKIN = cur原価         '単価
                .decSDKINS = cur原価S       'DDKING
                ' Cost totals are plain products with no rounding.
                .decSDKEI = .decSDKIN * .decKOSU
                .decSDKEIS = .decSDKINS * .decKOSU
                ' The cost is multiplied by the percentage decBUDUMI_P and the result is cut
                ' toward zero: 15 on a cost of 333 gives 49.95, which is stored as 49.
                .decBUDUMI_PKIN = System.Math.Truncate(.decBUDUMI_P / 100@ * .decSDKIN)
                .decBUDUMI_PKEI = .decBUDUMI_PKIN * .decKOSU
                ' decBUDUMI_KIN is not recomputed here; it is only multiplied out with the
                ' quantity.
                .decBUDUMI_KEI = .decBUDUMI_KIN * .decKOSU
            End With
        End If
    End Sub

    ''' <summary>
    ''' 税込額の取得
    ''' </summary>
    ''' <param name="dec税抜額">税抜額</param>
    ''' <param name="intBumon">部門マスタの部門</param>
    ''' <param name="intDate">日付</param>
    ''' <remarks> 2004.02.20 消費税調査</remarks>
    Public Function fncGet税込額2(ByVal dec税抜額 As Decimal, ByVal intBumon As Integer _
                                    , ByVal intDate As Integer) As Decimal


        Dim strMsg As String
        Dim int税No As Integer
        Dim bln処理中 As Boolean
        Dim dec税率 As Decimal


        ' Tax number 1 is used when no department is given, that is, when intBumon is zero or
        ' less.
        int税No = 1
        dec税率 = 0
        bln処理中 = True


        '部門マスタにて消費税№を読む
        If intBumon > 0 Then
            ' This overwrites the shared department record, so callers that read
            ' gobjBumon.mudtBUMON(0) afterwards see this department.
            gobjBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}
            gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
            gobjBumon.mudtBUMON(0).mintCD = intBumon
            bln処理中 = gobjBumon.fnc部門_get()
            If bln処理中 = True Then int税No = gobjBumon.mudtBUMON(0).mintTAXNO
        End If

        '消費税マスタから税率取得
        If bln処理中 = True Then
            gobjTaxmf.mudtTAXMF = New clsTAXMF.mclsTAXMF.Data(0) {}
            With gobjTaxmf
                .mintKAISYA = gintIni会社
                .mintCD = int税No
                ' If either master lookup fails, dec税率 stays 0, a warning is shown, and the amount
                ' comes back with no tax added.
                bln処理中 = .fncTAXMF_Check()

                If bln処理中 = True Then
                    ' mintZDATE is the date from which the second rate applies, and 0 means only
                    ' the first rate is used. Dates compare as integers, so a date before
                    ' mintZDATE gets mdecRITU1 and a date on or after it gets mdecRITU2.
                    If .mintZDATE = 0 Or .mintZDATE > intDate Then
                        dec税率 = .mdecRITU1
                    Else
                        dec税率 = .mdecRITU2
                    End If
                End If
            End With
        End If


        ' The returned tax-included amount is not rounded here.
        If bln処理中 = False Then
            strMsg = "税率の取得失敗。 税率 = 0" 'MSG62
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        '税込額計算
        Return dec税抜額 + dec税抜額 * dec税率 / 100
    End Function

    ''' <summary>
    ''' 複数伝票データ取得
    ''' </summary>
    ''' <returns>TRUE:正常 FALSE:異常</returns>
    Private Function fncGet_1伝票() As Boolean
        ' Returns False with a message when the count is negative (check error) or zero (no such
        ' slip). Otherwise it returns the result of FncURTZ_DATA_Get, which reads with the key
        ' that fncGetDenpCount has just stored in gobjURTZ.mudtKey, so the count check must come
        ' first.
        Dim strMsg As String
        Dim int件数 As Integer

        strMsg = ""
        fncGet_1伝票 = False

        '伝票番号チェック
        int件数 = fncGetDenpCount()

        '存在チェック エラー
        If int件数 < 0 Then strMsg = "伝票番号のチェック エラー。" 'MSG21

        '存在チェック 存在しない
        If int件数 = 0 Then strMsg = "この売上伝票はありません。" 'MSG21

        If Not strMsg = "" Then
            strMsg = strMsg & vbCrLf & "処理を中止します"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If

        '対象データ取得処理
        fncGet_1伝票 = gobjURTZ.FncURTZ_DATA_Get()
    End Function

    ''' <history>2020/02/20　枚数表示対応</history>
    Private Sub sub表示_1伝票()
        Dim intIndex As Integer

        '金額を表示する行数を作成
        gintReadMax = gobjURTZ.mintM_Raed_Max       '読込最大行数
        ' The detail array gets five spare entries beyond the read maximum (indexes 0 to
        ' gintReadMax + 5), and gdec割引率Old is sized the same way.
        ReDim gudtMeisai(gintReadMax + 5)
        ReDim gdec割引率Old(gintReadMax + 5)
        ' CopyTo needs gudtMeisai to be at least as long as mudtM.
        gobjURTZ.mudtM.CopyTo(gudtMeisai, 0)

        ' The header display receives the first totals record, mudtT(1).
        sub表示HeddaKey(gobjURTZ.mudtKey, gobjURTZ.mudtT(1))
        subDisp_MrsGrid(gobjURTZ.mudtKey, gintReadMax)

        ' Finds the first totals record, starting at index 1, whose intDKUBN is 0; its DecDATA
        ' fields supply the footer amounts below.
        For intIndex = 1 To gobjURTZ.mudtT.Length - 1
            If gobjURTZ.mudtT(intIndex).intDKUBN = 0 Then Exit For
        Next

        With gobjURTZ.mudtT(intIndex)
            lblTkosu.Text = Format(.DecDATA2, "##,###,###,##0")
            ' Net sales is the total minus the tax plus the subtotal discount (DecDATA6 holds it negated).
            lblTURkei.Text = Format(.DecDATA3 - (.DecDATA10) - .DecDATA6, "##,###,###,##0")
            '消費税 
            lblTtax.Text = Format(.DecDATA10, "##,###,###,##0")
            '合計
            lblTotal.Text = Format(.DecDATA3, "##,###,###,##0")
            '値引 
            lblTNebiki.Text = Format(-1 * (.DecDATA4 - .DecDATA6), "##,###,###,##0")
            '小計値引
            txt小計値引.Text = Format(-1 * .DecDATA6, "##,###,###,##0")

            ' Any nonzero DecDATA13 ticks the print box.
            chkPrint.Checked = Convert.ToBoolean(.DecDATA13)
            gint小計値引区分 = Convert.ToInt32(.DecDATA5)
        End With

        '枚数データがあればコピーする
        glstData_T28.Clear()
        ' Records with intDKUBN above 20 are the count (枚数) data and are gathered into
        ' glstData_T28, which is cleared first so that a previous slip's records do not remain.
        For Each dat As clsURTZ.ClsURTZ.Data_T In gobjURTZ.mudtT
            If dat.intDKUBN > 20 Then glstData_T28.Add(dat)
        Next

        sub処理区分Fkey設定(genmMode)

        ' Once a slip is loaded, every key field is disabled and only the subtotal discount stays
        ' editable.
        With Me
            .cboKUBUN.Enabled = False
            .txtTenpo.Enabled = False
            .cboTenpo.Enabled = False
            .txt顧客.Enabled = False
            .txtDDate.Enabled = False
            .txtDenp.Enabled = False
            .txtRegi.Enabled = False
            .txt小計値引.Enabled = True
        End With

        'フォーカス
        If genmMode = 処理Mode.変更 Then
            mrsMeisai.Focus()
        ElseIf genmMode = 処理Mode.削除 Then
            CntFP.mcntFPstrMsg = " F12実行で、この伝票を削除します。"
            CntFP.cntsubFP_Disp(5)
            CntFP.cntsubFP_Focus(F実行)
        End If
    End Sub

    ''' <summary>
    ''' 伝票明細検索画面の表示
    ''' </summary>
    ''' <returns>True：選択/False：中止</returns>
    Private Function fnc検索_FrmDENP_GET() As Boolean

        ' The slip search dialog is prefilled with the company, the 区分 from the combo (index plus
        ' one) and the typed store, and the other filters are zeroed.
        fnc検索_FrmDENP_GET = False
        With mobjDENP_Get
            .mcnnMate = gobjCommDB.mcnnMate
            .gintInMode = 1
            .gintInDenpNo = 35 '明細退避用ワーク使用する伝票番号 ※商品売上入力と区分が異なる
            .gintInIKaisya = gintIni会社
            .gintIn区分 = cboKUBUN.SelectedIndex + 1
            .gintIn処理日付 = 0
            .gintIn伝票日付 = 0
            .gintIn店舗 = fncCheck_CInt(txtTenpo.Text)
            .glngIn担当者 = 0
            .gintIn伝票番号 = 0
            .glngIn顧客 = 0
        End With

        mobjDENP_Get.ShowDialog()
        Me.Refresh()

        ' The header key fields are overwritten only when the dialog reports a choice. 区分 maps
        ' back to the combo index by subtracting one, and the integer slip date is shown through
        ' the 0000/00/00 mask, so yyyymmdd becomes yyyy/mm/dd.
        If mobjDENP_Get.gblnOutFlag = True Then
            With mobjDENP_Get
                cboKUBUN.SelectedIndex = .gintOut区分 - 1
                txtDDate.Text = Format(.gintOut伝票日付, "0000/00/00")
                txtTenpo.Text = .gintOut店舗.ToString
                txtDenp.Text = .gintOut伝票番号.ToString
                txt顧客.Text = .glngOut顧客.ToString
                txtRegi.Text = .gintOutレジ番号.ToString
            End With

            fnc検索_FrmDENP_GET = True
        End If
    End Function

    ''' ************************************************************************************
    ''' <summary>
    ''' 　マスタのサーチを行うメソッド
    ''' </summary>
    ''' <param name="lblNM">マスタ名称格納ラベル</param>
    ''' <param name="intMaster">対象のマスタに対する引数</param>
    ''' <returns>取得したマスタコード</returns>
    ''' ************************************************************************************
    Private Function fnc検索ByMasterGet(ByVal intMaster As Integer _
                                        , Optional ByVal lblNM As Label = Nothing) As Long

        ' Opens the shared master search dialog for the master numbered by the absolute value of
        ' intMaster and returns the chosen code, or -1 if nothing is chosen. The sign only changes
        ' what happens after the dialog closes.
        Dim lngIn_Code As Long     'サーチより取得したマスターコード
        Dim strIn_NM As String      'サーチより取得したマスター名称

        lngIn_Code = -1

        'gFrmMs_Get 初期設定
        With gFrmMs_Get
            '検索マスター初期設定
            .mblnInCond1_Flag = False
            .mstrInCond1_Name = ""
            .mlngInCond1_From = 0
            .mlngInCond1_To = 0
            .mblnInCond2_Flag = False
            .mstrInCond2_Name = ""
            .mlngInCond2_From = 0
            .mlngInCond2_To = 0

            'マスター設定
            If intMaster < 0 Then
                ' A negative number selects the same master as its absolute value, and the signed
                ' value is checked again once the dialog closes.
                .mintInMaster = intMaster * -1
            Else
                .mintInMaster = intMaster
            End If

            '会社番号の設定
            .mintInKaisya = gintIni会社
            '検索条件の設定
            Select Case .mintInMaster
                ' Masters 3, 5 and 8 show a first filter with the given code range; master 13 sets
                ' a range and sub-master 20 but leaves the filter hidden.
                Case 3
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "店舗:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 999

                Case 5
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "分類:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 9999

                Case 8
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "仕入先:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 999999

                Case 13
                    .mblnInCond1_Flag = False
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 9999999999
                    .mstrInCond1_Name = "客層:"
                    .mintInMasterSub = 20


                Case 22

                    .mblnInCond1_Flag = False
            End Select

            If .mblnInCond1_Flag = True Then
                .Height = 500
                If .mblnInCond2_Flag = True Then
                    .Height = 525
                End If
            End If

        End With
        '画面表示

        mblnChk_Cancel = True
        ' mblnChk_Cancel is True only while the modal dialog is open.
        gFrmMs_Get.ShowDialog()
        mblnChk_Cancel = False

        With gFrmMs_Get
            '画面より
            If .mblnOutFlag = True Then
                '取得データの設定
                Select Case intMaster
                    ' -14 hands the code to the staff lookup through CntHP. Case 5 takes no action
                    ' and keeps focus where it is, 22 writes the customer code and moves on, and
                    ' any other value only moves focus to the next control.
                    Case -14
                        CntHP.mcntHP_NAME(8) = .mlngOutCD.ToString
                        subTANTO_Get(True)

                    Case 5

                    Case 22
                        txt顧客.Text = Format(.mlngOutCD, "0")
                        SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case Else
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                End Select

                ' The code and name are read only after a choice; on cancel, lblNM keeps its text
                ' and -1 is returned.
                lngIn_Code = .mlngOutCD
                strIn_NM = .mstrOutNM

                If lblNM IsNot Nothing Then
                    lblNM.Text = strIn_NM.TrimEnd()
                End If
            End If

        End With
        Return lngIn_Code
    End Function

    ''' <summary>
    ''' Fills the shared gobjURTZ key from the header fields and returns the slip count from
    ''' FncURTZ_Check. The same date text supplies both intS_DATE and intDDATE.
    ''' </summary>
    Private Function fncGetDenpCount() As Integer
        '返値 0以上:ｶｳﾝﾄ値 -1:ｴﾗｰ
        gobjURTZ.mintKaisya = gintIni会社
        With gobjURTZ
            .mudtKey.intKAISYA = gintIni会社
            .mudtKey.intS_DATE = fncCheck_CInt(txtDDate.Text)
            .mudtKey.intTENPO = fncCheck_CInt(txtTenpo.Text)
            .mudtKey.intREGNO = fncCheck_CInt(txtRegi.Text)

            .mudtKey.intKUBN = cboKUBUN.SelectedIndex + 1
            gobjKmf.mintKaisya = gintIni会社
            ' The typed customer is resolved through the customer master and its mlngCD is used in
            ' the key; an unknown customer gives 0.
            If gobjKmf.fncGetByCCD(fncCheck_CLng(txt顧客.Text)) Then
                '顧客コードで取得 
                .mudtKey.lngKYAKU = gobjKmf.mudtKMF(0).mlngCD
            Else
                .mudtKey.lngKYAKU = 0
            End If
            .mudtKey.intDDATE = fncCheck_CInt(txtDDate.Text)
            .mudtKey.intDENP = fncCheck_CInt(txtDenp.Text)

        End With

        '存在チェック
        Return gobjURTZ.FncURTZ_Check(False)
    End Function

    ''' <summary>EditingControlShowingイベントハンドラ</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub mrsMeisai_EditingControlShowing(sender As Object, e As EditingControlShowingEventArgs) _
       Handles mrsMeisai.EditingControlShowing
        'イベントハンドラを登録する(必要な場合)。
        If e.Control Is Nothing = False Then
            'KeyDownイベント
            RemoveHandler e.Control.KeyDown, New KeyEventHandler(AddressOf EditingControl_KeyDown)
            ' Each handler is removed before it is added, so a reused editing control never gets
            ' the same handler twice; the removal matches because the delegates share target and
            ' method.
            AddHandler e.Control.KeyDown, New KeyEventHandler(AddressOf EditingControl_KeyDown)
            'ダブルクリックイベント
            RemoveHandler e.Control.DoubleClick, New EventHandler(AddressOf EditingControl_DoubleClick)
            AddHandler e.Control.DoubleClick, New EventHandler(AddressOf EditingControl_DoubleClick)

            ' The key filter is attached only while the current cell is numeric, and
            ' EditingControl_KeyPress depends on that when it treats the current cell as a
            ' NumericUpDownCell.
            If TypeOf mrsMeisai.CurrentCell Is NumericUpDownCell Then
                '小数点表示対応用
                RemoveHandler e.Control.KeyPress, AddressOf EditingControl_KeyPress
                AddHandler e.Control.KeyPress, AddressOf EditingControl_KeyPress
            End If
        End If
    End Sub

    ''' <summary>
    ''' 数値入力エリアでの入力キーを制限
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub EditingControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        '任意の処理を実行。

        System.Diagnostics.Debug.WriteLine(CType(e.KeyChar, String))

        'Textプロパティが存在する場合
        Dim numCell As NumericUpDownCell = mrsMeisai.CurrentCell

        ' Backspace and Enter always pass through.
        Select Case e.KeyChar
            Case ControlChars.Back, ControlChars.Cr
                Return
        End Select

        Select Case e.KeyChar
            ' A minus sign is refused when the cell cannot go below zero, and a decimal point is
            ' refused when the cell has no decimal places.
            Case "-"c
                If numCell.Minimum >= 0 Then e.Handled = True
            Case "."c
                If numCell.DecimalPlaces = 0 Then e.Handled = True
            Case Else
                ' Any other key is refused once the integer part of the current text, with
                ' separators removed, is longer than Maximum written out. With Maximum 9999, the
                ' text 12,345 becomes 12345, which is five characters against four, so the key is
                ' dropped. The text is checked before the key is applied.
                Dim ctrl As Control = CType(sender, Control)
                If ctrl.Text Is Nothing Then Exit Sub
                Dim strText As String = ctrl.Text
                Dim start As Integer = strText.IndexOf("."c)
                If start >= 0 Then
                    strText = strText.Substring(0, start)
                End If
                strText = strText.Replace(",", "")
                If Len(strText) > numCell.Maximum.ToString.Length Then
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Paints every cell of the grid row, including its disabled colour, so that locked cells match
    ''' the rest of the row.
    ''' </summary>
    Private Sub ChangeRowColor(intMRow As Integer, rowColor As Color)
        For Each cll As Cell In mrsMeisai.Rows(intMRow).Cells
            cll.Style.GradientStyle = GradientStyle.Horizontal
            cll.Style.BackColor = rowColor
            cll.Style.DisabledBackColor = rowColor
        Next
    End Sub

    ''' <summary>
    ''' Only numeric cells are recoloured: negative values turn red and all others black, and a
    ''' Nothing value converts to 0 and so shows black.
    ''' </summary>
    Private Sub SetForeColor(intMRow As Integer)
        For Each cll As Cell In mrsMeisai.Rows(intMRow).Cells
            '負数の時、赤にする
            If TypeOf cll Is NumericUpDownCell Then
                '数値セルの時
                If CDec(cll.Value) < 0 Then
                    cll.Style.ForeColor = Color.Red
                Else
                    cll.Style.ForeColor = Color.Black
                End If
            End If
        Next
    End Sub

End Class
