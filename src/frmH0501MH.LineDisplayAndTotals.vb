' Moves line-item amounts between the 1-based gudtMeisai array and the 0-based mrsMeisai grid,
' recomputes derived prices and totals, and builds the sales record in gobjURTZ. The grid always
' has one trailing row beyond the data, which is why the loops stop at RowCount - 2. On load,
' sub表示HeddaKey fills the header and subDisp_MrsGrid fills the rows. When a price cell is edited,
' fncCell_HKIN or fncCell_URKIN updates the line and subDisp_MeisaiArray writes it back.
' subTotal_Mrs sums the lines into the total labels, and fncMake売上Data reads those labels to
' spread the subtotal discount before saving.
Imports NnsTextBox.NnsTextBox
Imports NnsTextBox.NnsTextBox.CellAttr
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Extensibility
Imports GrapeCity.ActiveReports.Document

Imports H0501MH.modH0501MH
Imports H0501MH.modH0501MF_Get
Imports H0501MH.modH0501MH_SetData

Partial Public Class frmH0501MH
    Inherits System.Windows.Forms.Form

#Region "画面表示"
    ''' <summary>
    ''' 売上データのセル読込処理メイン
    ''' </summary>
    ''' <param name="intMRow">
    ''' 行No
    ''' </param>
    ''' <param name="decUKIN_N">
    ''' 表示額(数量で割った額ではない)
    ''' </param>
    ''' <param name="bln矢印key">
    ''' セルの下、上に移動するkeyが押されたか
    ''' スペース,Inter,右,左のkeyの場合、True
    ''' </param>
    ''' <returns>
    ''' 変更有り(Boolean)
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Private Function fncCell_HKIN(ByVal intMRow As Integer, ByVal decUKIN_N As Decimal, ByVal bln矢印key As Boolean) As Boolean
        ' Grid row intMRow is stored at gudtMeisai(intMRow + 1), because array slot 0 is not used
        ' for lines.
        Dim intLine As Integer = intMRow + 1
        Dim blnチェック As Boolean = False
        Dim intDDate As Integer = modMyTool.fncCheck_CInt(txtDDate.Text)

        With gudtMeisai(intLine)
            Select Case .intTAXKUBN
                Case 0 '内税
                    ' For tax type 0 the entered figure is the tax-excluded unit price. It is
                    ' applied when it differs from the stored value, and it is always applied when
                    ' bln矢印key is False, even if the value has not changed.
                    If .decUKIN <> decUKIN_N Or
                            bln矢印key = False Then
                        blnチェック = True
                        .decUKIN = decUKIN_N
                        '下代計算
                        .decUKINS = modMyTool.fncGet税込額(.decUKIN, gint端数処理, .intBUMON, intDDate)
                    End If
                Case 1 '外税
                    ' For tax type 1 the entered figure is the tax-included unit price, and the
                    ' tax-excluded price is derived from it.
                    If .decUKINS <> decUKIN_N Or
                            bln矢印key = False Then
                        blnチェック = True
                        .decUKINS = decUKIN_N
                        '上代計算
                        .decUKIN = modMyTool.fncGet税抜額(.decUKINS, gint端数処理, .intBUMON, intDDate)
                    End If
                Case 2 '非課税
                    ' A non-taxable line always counts as changed, and both price fields take the
                    ' same figure.
                    blnチェック = True
                    .decUKIN = decUKIN_N
                    .decUKINS = decUKIN_N
                Case Else
                    ' For an unknown tax type only a message is shown. The unit prices stay as
                    ' they were, but the totals below are still recomputed from them.
                    Dim strERR As String
                    strERR = "税区分データが不正です。  TAXKUBN = " & .intTAXKUBN.ToString
                    MessageBox.Show(strERR, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Select

            ' A line with no sale price yet gets the list price as its sale price, so its discount
            ' starts at zero. Example: UKIN 1000 and KOSU 3 give URKIN 1000, URKEN 3000, UKEI 3000
            ' and NEBK 0.
            If .decURKIN = 0 Then
                .decURKIN = .decUKIN
                .decURKINS = .decUKINS
                '返品額計算
                .decURKEN = .decURKIN * .decKOSU
                .decURKES = .decURKINS * .decKOSU
            End If

            ' The list-price totals are rounded by the gintRound売価 rule, while the sale totals are
            ' plain products. The discount is the rounded list total minus the sale total.
            .decUKEI = modMyTool.fncRound(.decUKIN * .decKOSU, 0, gintRound売価) '2018/03/28
            .decUKEIS = modMyTool.fncRound(.decUKINS * .decKOSU, 0, gintRound売価) '2018/03/28
            .decNEBK = .decUKEI - .decURKEN '値引額計算
            .decNEBKS = .decUKEIS - .decURKES  '値引額計算
        End With

        fncCell_HKIN = blnチェック
    End Function

    ''' <summary>
    ''' 売上データのセル読込処理撥ね返り額
    ''' </summary>
    ''' <param name="intMRow">
    ''' 行No
    ''' </param>
    ''' <param name="decURKIN_N">
    ''' 表示額(数量で割った額ではない)
    ''' </param>
    ''' <param name="bln矢印key">
    ''' セルの下、上に移動するkeyが押されたか
    ''' スペース,Inter,右,左のkeyの場合、True
    ''' </param>
    ''' <returns>
    ''' 変更有り(Boolean)
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Private Function fncCell_URKIN(ByVal intMRow As Integer, ByVal decURKIN_N As Decimal, ByVal bln矢印key As Boolean) As Boolean
        ' Mirrors fncCell_HKIN for the sale price. The list price (UKIN/UKINS) is not changed
        ' here; it only serves as the base for the discount.
        Dim intLine As Integer = intMRow + 1
        Dim blnチェック As Boolean = False
        Dim dec税込値引額 As Decimal '＝下代
        Dim dec税抜値引額 As Decimal '＝上代
        Dim intDDate As Integer = modMyTool.fncCheck_CInt(txtDDate.Text)

        With gudtMeisai(intLine)
            Select Case .intTAXKUBN
                Case 0 '内税
                    If .decURKIN <> decURKIN_N Or
                            bln矢印key = False Then
                        blnチェック = True
                        .decURKIN = decURKIN_N
                        ' Example: UKIN 1000 and URKIN 800. The 200 difference goes through
                        ' fncGet税込額, and that result is taken off UKINS, so the tax is worked out
                        ' on the discount rather than on the new price.
                        If .decURKIN = .decUKIN Then
                            '金額が同じなら、税込額も同じ
                            .decURKINS = .decUKINS
                        Else
                            dec税込値引額 = modMyTool.fncGet税込額(.decUKIN - .decURKIN, gint端数処理, .intBUMON, intDDate)
                            .decURKINS = .decUKINS - dec税込値引額
                        End If
                    End If
                Case 1 '外税
                    If .decURKINS <> decURKIN_N Or
                            bln矢印key = False Then
                        blnチェック = True
                        .decURKINS = decURKIN_N
                        If .decURKINS = .decUKINS Then
                            '金額が同じなら、税抜額も同じ
                            .decURKIN = .decUKIN
                        Else
                            ' For tax type 1 the tax-included difference is converted to a
                            ' tax-excluded amount and subtracted from UKIN. This keeps both price
                            ' pairs consistent with each other.
                            dec税抜値引額 = modMyTool.fncGet税抜額(.decUKINS - .decURKINS, gint端数処理, .intBUMON, intDDate)
                            .decURKIN = .decUKIN - dec税抜値引額
                        End If

                    End If
                Case 2 '非課税
                    blnチェック = True
                    .decURKIN = decURKIN_N
                    .decURKINS = decURKIN_N
                Case Else
                    Dim strERR As String
                    strERR = "税区分データが不正です。  TAXKUBN = " & .intTAXKUBN.ToString
                    MessageBox.Show(strERR, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Select

            ' These run on every call, including the unknown-tax-type case. UKEI and UKEIS are not
            ' recomputed here, so they must already be current from fncCell_HKIN or from the
            ' loaded data.
            .decURKEN = .decURKIN * .decKOSU
            .decURKES = .decURKINS * .decKOSU
            .decNEBK = .decUKEI - .decURKEN
            .decNEBKS = .decUKEIS - .decURKES
        End With

        fncCell_URKIN = blnチェック
    End Function

    ''' <summary>
    ''' Writes one line's stored amounts back into its grid row after an edit. Only the amount,
    ''' quantity, name and product cells are refreshed.
    ''' </summary>
    Private Sub subDisp_MeisaiArray(ByVal intMRow As Integer)
        Dim intLine As Integer = intMRow + 1

        With gudtMeisai(intLine)
            ' Tax type 1 lines show tax-included figures; every other type shows the tax-excluded
            ' ones.
            If .intTAXKUBN = 1 Then
                mrsMeisai(intMRow, "HKIN").Value = .decUKINS
                mrsMeisai(intMRow, "URKIN").Value = .decURKINS
                mrsMeisai(intMRow, "NEBIKI").Value = .decNEBKS
                mrsMeisai(intMRow, "URKEI").Value = .decURKES
            Else
                mrsMeisai(intMRow, "HKIN").Value = .decUKIN
                mrsMeisai(intMRow, "URKIN").Value = .decURKIN
                mrsMeisai(intMRow, "NEBIKI").Value = .decNEBK
                mrsMeisai(intMRow, "URKEI").Value = .decURKEN
            End If
            mrsMeisai(intMRow, "KOSU").Value = .decKOSU
            mrsMeisai(intMRow, "JAN").Value = .lngJAN
            mrsMeisai(intMRow, "JAN_NM").Value = .strNAME

            ' When the name-type flags are False, the color and size names come from the lookup
            ' tables and not from the product master.
            If gblnColorNameType = False Then
                .strCOLONAME = fncGetNM_MyTable(gdtbCOLOR, .intCOLONO)
            End If

            If gblnSizeNameType = False Then
                .strSIZENAME = fncGetSIZE_NM(SIZE_NM.下, .intSIZENO, 0)
            End If
            ' The product detail cells are filled only for lines that carry a JAN.
            If .lngJAN > 0 Then
                mrsMeisai(intMRow, "HINBAN_CD").Value = .strHINBAN
                mrsMeisai(intMRow, "SIZE_A").Value = .strSIZENAME
                mrsMeisai(intMRow, "COLOR").Value = .strCOLONAME
            End If


            ' Keeps the rate that is currently in the grid as the line's previous discount rate.
            gdec割引率Old(intLine) = mrsMeisai(intMRow, "WARIBIKI").Value


        End With
    End Sub

    ''' <summary>
    ''' Fills the grid from the first intReadMax loaded lines. For each line it looks up the
    ''' department and the product, takes master data into the line, records old values, and works
    ''' out the discount rate shown.
    ''' </summary>
    Private Sub subDisp_MrsGrid(ByVal udtkey As clsURTZ.ClsURTZ.Data_Key, ByVal intReadMax As Integer)
        Dim decWari As Decimal
        Dim intRow As Integer
        Dim blnGet部門 As Boolean
        Dim decNebiki As Decimal
        Dim decUkei As Decimal
        Dim decUkin As Decimal
        Dim decURkei As Decimal
        Dim decURkin As Decimal

        ' One row more than the data, which leaves the trailing row that the other loops exclude.
        mrsMeisai.RowCount = intReadMax + 1

        For intLine As Integer = 1 To intReadMax
            intRow = intLine - 1
            With gudtMeisai(intLine)
                .intLine = intLine

                ' A fresh one-element request is built for each line; the result is read back from
                ' element 0.
                gobjBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}
                gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
                gobjBumon.mudtBUMON(0).mintCD = .intBUMON
                blnGet部門 = gobjBumon.fnc部門_get
                If gblnBumonIsCode = True Then
                    mrsMeisai(intRow, "ITEM").Value = .intBUMON
                Else
                    If blnGet部門 = True Then
                        mrsMeisai(intRow, "ITEM").Value = gobjBumon.mudtBUMON(0).mstrNM
                    Else
                        mrsMeisai(intRow, "ITEM").Value = gstrMsg部門未登録
                    End If
                End If

                gobjSYOHN.mudtSYOHN = New clsSYOHN.mclsSYOHN.Data(0) {}
                gobjSYOHN.mudtSYOHN(0).mintKAISYA = udtkey.intKAISYA
                gobjSYOHN.mudtSYOHN(0).mintTENPO = udtkey.intTENPO
                gobjSYOHN.mudtSYOHN(0).mlngCD = gudtMeisai(intLine).lngJAN
                ' The product name is taken only when the product is found and not marked deleted;
                ' otherwise the unregistered message is shown.
                If gobjSYOHN.fnc商品_get = True And gobjSYOHN.mudtSYOHN(0).mintDELDATE = 0 Then
                    .strNAME = gobjSYOHN.mudtSYOHN(0).mstrNM
                Else
                    .strNAME = gstrMsg商品未登録
                End If

                ' These fields are read from element 0 of the lookup buffer whatever fnc商品_get
                ' returned.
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
                If gblnColorNameType = True Then
                    .strCOLONAME = gobjSYOHN.mudtSYOHN(0).mstrCOLOR
                Else
                    .strCOLONAME = fncGetNM_MyTable(gdtbCOLOR, .intCOLONO)
                End If
                If gblnSizeNameType = True Then
                    .strSIZENAME = gobjSYOHN.mudtSYOHN(0).mstrSSIZE
                Else
                    .strSIZENAME = fncGetSIZE_NM(SIZE_NM.下, .intSIZENO, 0)
                End If
                .intSIRTAX = gobjSYOHN.mudtSYOHN(0).mintSIRTAX

                ' Snapshot of the loaded JAN, quantity and totals, kept as the line's old values.
                .lngJan_Old = .lngJAN
                .decZKOSU_Old = .decKOSU
                .decZDKEI_Old = .decDKEI
                .decZUKEI_Old = .decUKEI

                '**** 画面表示 ****
                mrsMeisai(intRow, "JAN").Value = .lngJAN

                ' A line without a JAN is named after its department.
                If .lngJAN = 0 Then
                    .strNAME = gobjBumon.mudtBUMON(0).mstrNM
                End If
                mrsMeisai(intRow, "JAN_NM").Value = .strNAME

                If .lngJAN > 0 Then
                    mrsMeisai(intRow, "SIIRE_NM").Value = fncGetNM_MyTable(gdtbSIIRE, .intSIIRE)
                    mrsMeisai(intRow, "HINBAN_CD").Value = .strHINBAN
                    mrsMeisai(intRow, "KISETU").Value = fncGetNM_MyTable(gdtb季節, .intKISETU)
                    mrsMeisai(intRow, "SIZE_A").Value = .strSIZENAME
                    mrsMeisai(intRow, "COLOR").Value = .strCOLONAME
                End If

                mrsMeisai(intRow, "KOSU").Value = .decKOSU

                '・税区分が外税なら、税込額を表示
                If .intTAXKUBN = 1 Then
                    decUkin = .decUKINS
                    decURkin = .decURKINS
                    decNebiki = .decNEBKS
                    decURkei = .decURKES
                    decUkei = .decUKEIS
                Else
                    decUkin = .decUKIN
                    decURkin = .decURKIN
                    decNebiki = .decNEBK
                    decURkei = .decURKEN
                    decUkei = .decUKEI
                End If
                '-----------------------------------
                '割引率(％)=(単品別値引額)/(単品別売上額)
                '-----------------------------------
                If decUkei = 0 Then
                    ' A zero list total shows as a 100% rate, which also avoids dividing by zero.
                    decWari = 100
                Else
                    ' The 0.9 makes Int round up any fraction of 0.1 or more. Nebiki 155 on UKEI
                    ' 1000 gives 15.5 + 0.9 = 16.4, shown as 16. Nebiki 150 gives 15.9, shown as
                    ' 15.
                    decWari = decNebiki * 100 / decUkei + 0.9D
                End If
                mrsMeisai(intRow, "WARIBIKI").Value = Int(decWari)

                mrsMeisai(intRow, "HKIN").Value = decUkin
                mrsMeisai(intRow, "URKIN").Value = decURkin
                mrsMeisai(intRow, "NEBIKI").Value = decNebiki
                mrsMeisai(intRow, "URKEI").Value = decURkei

                ' If either the product or the department has a nonzero NKUBN1, the rate and
                ' sale-price cells are locked.
                If gobjSYOHN.mudtSYOHN(0).mintNKUBN1 <> 0 Or _
                        gobjBumon.mudtBUMON(0).mintNKUBN1 <> 0 Then
                    mrsMeisai(intRow, "WARIBIKI").Enabled = False
                    mrsMeisai(intRow, "URKIN").Enabled = False
                Else
                    mrsMeisai(intRow, "WARIBIKI").Enabled = True
                    mrsMeisai(intRow, "URKIN").Enabled = True
                End If
                ' intRow + 1 equals intLine, so this is the same per-line slot that
                ' subDisp_MeisaiArray writes.
                gdec割引率Old(intRow + 1) = Int(decWari)
            End With
        Next

        mstrNextFocus = ""
    End Sub

    ''' <summary>
    ''' Fills the header controls from the loaded key and header data. Code fields get their names
    ''' from the lookup tables.
    ''' </summary>
    Private Sub sub表示HeddaKey(ByVal udtKey As clsURTZ.ClsURTZ.Data_Key, ByVal udtT As clsURTZ.ClsURTZ.Data_T)
        Dim blnGet顧客 As Boolean = True

        With Me
            .txtTenpo.Text = udtKey.intTENPO.ToString
            .lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, udtKey.intTENPO)

            .txtTanto.Text = udtT.lngTANTO.ToString
            .lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, udtT.lngTANTO)

            .txt客層.Text = udtT.intKYKSO.ToString
            .lbl客層NM.Text = fncGetNM_MyTable(gdtbKYAKUSOU, udtT.intKYKSO)

            .txtRegi.Text = udtKey.intREGNO.ToString

            ' The integer is formatted with slashes, so digits 12345678 become "1234/56/78".
            .txtDDate.Text = Format(udtKey.intDDATE, "0000/00/00")
            .txtDenp.Text = udtKey.intDENP.ToString

            .txt顧客.Text = udtKey.lngCCD.ToString
            ' Customer code 0 leaves the name blank; a code not found in the master shows "未登録".
            If udtKey.lngCCD = 0 Then
                Me.lbl顧客NM.Text = ""
            Else
                gobjKmf.mintKaisya = gintIni会社
                blnGet顧客 = gobjKmf.fncGetByCCD(udtKey.lngCCD)
                If blnGet顧客 = True Then
                    Me.lbl顧客NM.Text = gobjKmf.mudtKMF(0).mstrNM
                Else
                    Me.lbl顧客NM.Text = "未登録"
                End If
            End If

            .txtBiko.Text = udtT.strMEMO1
        End With

    End Sub

    ''' <summary>
    ''' Totals all lines that are not marked for deletion and writes quantity, sales, tax, discount
    ''' and the grand total to the labels.
    ''' </summary>
    Private Sub subTotal_Mrs()
        Dim decKSU_Mrs As Decimal = 0
        Dim decURkei As Decimal
        Dim decNebik As Decimal
        Dim dec内税額 As Decimal = 0
        Dim dec外税額 As Decimal = 0
        Dim dec非税額 As Decimal = 0
        Dim dec内値額 As Decimal = 0
        Dim dec外値額 As Decimal = 0
        Dim dec非値額 As Decimal = 0
        ' The subtotal discount is read from its text box after the thousands separators are
        ' removed.
        Dim dec小計値引 As Decimal = Replace(txt小計値引.Text, ",", "")
        Dim dec税額 As Decimal = 0
        Dim intDDate As Integer = modMyTool.fncCheck_CInt(txtDDate.Text)

        ' Stops before the trailing grid row.
        For intMRow As Integer = 0 To mrsMeisai.RowCount - 2
            With gudtMeisai(intMRow + 1)
                If .intchkDelete = 0 Then '行削除チェックあり行以外
                    '個数
                    decKSU_Mrs = decKSU_Mrs + .decKOSU
                    'TAXKUBN 0: 内税 1: 外税 2: 非課税
                    Select Case .intTAXKUBN
                        ' Type 0 lines add tax-excluded sale totals, and only this sum gets tax
                        ' below. Types 1 and 2 add their tax-included totals as they are.
                        Case 0 '内税
                            dec内税額 = dec内税額 + .decURKEN
                            dec内値額 = dec内値額 + .decNEBK
                        Case 1 '外税
                            dec外税額 = dec外税額 + .decURKES
                            dec外値額 = dec外値額 + .decNEBKS
                        Case 2 '非課税
                            dec非税額 = dec非税額 + .decURKES
                            dec非値額 = dec非値額 + .decNEBKS
                    End Select
                End If
            End With
        Next

        '消費税計算
        dec税額 = modMyTool.fncGet税込額(dec内税額, gint端数処理, 0, intDDate) - dec内税額
        '売上額
        decURkei = dec内税額 + dec外税額 + dec非税額
        '値引額計算
        decNebik = dec内値額 + dec外値額 + dec非値額

        ' The tax is fncGet税込額 of the type-0 sum, using department 0, minus that sum. The grand
        ' total is sales plus that tax minus the subtotal discount.
        With Me
            .lblTkosu.Text = Format(decKSU_Mrs, "##,###,###,##0")
            .lblTURkei.Text = Format(decURkei, "##,###,###,##0") '売上額計
            .lblTtax.Text = Format(dec税額, "##,###,###,##0")
            .lblTotal.Text = Format(decURkei + dec税額 - dec小計値引, "##,###,###,##0")
            .lblTNebiki.Text = Format(decNebik, "##,###,###,##0")
        End With
    End Sub
#End Region

#Region "データセット"

    ''' <summary>
    ''' 売上データ生成
    ''' </summary>
    ''' <returns>
    '''戻り値       0: 問題なし
    '''             1～: データに誤りがあるもの
    '''             -1: 処理に失敗した
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Function fncMake売上Data() As Integer
        ' Builds the sales record from the screen and the lines and stores it in gobjURTZ. It
        ' returns 0, or the last fncAdd売上バラ result, which is negative when the loop was cut short.
        Dim intReturn As Integer = 0
        Dim ln_end As Integer
        Dim intLine As Integer = 0
        Dim i As Integer
        Dim lstBUR As New List(Of clsURTZ.ClsURTZ.Data_M)
        Dim dec小計値引 As Decimal
        Dim dec売上額計 As Decimal
        Dim dec売上累計, dec按分累計, dec按分額 As Decimal
        ' Byte limit used below for the color and size names.
        Dim intCheckTANNO As Integer = 10
        Dim strWork As String

        dec小計値引 = modMyTool.fncCheck_CInt(txt小計値引.Text)
        ' The sales total is read back from the label that subTotal_Mrs set, so the totals should
        ' be current before this is called.
        dec売上額計 = modMyTool.fncCheck_CInt(lblTURkei.Text)

        With gobjURTZ
            .mudtKey.intS_DATE = modMyTool.fncCheck_CInt(txtDDate.Text)
            .mudtKey.intTENPO = modMyTool.fncCheck_CInt(txtTenpo.Text)
            .mudtKey.intREGNO = modMyTool.fncCheck_CInt(txtRegi.Text)
            .mudtKey.intKUBN = cboKUBUN.SelectedIndex + 1
            gobjKmf.mintKaisya = gintIni会社
            ' lngKYAKU gets the master code only when the customer is found, while lngCCD always
            ' keeps the entered code.
            If gobjKmf.fncGetByCCD(modMyTool.fncCheck_CLng(txt顧客.Text)) = True Then
                .mudtKey.lngKYAKU = gobjKmf.mudtKMF(0).mlngCD
            Else
                .mudtKey.lngKYAKU = 0
            End If
            .mudtKey.lngCCD = modMyTool.fncCheck_CLng(txt顧客.Text)
            .mudtKey.intDDATE = modMyTool.fncCheck_CInt(txtDDate.Text)
            .mudtKey.intDENP = modMyTool.fncCheck_CInt(txtDenp.Text) '他の項目をチェックした後に取得
        End With

        ln_end = mrsMeisai.RowCount - 2

        For i = 0 To ln_end
            intLine = i + 1

            If genmMode = 処理Mode.新規 Then
                gudtMeisai(intLine).intUTIME = CInt(Format(Now(), "HHmmss"))       'ワークタイムセット
            Else
                If gudtMeisai(intLine).intUTIME = 0 Then
                    gudtMeisai(intLine).intUTIME = gudtMeisai(1).intUTIME    'ワークタイムセット
                End If
            End If

            '値引きがある場合 前作の値引き区分＝１
            If gudtMeisai(intLine).decNEBKS <> 0 Then
                ' Any tax-included discount on the line sets its discount type to 1.
                gudtMeisai(intLine).intNKUBN = 1
            End If
            gudtMeisai(intLine).intKYKSO = modMyTool.fncCheck_CInt(txt客層.Text)
            gudtMeisai(intLine).lngTANTO = modMyTool.fncCheck_CLng(txtTanto.Text)
            '小計値引を売上額の累計比で按分 (端数は累計で吸収)
            '読込んだ伝票の行は前回の按分額を戻してから按分する
            If gudtMeisai(intLine).decSKEIANBN <> 0 Then
                ' A line loaded with an earlier share of the subtotal discount has that share
                ' reversed first, so the discount is not applied twice.
                Call subReSetMeisai(gudtMeisai(intLine), -gudtMeisai(intLine).decSKEIANBN)
                gudtMeisai(intLine).decSKEIANBN = 0
            End If
            If gudtMeisai(intLine).intchkDelete = 0 AndAlso dec売上額計 <> 0 Then
                ' Uses the same per-type figure as subTotal_Mrs. When the label is current, the
                ' last running sum equals dec売上額計 and the whole discount is given out.
                dec売上累計 += If(gudtMeisai(intLine).intTAXKUBN = 0, gudtMeisai(intLine).decURKEN, gudtMeisai(intLine).decURKES)
                ' Each share is the floor of the running proportion minus what has already been
                ' given out, so the rounding remainders go to later lines. Example: a discount of
                ' 100 over three lines of 100 each, total 300, gives 33, 33 and 34.
                dec按分額 = Int(dec小計値引 * dec売上累計 / dec売上額計) - dec按分累計
                dec按分累計 += dec按分額
                Call subReSetMeisai(gudtMeisai(intLine), dec按分額)
            End If
            '■バラデータ生成
            If gudtMeisai(intLine).intMKUBN = 1 AndAlso _
                    gudtMeisai(intLine).intchkDelete = 0 AndAlso _
                    gudtMeisai(intLine).decKOSU <> 0 Then
                intReturn = fncAdd売上バラ(gudtMeisai(intLine), lstBUR)
                ' A negative result stops the loop, so later lines skip apportioning and name
                ' trimming.
                If intReturn < 0 Then '除外データあり
                    Exit For
                End If
            End If

            '色名、サイズ名は短縮して表示するのでCtrl＋ｋしたら得意先マスタの色名、サイズ名が反映されるがOKとする。

            strWork = gudtMeisai(intLine).strCOLONAME
            ' Color and size names are cut to intCheckTANNO (10) bytes before they are stored.
            gudtMeisai(intLine).strCOLONAME = modMyTool.fncTrimByteSize(strWork, intCheckTANNO)
            strWork = gudtMeisai(intLine).strSIZENAME
            gudtMeisai(intLine).strSIZENAME = modMyTool.fncTrimByteSize(strWork, intCheckTANNO)
        Next

        '----------------------------------------------------------------
        '( 合計エリア作成 )
        '----------------------------------------------------------------
        ReSetURKEI(gudtGoukei(1))

        '■DrCodeCheck処理に渡すバラDataをセット
        With gobjURTZ
            ReDim .mudtM(UBound(gudtMeisai) + 1)
            ' Sized one larger than the list so that CopyTo at index 1 leaves slot 0 unused,
            ' matching the 1-based gudtMeisai.
            ReDim .mudtMB(lstBUR.Count)
            .mudtM = gudtMeisai
            lstBUR.CopyTo(.mudtMB, 1)
        End With

        '行削除チェック欄Yes行は保険行を残して削除
        ReSetBara() 'Sub

        fncMake売上Data = intReturn
    End Function
#End Region


End Class
