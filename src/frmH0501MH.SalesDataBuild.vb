' Builds and adjusts sales detail and total records for this sales entry form. fncAdd売上バラ expands
' a set line into component lines. Before each get call it fills slot 0 of the shared gobjSETMF,
' gobjSYOHN and gobjBumon objects with the lookup key. subAdd売上合計_区分0 sums the live rows of
' gudtMeisai by tax category into gudtGoukei(1), and ReSetURKEI later reads those totals back to
' split tax across rows. subReSetMeisai applies one row's share of a subtotal discount, and
' ReSetBara spreads a set line's discount over its components in gobjURTZ.mudtMB. Grid row i maps
' to gudtMeisai(i + 1), and every loop skips the grid's last row.
Option Strict Off
Option Explicit On

Imports GrapeCity.Win.MultiRow
Imports System.Drawing.Printing

Partial Public Class frmH0501MH
    Inherits System.Windows.Forms.Form
#Region "明細行処理"
    ''' <summary>
    ''' Adds one Data_M per component of the set whose code is udtM.lngJAN to lstBara. It returns
    ''' the component count, the value of fncGetAll when that is zero or less, or -1 when a
    ''' component's product lookup fails; components added before that failure stay in the list.
    ''' </summary>
    Private Function fncAdd売上バラ(ByVal udtM As clsURTZ.ClsURTZ.Data_M, ByRef lstBara As List(Of clsURTZ.ClsURTZ.Data_M)) As Integer
        Dim blnReturn As Boolean
        Dim intRowCnt As Integer
        Dim i As Integer
        Dim Meisai As clsURTZ.ClsURTZ.Data_M = Nothing
        Dim intDt As Integer
        i = 0
        intDt = fncCheck_CInt(txtDDate.Text)

        ' The set master is read for this company and the entered store, or with store 0 when
        ' gintSyohnTenpoLock is 1; the product lookup below always uses the entered store.
        With gobjSETMF
            .mintKaisya = gintIni会社
            .mintTenpo = fncCheck_CInt(txtTenpo.Text)
            .mlngCd = udtM.lngJAN
            If gintSyohnTenpoLock = 1 Then .mintTenpo = 0
        End With
        intRowCnt = gobjSETMF.fncGetAll()
        If intRowCnt <= 0 Then
            fncAdd売上バラ = intRowCnt
            Exit Function
        End If

        ' Set master rows are read from index 1 up to the returned count.
        For i = 1 To intRowCnt
            Meisai = Nothing
            ' The product object is cleared before each lookup so no field from the previous
            ' component carries over.
            gobjSYOHN.sub商品_Clear_All()
            With gobjSYOHN.mudtSYOHN(0)
                .mintKAISYA = gintIni会社
                .mintTENPO = fncCheck_CInt(txtTenpo.Text)
                .mlngCD = gobjSETMF.mudtSETMF(i).mlngJAN
            End With

            blnReturn = gobjSYOHN.fnc商品_get()
            If blnReturn Then
                With Meisai
                    '帳票表示用行番号
                    .intLine = udtM.intLine

                    'バラ行の修正は■区分の無いもの
                    .intMKUBN = gobjSYOHN.mudtSYOHN(0).mintSETKUB

                    'フラグ用区分
                    .intBGYO = gobjSETMF.mudtSETMF(i).mintGYO

                    '担当者
                    .lngTANTO = CLng(txtTanto.Text)

                    '仕入
                    .intSIIRE = gobjSYOHN.mudtSYOHN(0).mintSIIRE

                    'メーカー
                    .intMAKER = gobjSYOHN.mudtSYOHN(0).mintMAKER

                    '部門
                    .intBUMON = gobjSYOHN.mudtSYOHN(0).mintBUMON

                    '個数
                    .intKYKSU = 1

                    'JAN
                    .lngJAN = gobjSETMF.mudtSETMF(i).mlngJAN

                    '按分行
                    .intMIX = 0 '　★設定値不明

                    '委託区分
                    .intITAK = gobjSYOHN.mudtSYOHN(0).mintITAK

                    '特売区分
                    .intTOKUBAI = 0 '　★設定値不明

                    '課税区分
                    .intTAXKUBN = gobjSYOHN.mudtSYOHN(0).mintURITAX

                    '部門マスタより課税区分の取得
                    If .intTAXKUBN = 9 Then
                        ' Tax category 9 on the product defers to the department; if the
                        ' department lookup fails, the row keeps 9.
                        gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
                        gobjBumon.mudtBUMON(0).mintCD = .intBUMON
                        blnReturn = gobjBumon.fnc部門_get

                        If blnReturn Then
                            '課税区分
                            .intTAXKUBN = gobjBumon.mudtBUMON(0).mintURITAX
                        End If
                    End If

                    '個数
                    .decKOSU = gobjSETMF.mudtSETMF(i).mdecKOSU * udtM.decKOSU

                    '商品マスタの部ならし区分を見る

                    If gobjSYOHN.mudtSYOHN(0).mintBUDUMI_FLG = 0 Then

                        '部門マスタ値の バラ行部門のマスター単価
                        '（部門のならし率等を商品単価にかける）
                        ReDim gobjBumon.mudtBUMON(0)
                        ' The array is re-dimensioned so the department slot holds only the key
                        ' for this lookup.
                        gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
                        gobjBumon.mudtBUMON(0).mintCD = .intBUMON
                        blnReturn = gobjBumon.fnc部門_get
                        If blnReturn Then
                            .decSDKIN = gobjSETMF.mudtSETMF(i).mdecDKIN
                            .decSDKINS = gobjSETMF.mudtSETMF(i).mdecDKINS

                            '商品マスタの標準単価はセットされる
                            .decSDKEI = .decSDKIN * .decKOSU

                            .decSDKEIS = .decSDKINS * .decKOSU

                            'バラ行部門の自身の部門の部ならし率
                            .decBUDUMI_P = gobjBumon.mudtBUMON(0).mdecBUDUMIP
                            'バラ行部門のバラ行部ならし率金額
                            .decBUDUMI_PKIN = CalcParBudumiGaku(.decSDKIN, .decBUDUMI_P)

                            'バラ行部門のバラ行部ならし率金額合計 計算は単価×数
                            .decBUDUMI_PKEI = .decBUDUMI_PKIN * .decKOSU

                            'バラ行部門の自身の部門の部ならし金額
                            .decBUDUMI_KIN = gobjBumon.mudtBUMON(0).mdecBUDUMIKIN

                            'バラ行部門の自身の部門の部ならし金額
                            .decBUDUMI_KEI = .decBUDUMI_KIN * .decKOSU

                            '標準額
                            '標準単価　＋　バラ行部門のバラ行自身の部門の部ならし金額　＋　バラ行部門のバラ行自身の部門の部ならし率金額
                            .decDKIN = .decSDKIN + .decBUDUMI_KIN + .decBUDUMI_PKIN
                            ' The tax-included standard price is derived from the tax-excluded one
                            ' with the sales rounding mode, the row's department and the entered
                            ' date.
                            .decDKINS = fncGet税込額(.decDKIN, gintHasu_U, .intBUMON, intDt)
                        End If
                    Else
                        ' The set master prices assigned here are replaced by the product master
                        ' prices a few lines below, so in this branch decSDKEI and decDKIN use the
                        ' product's own standard prices.
                        .decSDKIN = gobjSETMF.mudtSETMF(i).mdecDKIN
                        .decSDKINS = gobjSETMF.mudtSETMF(i).mdecDKINS

                        .decBUDUMI_P = gobjSYOHN.mudtSYOHN(0).mdecBUDUMI_P
                        .decBUDUMI_PKIN = gobjSYOHN.mudtSYOHN(0).mdecBUDUMI_PKIN
                        .decBUDUMI_PKEI = .decBUDUMI_PKIN * .decKOSU

                        .decBUDUMI_KIN = gobjSYOHN.mudtSYOHN(0).mdecBUDUMI_KIN
                        .decBUDUMI_KEI = .decBUDUMI_KIN * .decKOSU

                        '商品の単価
                        .decSDKIN = gobjSYOHN.mudtSYOHN(0).mdecSDKIN
                        .decSDKINS = gobjSYOHN.mudtSYOHN(0).mdecSDKINS

                        .decSDKEI = .decSDKIN * .decKOSU
                        .decSDKEIS = .decSDKINS * .decKOSU

                        '標準額=標準単価×数量
                        '（基本）標準単価=（商品ならし額＋商品ならし率額）より
                        .decDKIN = .decSDKIN + .decBUDUMI_KIN + .decBUDUMI_PKIN
                        .decDKINS = fncGet税込額(.decDKIN, gintHasu_U, .intBUMON, intDt)
                    End If

                    ' Selling prices come from the set master's per-component price, and the sales
                    ' price starts equal to it, before any discount is applied.
                    .decUKIN = gobjSETMF.mudtSETMF(i).mdecUKIN
                    .decUKINS = gobjSETMF.mudtSETMF(i).mdecUKINS
                    .decURKIN = .decUKIN
                    .decURKINS = .decUKINS

                    ' Every extended amount is unit price times component quantity, without
                    ' rounding.
                    .decDKEI = .decDKIN * .decKOSU
                    .decDKEIS = .decDKINS * .decKOSU
                    .decUKEI = .decUKIN * .decKOSU
                    .decUKEIS = .decUKINS * .decKOSU
                    .decURKEN = .decURKIN * .decKOSU
                    .decURKES = .decURKINS * .decKOSU

                    '値引額算出
                    .intNKUBN = 0
                    ' Component lines start with no discount; ReSetBara later assigns their share
                    ' of the set line's discount.
                    .decNEBK = 0
                    .decNEBKS = 0

                    '客層
                    .intKYKSO = fncCheck_CInt(txt客層.Text)
                    .intKYKSO1 = 0

                    '登録時間
                    .intUTIME = CInt(Format(Now, "HHmmss"))

                    '更新時だけの項目
                    .intZKOSIN = 0
                    ' New component lines are marked as not deleted, so the totalling and
                    ' reallocation loops include them.
                    .intchkDelete = 0

                    ' Product attributes are copied so the component row can be printed and stored
                    ' without another master lookup.
                    .strHINBAN = gobjSYOHN.mudtSYOHN(0).mstrHINBAN
                    .intCOLONO = gobjSYOHN.mudtSYOHN(0).mintCOLONO
                    .intSIZENO = gobjSYOHN.mudtSYOHN(0).mintSIZENO
                    .intKISETU = gobjSYOHN.mudtSYOHN(0).mintKISETU
                    .intCLASS = gobjSYOHN.mudtSYOHN(0).mintCLASS
                    .intKIKAKCD1 = gobjSYOHN.mudtSYOHN(0).mintKIKAKCD1
                    .intKIKAKCD2 = gobjSYOHN.mudtSYOHN(0).mintKIKAKCD2
                    .intKIKAKCD3 = gobjSYOHN.mudtSYOHN(0).mintKIKAKCD3
                    .intKIKAKCD4 = gobjSYOHN.mudtSYOHN(0).mintKIKAKCD4
                    .intKIKAKCD5 = gobjSYOHN.mudtSYOHN(0).mintKIKAKCD5
                    .intKIKAKCD6 = gobjSYOHN.mudtSYOHN(0).mintKIKAKCD6
                    .intHINKUBN1 = gobjSYOHN.mudtSYOHN(0).mintHINKUBN1
                    .intHINKUBN2 = gobjSYOHN.mudtSYOHN(0).mintHINKUBN2
                    .intGENKA = gobjSYOHN.mudtSYOHN(0).mintGENKA
                    .intPRES = gobjSYOHN.mudtSYOHN(0).mintPRES
                    .intJAN_Flag = 0

                    .strNAME = gobjSYOHN.mudtSYOHN(0).mstrNM
                    .strCOLONAME = gobjSYOHN.mudtSYOHN(0).mstrCOLOR
                    .strSIZENAME = gobjSYOHN.mudtSYOHN(0).mstrSSIZE
                    .intSIRTAX = gobjSYOHN.mudtSYOHN(0).mintSIRTAX

                End With
            Else
                ' A component missing from the product master stops the expansion; the caller sees
                ' -1.
                fncAdd売上バラ = -1
                Exit Function
            End If

            ' The filled row is appended only after a successful product lookup.
            lstBara.Add(Meisai)
        Next

        Return intRowCnt
    End Function
#End Region
#Region "売上データセット"
    ''' <summary>
    ''' Writes the summary record gudtGoukei(1) from the grid labels and the live detail rows.
    ''' dec小計値引額 is the subtotal discount entered as a positive amount; blnFlg初期化 decides whether
    ''' the totals array is recreated first.
    ''' </summary>
    Public Sub subAdd売上合計_区分0(ByVal dec小計値引額 As Decimal, ByVal blnFlg初期化 As Boolean)

        Dim i As Integer = 0
        Dim decURKEN0 As Decimal = 0
        Dim decURKES1 As Decimal = 0
        Dim decTax1 As Decimal = 0
        Dim decURKES2 As Decimal = 0
        Dim dec値引き消費税額 As Decimal = 0
        Dim dec印刷マーク As Decimal = 0
        Dim intDt As Integer

        intDt = fncCheck_CInt(txtDDate.Text)

        ' dec印刷マーク stays 0 unless printing is offered and chosen with a print mode below 10. It
        ' is then +1 for the first sales category and -1 for the others, and ends up in DecDATA13.
        If grpPrint.Visible And (chkPrint.Checked Or chkReceipt.Checked) And gintPrintMode < 10 Then

            '値引額の符号が逆転
            dec印刷マーク = CDec(IIf(cboKUBUN.SelectedIndex = 0, 1, -1))
        End If
        ' Only rows not flagged deleted count. Category 0 sums tax-excluded sales, category 1 sums
        ' tax-included sales plus their tax, category 2 sums tax-included sales, and any other
        ' category is ignored.
        For i = 0 To mrsMeisai.RowCount - 2
            With gudtMeisai(i + 1)
                If .intchkDelete = 0 Then
                    Select Case .intTAXKUBN
                        Case 0
                            decURKEN0 += .decURKEN

                        Case 1
                            decURKES1 += .decURKES
                            decTax1 += .decURKES - .decURKEN

                        Case 2
                            decURKES2 += .decURKES

                        Case Else
                    End Select
                End If

            End With
        Next

        '２０１３消費税増税対応（端数処理方式の考慮）
        '２０１３消費税増税対応（法人率、軽減税率の考慮）

        dec値引き消費税額 = fncGet税込額(decURKEN0, gint端数処理, 0, intDt) - decURKEN0

        ' ReDim recreates elements 0 and 1 with default values; without it, fields of element 1
        ' that are not set below keep their earlier contents.
        If blnFlg初期化 = True Then
            ReDim gudtGoukei(1)
        End If
        With gudtGoukei(1)
            .intGYO = 1

            .lngTANTO = fncCheck_CLng(txtTanto.Text)
            .intKYKSO = fncCheck_CInt(txt客層.Text)
            .intUTIME = CInt(Format(Now, "HHmmss"))

            .intDKUBN = 0

            .DecDATA1 = 1

            ' The quantity, total and discount labels must hold numbers; thousands separators are
            ' stripped before CDec converts them.
            .DecDATA2 = CDec(Replace(lblTkosu.Text, ",", ""))
            .DecDATA3 = CDec(Replace(lblTotal.Text, ",", ""))
            ' Discounts are stored as negatives: displayed line discount 1,200 plus subtotal
            ' discount 300 gives DecDATA4 = -1500.
            .DecDATA4 = -1 * CDec(Replace(lblTNebiki.Text, ",", ""))

            .DecDATA4 = .DecDATA4 + (-1 * dec小計値引額)

            ' The subtotal discount category is recorded only when the discount is positive,
            ' otherwise 0.
            .DecDATA5 = CDec(IIf(0 < dec小計値引額, gint小計値引区分, 0))
            .DecDATA6 = -1 * dec小計値引額

            ' ReSetURKEI reads DecDATA7, DecDATA8, DecDATA10 and DecDATA11 as its category totals
            ' and tax amounts, so this method must run first.
            .DecDATA7 = decURKEN0
            .DecDATA8 = decURKES1
            .DecDATA9 = decURKES2
            .DecDATA10 = dec値引き消費税額
            .DecDATA11 = decTax1
            .DecDATA12 = 0
            .DecDATA13 = dec印刷マーク

            .strMEMO1 = txtBiko.Text
            .strMEMO2 = " "

        End With
    End Sub
#End Region
    ''' <summary>
    ''' Sets a row's standard (cost) price from decHKIN and the department cost ratio, e.g. 1000 ×
    ''' 60 / 100 = 600, rounded to whole units with gint端数処理. If the department lookup fails, the
    ''' row is left as it was.
    ''' </summary>
    Private Sub subSetDKIN(ByVal decHKIN As Decimal, ByVal intIndex As Integer)
        Dim intBUMON As Integer
        Dim decGENKA As Decimal = 0
        Dim dec標準単価 As Decimal = 0
        Dim dec標準単価2 As Decimal = 0
        Dim intDt As Integer

        intBUMON = gudtMeisai(intIndex).intBUMON

        intDt = fncCheck_CInt(txtDDate.Text)

        ReDim gobjBumon.mudtBUMON(0)
        gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
        gobjBumon.mudtBUMON(0).mintCD = intBUMON

        If gobjBumon.fnc部門_get() Then
            '原価算出
            decGENKA = (decHKIN * gobjBumon.mudtBUMON(0).mdecGENKARITU) / 100


            decGENKA = fncRound(decGENKA, 0, gint端数処理)

            ' The department's sales tax category decides how the cost figure is read. With 0 it
            ' is tax-excluded and the tax-included price is derived. With 1 it is tax-included and
            ' the tax-excluded price is derived. With 2 both prices equal it, and any other value
            ' leaves both at 0.
            Select Case gobjBumon.mudtBUMON(0).mintURITAX
                Case 0
                    dec標準単価 = decGENKA
                    dec標準単価2 = fncGet税込額(dec標準単価, gint端数処理, intBUMON, intDt)

                Case 1
                    dec標準単価2 = decGENKA
                    dec標準単価 = fncGet税抜額(dec標準単価2, gint端数処理, intBUMON, intDt)

                Case 2
                    dec標準単価2 = decGENKA
                    dec標準単価 = decGENKA

            End Select

            With gudtMeisai(intIndex)
                .decDKIN = dec標準単価
                .decDKINS = dec標準単価2
                ' Extended costs are unit price times quantity, rounded with the separate
                ' gintRound原価 mode.
                .decDKEI = fncRound(.decDKIN * .decKOSU, 0, gintRound原価)
                .decDKEIS = fncRound(.decDKINS * .decKOSU, 0, gintRound原価)
            End With

        End If

    End Sub

    ''' <summary>
    ''' Applies one row's share of the subtotal discount. The share is always stored in decSKEIANBN,
    ''' and the discount kind becomes 6 only when the row has no other discount kind and the share
    ''' is non-zero. A zero share then returns without touching the amounts.
    ''' </summary>
    Private Sub subReSetMeisai(ByRef udtM As clsURTZ.ClsURTZ.Data_M, ByVal dec小計値引_按分額 As Decimal)
        Dim intDt As Integer
        intDt = fncCheck_CInt(txtDDate.Text)
        udtM.decSKEIANBN = dec小計値引_按分額
        If udtM.intNKUBN = 0 And Not 0 = dec小計値引_按分額 Then
            udtM.intNKUBN = 6
        End If

        If 0 = dec小計値引_按分額 Then
            Exit Sub
        End If


        ' In category 1 the share is taken off the tax-included amount, and the tax-excluded
        ' discount is rebuilt as the full gap from list to sale. In category 2 both sides drop by
        ' the same amount. Otherwise the tax-excluded amount drops, e.g. 1000 - 100 = 900, and the
        ' tax-included sale is recomputed from 900.
        If udtM.intTAXKUBN = 1 Then
            udtM.decNEBKS += dec小計値引_按分額
            udtM.decURKES -= dec小計値引_按分額
            '２０１３消費税増税対応（端数処理方式の追加）
            udtM.decURKEN = fncGet税抜額(udtM.decURKES, gint端数処理, udtM.intBUMON, intDt)
            udtM.decNEBK = udtM.decUKEI - udtM.decURKEN
        Else
            If udtM.intTAXKUBN = 2 Then
                udtM.decNEBK += dec小計値引_按分額
                udtM.decURKEN -= dec小計値引_按分額
                udtM.decURKES = udtM.decURKEN
                udtM.decNEBKS = udtM.decNEBK

            Else
                udtM.decNEBK += dec小計値引_按分額
                udtM.decURKEN -= dec小計値引_按分額
                '２０１３消費税増税対応（端数処理方式の追加）
                udtM.decURKES = fncGet税込額(udtM.decURKEN, gint端数処理, udtM.intBUMON, intDt)
                udtM.decNEBKS = udtM.decUKEIS - udtM.decURKES
            End If
        End If

        ' Unit sales prices are floored with Int, e.g. 900 / 7 = 128.57 becomes 128. A zero
        ' quantity sets them to 0 to avoid dividing by zero.
        If Not (udtM.decKOSU = 0) Then
            udtM.decURKINS = Int(udtM.decURKES / udtM.decKOSU)
            udtM.decURKIN = Int(udtM.decURKEN / udtM.decKOSU)
        Else
            udtM.decURKINS = 0
            udtM.decURKIN = 0
        End If
    End Sub

    ''' <summary>
    ''' Splits each category's tax total over its rows in proportion to row amounts, then moves any
    ''' rounding remainder onto rows one unit at a time, starting from the largest amount, so the
    ''' rows add up exactly to the total.
    ''' </summary>
    Private Sub ReSetURKEI(ByVal udtGoukei As clsURTZ.ClsURTZ.Data_T)
        Dim dec税込額 As Decimal
        Dim dec課税合計1 As Decimal
        Dim dec課税合計S1 As Decimal
        Dim dec課税合計2 As Decimal
        Dim dec課税合計S2 As Decimal
        Dim intドンブリ As Integer = 0
        Dim dec差額 As Decimal
        Dim idx As Integer
        Dim decSNEBK() As Decimal
        Dim intIdx() As Integer

        dec課税合計1 = udtGoukei.DecDATA8
        dec課税合計S1 = udtGoukei.DecDATA11
        dec課税合計2 = udtGoukei.DecDATA7
        dec課税合計S2 = udtGoukei.DecDATA10
        '------外税
        dec差額 = 0
        ' Category 1 rows keep their tax-included amount and get their tax-excluded amount by
        ' subtracting a proportional share of the total tax. E.g. two rows of 105 with total 210
        ' and tax 19 each get round(9.5) = 10, leaving a remainder of -1.
        If 0 <> dec課税合計1 Then

            ' Slot 0 and rows outside the category keep sort key 0 and index -1, so the remainder
            ' loop skips them.
            ReDim decSNEBK(mrsMeisai.RowCount - 1)
            ReDim intIdx(mrsMeisai.RowCount - 1)
            intIdx(0) = -1
            Dim i As Integer
            Dim intDataNo As Integer
            For i = 0 To mrsMeisai.RowCount - 2
                intDataNo = i + 1
                With gudtMeisai(intDataNo)
                    If .intTAXKUBN = 1 And .intchkDelete = 0 Then

                        '２０１３消費税増税対応（端数処理方式の追加）
                        dec税込額 = Math.Round(.decURKES * dec課税合計S1 / dec課税合計1, MidpointRounding.AwayFromZero)
                        .decURKEN = .decURKES - dec税込額
                        If .decKOSU <> 0 Then
                            .decURKIN = .decURKEN / .decKOSU
                        End If
                        dec差額 += dec税込額
                        decSNEBK(intDataNo) = .decURKEN
                        intIdx(intDataNo) = intDataNo
                    Else
                        intIdx(intDataNo) = -1
                    End If
                End With
            Next

            ' Sorting the amounts ascending reorders the row indexes with them; walking from the
            ' end then visits the largest amounts first.
            Array.Sort(decSNEBK, intIdx)

            ' The remainder is total tax minus the tax assigned. A positive remainder lowers the
            ' tax-excluded amounts by 1 per row, and a negative one raises them; in the example
            ' above one row's tax-excluded amount rises by 1.
            intドンブリ = dec課税合計S1 - dec差額


            ' The outer loop repeats the passes over the rows until the remainder reaches zero, so
            ' a remainder larger than the number of rows takes more than one pass.
            While 0 <> intドンブリ

                For idx = intIdx.Length - 1 To 0 Step -1

                    If intドンブリ = 0 Then Exit While

                    intDataNo = intIdx(idx)

                    If intDataNo >= 0 Then
                        With gudtMeisai(intDataNo)
                            If .intTAXKUBN = 1 And .intchkDelete = 0 Then

                                If intドンブリ > 0 Then
                                    .decURKEN = .decURKEN - 1
                                    intドンブリ -= 1
                                Else
                                    .decURKEN = .decURKEN + 1
                                    intドンブリ += 1
                                End If

                                ' The discount is rebuilt from the list amount so it absorbs the
                                ' adjusted sales amount.
                                .decNEBK = .decUKEI - .decURKEN
                            End If

                        End With
                    End If
                Next

            End While
        End If

        '------内税
        If 0 <> dec課税合計2 Then
            ReDim decSNEBK(mrsMeisai.RowCount - 1)
            ReDim intIdx(mrsMeisai.RowCount - 1)

            dec税込額 = 0
            intIdx(0) = -1
            Dim i As Integer
            Dim intDataNo As Integer
            For i = 0 To mrsMeisai.RowCount - 2
                intDataNo = i + 1
                With gudtMeisai(intDataNo)
                    If .intTAXKUBN = 0 And .intchkDelete = 0 Then

                        '２０１３消費税増税対応（端数処理方式の追加）
                        dec差額 = Math.Round(.decURKEN * dec課税合計S2 / dec課税合計2, MidpointRounding.AwayFromZero)
                        .decURKES = .decURKEN + dec差額
                        If .decKOSU <> 0 Then
                            .decURKINS = .decURKES / .decKOSU
                        End If
                        dec税込額 += dec差額
                        decSNEBK(intDataNo) = .decURKES
                        intIdx(intDataNo) = intDataNo
                    Else
                        intIdx(intDataNo) = -1
                    End If
                End With
            Next

            Array.Sort(decSNEBK, intIdx)

            intドンブリ = dec課税合計S2 - dec税込額

            While Not (intドンブリ = 0)
                For idx = intIdx.Length - 1 To 0 Step -1

                    ' Exit For only ends this pass; the While test then sees the zero remainder
                    ' and stops.
                    If intドンブリ = 0 Then Exit For

                    intDataNo = intIdx(idx)

                    If intDataNo >= 0 Then

                        With gudtMeisai(intDataNo)
                            If .intTAXKUBN = 0 And .intchkDelete = 0 Then

                                If intドンブリ > 0 Then
                                    .decURKES = .decURKES + 1
                                    intドンブリ -= 1
                                Else
                                    .decURKES = .decURKES - 1
                                    intドンブリ += 1
                                End If

                            End If
                            ' The tax-included discount is rebuilt for each visited row, so it
                            ' follows any unit moved onto that row.
                            .decNEBKS = .decUKEIS - .decURKES
                        End With
                    End If
                Next
            End While

        End If

    End Sub
    ''' <summary>
    ''' For each live set line with a non-zero quantity, finds the gap between its components'
    ''' summed sales in gobjURTZ.mudtMB and the set line's own sales. That gap is spread over the
    ''' components as a discount, with the tax-excluded and tax-included amounts handled separately.
    ''' </summary>
    Private Sub ReSetBara()
        Dim decKEIKIN As Decimal
        Dim decKEIS As Decimal
        Dim decBaraURKEN As Decimal = 0
        Dim decBaraURKES As Decimal = 0
        Dim decNEBK1 As Decimal = 0
        Dim decNEBKS1 As Decimal = 0
        Dim decTanpin1 As Decimal = 0
        Dim IDX As Integer = 0
        Dim tudtM As clsURTZ.ClsURTZ.Data_M

        For intMRow As Integer = 0 To mrsMeisai.RowCount - 2
            Dim intLine As Integer = intMRow + 1
            With gudtMeisai(intLine)
                If .intMKUBN = 1 AndAlso .intchkDelete = 0 AndAlso Not 0 = .decKOSU Then

                    decBaraURKEN = 0
                    decBaraURKES = 0

                    ' Components belong to a set line when their intLine equals the set line's
                    ' intLine.
                    For j As Integer = 0 To gobjURTZ.mudtMB.Length - 1
                        If .intLine = gobjURTZ.mudtMB(j).intLine Then
                            decBaraURKEN += gobjURTZ.mudtMB(j).decURKEN
                            decBaraURKES += gobjURTZ.mudtMB(j).decURKES
                        End If
                    Next

                    decKEIKIN = decBaraURKEN - .decURKEN
                    decKEIS = decBaraURKES - .decURKES

                    ' A set line whose components already sum to its own amounts needs no
                    ' reallocation.
                    If 0 = decKEIKIN And 0 = decKEIS Then
                        Continue For
                    End If

                    decNEBK1 = 0
                    decNEBKS1 = 0
                    decTanpin1 = 0
                    ' IDX starts at 0 (no component). It moves to the first component and then to
                    ' the one with the largest tax-included amount, which absorbs the rounding
                    ' remainder.
                    IDX = 0

                    For k As Integer = 1 To gobjURTZ.mudtMB.Length - 1
                        If .intLine = gobjURTZ.mudtMB(k).intLine Then
                            tudtM = gobjURTZ.mudtMB(k)
                            ' Each component's share is floored: a gap of 100 over components of
                            ' 600 and 400 gives 60 and 40. With 333, 333 and 334 the shares are 33
                            ' each, leaving 1 to place.
                            If Not (0 = decKEIKIN) AndAlso Not (0 = decBaraURKEN) Then
                                '値引額按分
                                tudtM.decNEBK = Int(decKEIKIN * tudtM.decURKEN / decBaraURKEN)
                                tudtM.decURKEN -= tudtM.decNEBK
                                tudtM.intNKUBN = 1
                                decNEBK1 += tudtM.decNEBK
                            End If

                            If Not (0 = decKEIS) AndAlso Not (0 = decBaraURKES) Then
                                '値引額按分
                                tudtM.decNEBKS = Int(decKEIS * tudtM.decURKES / decBaraURKES)
                                tudtM.decURKES -= tudtM.decNEBKS
                                tudtM.intNKUBN = 1
                                decNEBKS1 += tudtM.decNEBKS
                            End If

                            ' Data_M is copied into tudtM, changed and written back, so the array
                            ' element is only updated by this assignment.
                            gobjURTZ.mudtMB(k) = tudtM

                            '最高額位置検索
                            If IDX = 0 OrElse decTanpin1 < tudtM.decURKES Then
                                decTanpin1 = tudtM.decURKES
                                IDX = k
                            End If
                        End If
                    Next

                    '按分＿ドンブリ掃き出し
                    If Not (decNEBK1 = decKEIKIN) Then
                        gobjURTZ.mudtMB(IDX).decNEBK += decKEIKIN - decNEBK1
                        gobjURTZ.mudtMB(IDX).decURKEN -= (decKEIKIN - decNEBK1)
                    End If

                    ' The tax-included remainder goes to the same component, independently of the
                    ' tax-excluded one.
                    If Not (decNEBKS1 = decKEIS) Then
                        gobjURTZ.mudtMB(IDX).decNEBKS += decKEIS - decNEBKS1
                        gobjURTZ.mudtMB(IDX).decURKES -= (decKEIS - decNEBKS1)

                    End If
                End If

            End With
        Next

    End Sub
End Class
