' Handles the sales slip screen's function-key states, staff code entry, the run step that writes
' a slip, and the printing of slips. The run step goes fnc実行処理 → fncDbWrite. It checks the input,
' asks for confirmation and adds the totals lines. It then copies glstData_T28 into gudtGoukei and
' hands that array to gobjURTZ for insert, update or delete. After a successful write it may
' quick-print and refresh the customer master and the customer SUB master. Printing builds Oracle
' SQL (NVL, DECODE, (+) outer joins) and fills the shared gdtbPrint table, which fncPrint feeds
' into ActiveReports reports shown in frmViewH0501MH.
Option Strict Off
Option Explicit On

Imports GrapeCity.Win.MultiRow
Imports GrapeCity.ActiveReports.Viewer.Win
Imports GrapeCity.ActiveReports.Export.Excel
Imports GrapeCity.ActiveReports
Imports System.Drawing.Printing

Partial Public Class frmH0501MH
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------
    '   Fキーの設定
    '   引数    ：処理モード
    '   戻り値  ：なし
    '---------------------------------------------------------------------------------
    Private Sub sub処理区分Fkey設定(ByVal enmMode As 処理Mode)
        ' All three modes set the same eleven flags. 新規 and 変更 are identical, and 削除 differs only
        ' in turning F会計 off. A mode not listed here leaves mblnFkeyUse as it was, but the keys
        ' are still redrawn below.
        Select Case enmMode
            Case 処理Mode.新規
                mblnFkeyUse(F終了) = False
                mblnFkeyUse(F中止) = True
                mblnFkeyUse(F会計) = True
                mblnFkeyUse(F新規) = False
                mblnFkeyUse(F変更) = False
                mblnFkeyUse(F削除) = False
                mblnFkeyUse(F印刷) = True
                mblnFkeyUse(F検索) = False
                mblnFkeyUse(F実行) = True
                mblnFkeyUse(F担当) = False
                mblnFkeyUse(F設定) = False

            Case 処理Mode.変更
                mblnFkeyUse(F終了) = False
                mblnFkeyUse(F中止) = True
                mblnFkeyUse(F会計) = True
                mblnFkeyUse(F新規) = False
                mblnFkeyUse(F変更) = False
                mblnFkeyUse(F削除) = False
                mblnFkeyUse(F印刷) = True
                mblnFkeyUse(F検索) = False
                mblnFkeyUse(F実行) = True
                mblnFkeyUse(F担当) = False
                mblnFkeyUse(F設定) = False

            Case 処理Mode.削除
                mblnFkeyUse(F終了) = False
                mblnFkeyUse(F中止) = True
                mblnFkeyUse(F会計) = False
                mblnFkeyUse(F新規) = False
                mblnFkeyUse(F変更) = False
                mblnFkeyUse(F削除) = False
                mblnFkeyUse(F印刷) = True
                mblnFkeyUse(F検索) = False
                mblnFkeyUse(F実行) = True
                mblnFkeyUse(F担当) = False
                mblnFkeyUse(F設定) = False

        End Select

        '   Fキー情報の表示
        Call subFkey_Function()
    End Sub

    '担当者コード入力時の処理
    Private Sub subTANTO_Get(ByVal blnCheck As Boolean)
        Dim lngTANTO_CD As Long         '担当者コードCHECL用
        Dim blnRtn As Boolean
        ' This value is passed to fnc検索ByMasterGet on both failure paths below.
        Dim intMaster As Integer = -14
        Dim strMsg As String

        ' The error flag starts as True and only subTANTO_OK clears it. Every path that does not
        ' accept a staff member, including the cancel path, leaves it set.
        mblnERR_On = True

        ' When a cancel is pending, validation is skipped entirely, but the display is still
        ' refreshed and the cancel flag is reset at the end.
        If mblnChk_Cancel = False Then
            ' The code is read back from the header control's text and converted to Long
            ' implicitly, which Option Strict Off allows.
            lngTANTO_CD = CntHP.mcntHP_NAME(8)

            gobjTanto.mintKAISYA = gintIni会社
            gobjTanto.mlngCD = lngTANTO_CD
            ' fncTANTO_Check looks the code up for the current company. On success, the object's
            ' password, name and level are read below.
            blnRtn = gobjTanto.fncTANTO_Check
            If blnRtn = True Then
                If blnCheck = False Then
                    Call subTANTO_OK(lngTANTO_CD)
                Else
                    ' A stored password of 0 means none is required. When blnCheck is False, the
                    ' password is never asked for at all.
                    If gobjTanto.mintPassWord = 0 Then
                        Call subTANTO_OK(lngTANTO_CD)
                    Else
                        gobjPassWord.ShowDialog()
                        ' The number typed into the password dialog must equal the stored one.
                        ' Otherwise the entry is rejected and the search is opened instead.
                        If gobjTanto.mintPassWord = gobjPassWord.mintPassWord Then
                            Call subTANTO_OK(lngTANTO_CD)
                        Else
                            '   メッセージの表示
                            strMsg = "パスワードが違います。担当者入力できません"
                            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                            mblnERR_On = True

                            Call fnc検索ByMasterGet(intMaster, Nothing)
                        End If
                    End If
                End If
            Else
                ' Puts the not-registered message into the same slot where subTANTO_OK puts the
                ' staff name.
                CntHP.mcntHP_NAME(9) = gstrMsg担当者未登録

                mblnERR_On = True

                Call fnc検索ByMasterGet(intMaster, Nothing)
            End If
        End If
        CntHP.mcntHP_Disp()

        ' The cancel flag applies to one call only, so it is cleared whatever path was taken.
        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Accepts a staff member. It writes the code and name back to the header, updates the global
    ''' staff code and level, and clears the error flag.
    ''' </summary>
    Private Sub subTANTO_OK(ByVal lngTANTO As Long)
        CntHP.mcntHP_NAME(8) = lngTANTO.ToString
        CntHP.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name

        glngIni担当者 = lngTANTO
        gintIni担当Level = gobjTanto.mintLevel

        mblnERR_On = False
    End Sub

    '---------------------------------------------------------------------------------
    '   関数名  ：fnc実行処理
    '   機能    ：新規登録,変更登録,削除処理をする
    '   引数    ：enmMode
    '   戻り値  ：なし
    '---------------------------------------------------------------------------------
    Private Function fnc実行処理(ByVal enmMode As 処理Mode) As Boolean
        Dim strMsg As String = ""
        Dim strSyoriName As String = ""
        Dim decKOSEI As Decimal
        Dim intFunc As Integer
        Dim udtSyokei As T_取引行
        Dim dr As DialogResult
        mblnDoubleAction = True

        ' A grid with a single row is treated as having no entered detail data, and the run stops
        ' before any check or write.
        If mrsMeisai.RowCount = 1 Then
            strMsg = "データが完全に入力されていません。 処理を中止します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            mrsMeisai.Focus()

            Return False
        End If

        ' When the header key check fails, nothing is shown here; any message comes from
        ' fncCheck_HeddaKeyValue itself.
        If fncCheck_HeddaKeyValue() = False Then
            '前,後ろ票、キー移動用チェック関数。
            Return False
        End If

        '2010.02.26 新規登録時
        If enmMode = 処理Mode.新規 Then
            ' For a new slip, a positive count from fncGetDenpCount means the slip number already
            ' exists, so the insert is refused.
            If 0 < fncGetDenpCount() Then
                strMsg = "既にこの伝票はあります。 新規登録処理を中止します。"
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        ' The confirmation dialog appears only when gblnIni実行chk is set. Otherwise the write goes
        ' ahead without asking.
        If gblnIni実行chk = True Then
            Select Case enmMode
                Case 処理Mode.新規
                    strSyoriName = "　新規登録処理　"
                Case 処理Mode.変更
                    strSyoriName = "　変更登録処理　"
                Case 処理Mode.削除
                    strSyoriName = "　削除処理　"
            End Select
            strMsg = strSyoriName & "を実行してもいよろしいですか？　"

            dr = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If dr = DialogResult.No Then
                Return False
            End If
        End If

        ' The subtotal discount and the total are taken straight from control text through
        ' implicit Decimal conversion, so the text must be numeric.
        decKOSEI = txt小計値引.Text
        intFunc = gintFunc12        '12：消費税
        udtSyokei.dec取引金額 = lblTotal.Text    '取引金額
        udtSyokei.intCredit区分 = 0       'Credit区分
        udtSyokei.intCredit回数 = 0       'Credit回数
        ' The totals are added only after every check and the confirmation have passed. A refused
        ' or cancelled run therefore adds no total lines.
        Call subAdd売上合計_区分0(decKOSEI, True)
        Call subAdd売上合計(intFunc, udtSyokei)

        Return fncDbWrite(enmMode)
    End Function

    Private Function fncDbWrite(ByVal enmMode As 処理Mode) As Boolean
        Dim blnRtn As Boolean
        Dim i As Integer
        Dim strMsg As String = ""
        Dim strDoneMsg As String = ""
        ' Each return path below resets the cursor to Default before leaving.
        Me.Cursor = Cursors.WaitCursor

        CntFP.mcntFPstrMsg = "データの更新中・・・"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()

        ' Only a negative result from fncMake売上Data aborts; zero or a positive value goes on to
        ' the write.
        If 0 > fncMake売上Data() Then
            strMsg = "実行時のデータチェックで失敗しました。 処理を中止します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)
            Me.Cursor = Cursors.Default

            Return False
        End If

        Dim i1 As Integer
        ' Each entry is appended one slot past the current end, with intGYO set to its new index.
        ' For example, if gudtGoukei has 3 elements, the first entry goes to index 3 and the
        ' length becomes 4. gudtGoukei must already be an array, because .Length is read on it.
        For Each data As clsURTZ.ClsURTZ.Data_T In glstData_T28
            i1 = gudtGoukei.Length
            ReDim Preserve gudtGoukei(i1)
            With gudtGoukei(i1)
                .intGYO = i1
                .intDKUBN = data.intDKUBN
                .DecDATA1 = data.DecDATA1
                .DecDATA2 = data.DecDATA2
                .DecDATA3 = data.DecDATA3
                .DecDATA4 = data.DecDATA4
                .DecDATA5 = data.DecDATA5
                .DecDATA6 = data.DecDATA6
                .DecDATA7 = data.DecDATA7
                .DecDATA8 = data.DecDATA8
                .DecDATA9 = data.DecDATA9
                .DecDATA10 = data.DecDATA10
                .DecDATA11 = data.DecDATA11
                .DecDATA12 = data.DecDATA12
                .DecDATA13 = data.DecDATA13
                .strMEMO1 = data.strMEMO1
                .strMEMO2 = data.strMEMO2
            End With
        Next
        ' Copies the staff code, intKYKSO and intUTIME from element 1 to every later element,
        ' including the ones just appended; element 0 is left as it is. With a length of 2 or
        ' less, the loop does not run.
        For i = 2 To (gudtGoukei.Length - 1)
            gudtGoukei(i).lngTANTO = gudtGoukei(1).lngTANTO
            gudtGoukei(i).intKYKSO = gudtGoukei(1).intKYKSO
            gudtGoukei(i).intUTIME = gudtGoukei(1).intUTIME
        Next

        ReDim gobjURTZ.mudtT(gudtGoukei.Length)

        ' Array assignment copies the reference, so mudtT and gudtGoukei are the same array from
        ' here on.
        gobjURTZ.mudtT = gudtGoukei

        With gobjURTZ
            .mintTNMTNO = gintIni端末                            '端末番号
            ' The staff number is converted from the textbox text implicitly.
            .mlngTANTO = txtTanto.Text                          '担当者番号
            .mintKaisya = gintIni会社                           '会社コード
            .mstrPGMID = gstrPGMID                              'プログラムＩＤ

            ' Row count minus 1, matching the rule above that a single row means no data.
            .mintM_udt_Max = mrsMeisai.RowCount - 1             'メインレコード数
            ' Both maxima are last indexes (Length - 1), not counts.
            .mintMB_udt_Max = gobjURTZ.mudtMB.Length - 1        '分類レコード数
            .mintT_udt_Max = gobjURTZ.mudtT.Length - 1          '取引行数
            .mintM_Raed_Max = gintReadMax                       '読込数
        End With

        ' For a mode outside these three, blnRtn stays False, and the failure message is shown.
        Select Case enmMode
            Case 処理Mode.新規
                blnRtn = gobjURTZ.FncURTZ_Insert_Syori()
                strDoneMsg = "伝票番号 :   " & txtDenp.Text & " を新規登録しました。"
            Case 処理Mode.変更
                blnRtn = gobjURTZ.FncURTZ_Update_Syori()
                strDoneMsg = "伝票番号 :   " & txtDenp.Text & " を変更登録しました。"
            Case 処理Mode.削除
                blnRtn = gobjURTZ.FncURTZ_Delete_Syori()
                strDoneMsg = "伝票番号 :   " & txtDenp.Text & " を削除しました。"
        End Select

        If blnRtn = True Then
            CntFP.mcntFPstrMsg = strDoneMsg
            CntFP.cntsubFP_Disp(5)

            ' Quick print happens only when the print group is shown and gintPrintMode is 10 or
            ' more. The units digit separately selects the reports in fncPrint. For example, 11
            ' quick-prints here, and 11 Mod 10 = 1 prints both reports.
            If grpPrint.Visible = True Then
                If 10 <= gintPrintMode Then
                    Call QuickPrint(strDoneMsg)
                End If
            End If

            '   顧客マスタの売掛残を更新
            If gblnKMF売掛残 = True Then
                ' The balance is refreshed only when the option is on and the slip has a customer
                ' number above 0.
                If gobjURTZ.mudtKey.lngKYAKU > 0 Then
                    Dim cls売掛 As New Frm売掛.cls売掛(gobjCommDB.mcnnMate)
                    Dim blnOK As Boolean = False
                    Dim i2 As Integer

                    ' All field flags are cleared first, so that only the 売掛残 flag at index 59 is
                    ' marked for the change.
                    For i2 = 0 To gobjKmf.mbln有効.Length - 1
                        gobjKmf.mbln有効(i2) = False
                    Next

                    gobjKmf.mbln有効(59) = True    '売掛残

                    With gobjKmf.mudtKMF(0)
                        .mintKAISYA = gintIni会社
                        .mlngCCD = gobjURTZ.mudtKey.lngCCD
                        .mintTNMTNO = gintIni端末
                        .mstrPGMID = gstrPGMID

                        ' The balance is recomputed from the mate connection with cls売掛 and
                        ' written into record 0 only.
                        .mdecURIZAN = cls売掛.Get売掛残(gobjURTZ.mudtKey.lngKYAKU, gobjURTZ.mudtKey.lngCCD, 0)
                    End With
                    ' The customer send file is written only if the master change succeeded.
                    ' Either failure shows the same message, but the function still returns True,
                    ' because the slip itself was written.
                    If gobjKmf.fnc顧客_変更() = True Then
                        blnOK = gobjKmf.Fnc送信顧客ファイル処理(1)
                    End If

                    If blnOK = False Then
                        strMsg = "顧客マスター 売掛残の更新に失敗しました。"
                        MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            End If

            '   顧客SUBマスタの売上個数を更新
            If gblnKMFSUB = True And gobjURTZ.mudtKey.lngCCD > 0 And gobjURTZ.mudtKey.intS_DATE <= CInt(Today.ToString("yyyyMMdd")) Then
                If gobjKmfSub.fncUpdateVALUE1(gobjURTZ, enmMode) = False Then
                    strMsg = "顧客SUBマスターの 売上個数の更新に失敗しました。"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Else
            ' The status text is cleared on failure so that no stale progress message remains.
            strMsg = "伝票番号 :   " & txtDenp.Text & " の登録(削除)に失敗しました。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)
        End If

        Me.Cursor = Cursors.Default

        ' The result reflects only the gobjURTZ write; failures of the master updates after it do
        ' not change it.
        Return blnRtn
    End Function

#Region "印刷処理"
#Region "帳票設定処理"
    '-------------------------------------------------------------------------------
    '   印刷文字列設定
    '   引数    ：項目データ(格納するデータ)
    '   戻り値  ：設定済み文字列(印刷ワーク格納文字列)
    '-------------------------------------------------------------------------------
    Private Function fncMake1Line(ByVal udt項目Data As 項目) As String
        ' Builds one comma-joined line. The four numeric fields are zero-padded to 4 digits, the
        ' focus order to 5 digits, and strNewSet is right-aligned to 8 characters. For example,
        ' intLevel 3 gives "0003" and intFocus 12 gives "00012". PadLeft does not shorten a value
        ' that is already longer.
        Dim strOutPutStr As String          '印刷ワーク格納文字列

        strOutPutStr = udt項目Data.strName                                      '項目名
        strOutPutStr = strOutPutStr & "," & Format(udt項目Data.intLevel, "0000")  '項目レベル
        strOutPutStr = strOutPutStr & "," & Format(udt項目Data.intInit, "0000")  '項目初期表示
        strOutPutStr = strOutPutStr & "," & Format(udt項目Data.intIndex, "0000")  '項目インデックス
        strOutPutStr = strOutPutStr & "," & Format(udt項目Data.intTabStop, "0000")  '項目TABSTOP
        strOutPutStr = strOutPutStr & "," & Format(udt項目Data.intFocus, "00000")  '項目フォーカス順
        strOutPutStr = strOutPutStr & "," & udt項目Data.strNewSet.PadLeft(8)       '項目新設
        strOutPutStr = strOutPutStr & "," & udt項目Data.strMemo1 '項目備考1
        strOutPutStr = strOutPutStr & "," & udt項目Data.strMemo2  '項目備考2

        Return strOutPutStr
    End Function

    Private Function fncPrint(ByVal strSQL As String) As Boolean
        Dim intRtn As Integer = -1
        Dim strMsg As String = ""
        Dim dlgResult As DialogResult

        Me.Cursor = Cursors.WaitCursor

        CntFP.mcntFPstrMsg = " 印刷データ収集中・・・"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()
        '前CHECK状態で進捗
        CntFP.mcntFPintPbar(0) = 100       '全体ステータス
        CntFP.mcntFPintPbar(1) = 0          '詳細ステータス

        ' The shared print table is created only once and then reused across calls.
        If gdtbPrint Is Nothing Then
            gdtbPrint = New DataTable
        End If

        ' A return of 0 means no rows and shows a message; a negative value returns False
        ' silently.
        intRtn = gobjURTZ.FncSQL_DataTable_EXEC(strSQL, gdtbPrint)
        Me.Cursor = Cursors.Default

        If intRtn = 0 Then
            strMsg = "印刷する伝票はありません。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        If intRtn < 0 Then
            Return False
        End If

        CntFP.mcntFPintPbar(1) = 30          '詳細ステータス
        CntFP.cntsubFP_Disp(6)

        ' The units digit of gintPrintMode chooses the reports: 0 gives the delivery note only, 1
        ' gives both, and 2 to 9 give the receipt only.
        If 2 > gintPrintMode Mod 10 Then        '納品書を印刷する
            Dim rpt As New rptURTZ()
            rpt.DataSource = gdtbPrint
            rpt.Document.Printer.Landscape = True
            rpt.Run()

            '   印刷プレビュー表示
            frmViewH0501MH.Viewer1.Document = rpt.Document
        End If

        If 0 < gintPrintMode Mod 10 Then        '　領収書を印刷する
            ' SetSNAME_NM changes gdtbPrint only after the delivery report has already been run.
            SetSNAME_NM(gdtbPrint)

            Dim rpt2 As New rptReceipt()
            rpt2.DataSource = gdtbPrint
            rpt2.Document.Printer.Landscape = True
            rpt2.Run()

            '   印刷プレビュー表示
            frmViewH0501MH.Viewer2.Document = rpt2.Document
        End If

        CntFP.mcntFPintPbar(1) = 100          '詳細ステータス
        CntFP.cntsubFP_Disp(6)

        ' Only a Yes result from the preview dialog counts as printed.
        dlgResult = frmViewH0501MH.ShowDialog

        If dlgResult = DialogResult.Yes Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Selects the detail lines (URTZM) of the slips whose total rows (URTZT) match this company,
    ''' terminal, store and inclusive S_DATE range. Those total rows must have DKUBN 0 and DATA13 =
    ''' 1, and neither table may have a delete date. Product, store, customer and staff names come
    ''' through outer joins, so a missing master row gives ' ' or 0 instead of dropping the line.
    ''' </summary>
    Private Function fncMakePrintSQL(ByVal intS_DATE_From As Integer, ByVal intS_DATE_To As Integer) As String
        Dim strSQL As String = ""

        strSQL = strSQL & " SELECT "
        strSQL = strSQL & "   NVL(A.KUBN    ,0 ) AS KUBN    "
        ' KUBN 1 gives 売上; any other value, including NULL, gives 返品.
        strSQL = strSQL & "  ,DECODE(A.KUBN ,1 ,'売上', '返品') AS KUBN_NM "
        strSQL = strSQL & "  ,NVL(A.TENPO   ,0 ) AS TENPO   "
        strSQL = strSQL & "  ,NVL(C.NM   ,' '  ) AS TENPO_NM "
        strSQL = strSQL & "  ,NVL(D.NM   ,' '  ) AS KMF_NM "
        strSQL = strSQL & "  ,NVL(D.SKUBN1  ,0 ) AS SKUBN1 "
        strSQL = strSQL & "  ,NVL(D.SKUBN2  ,0 ) AS SKUBN2 "
        strSQL = strSQL & "  ,NVL(D.SKUBN3  ,0 ) AS SKUBN3 "
        strSQL = strSQL & "  ,NVL(A.DDATE   ,0 ) AS DDATE  "
        strSQL = strSQL & "  ,NVL(A.DENP    ,0 ) AS DENP   "
        strSQL = strSQL & "  ,NVL(A.KYAKU   ,0 ) AS KYAKU  "
        strSQL = strSQL & "  ,NVL(A.GYO     ,0 ) AS GYO    "
        strSQL = strSQL & "  ,NVL(A.TANTO   ,0 ) AS TANTO  "
        strSQL = strSQL & "  ,NVL(E.NM   ,' '  ) AS TANTO_NM "
        strSQL = strSQL & "  ,NVL(A.JAN     ,0 ) AS JAN    "
        strSQL = strSQL & "  ,NVL(B.NM     ,' ') AS JAN_NM   "
        strSQL = strSQL & "  ,NVL(A.KOSU    ,0 ) AS KOSU   "
        ' When TAXKUBN is 0, the URKIN/URKEI columns are used; any other value takes the
        ' URKINS/URKEIS columns.
        strSQL = strSQL & "  ,DECODE(A.TAXKUBN, 0, A.URKIN ,A.URKINS) AS URKIN_N "
        strSQL = strSQL & "  ,DECODE(A.TAXKUBN, 0, A.URKEI, A.URKEIS) AS URKEI_N  "
        strSQL = strSQL & "  ,NVL(A.SKEIANBN ,0 ) AS SKEIANBN "
        strSQL = strSQL & "  ,NVL(A.MIXANBN  ,0 ) AS MIXANBN  "
        '取引連絡表の色名受注と変更する
        strSQL = strSQL & "  ,NVL(A.HINBAN ,' '  ) AS HINBAN "
        ' Both choices are aliased COLOR, so the report binds one column name, but it holds text
        ' in one case and a number in the other. SSIZE below works the same way.
        If gblnColorNameType = True Then
            strSQL = strSQL & "  ,NVL(A.COLOR  ,' '  ) AS COLOR "
        Else
            strSQL = strSQL & "  ,NVL(A.COLONO  ,0  )  AS COLOR "
        End If
        If gblnSizeNameType = True Then
            strSQL = strSQL & "  ,NVL(A.SSIZE  ,' '  ) AS SSIZE "
        Else
            strSQL = strSQL & "  ,NVL(A.SIZENO  ,0  )  AS SSIZE "
        End If
        strSQL = strSQL & "  ,NVL(G.DATA2    ,0 ) AS TKOSU   "
        strSQL = strSQL & "  ,NVL(G.DATA3   ,0 ) AS TURIAGE  "
        strSQL = strSQL & "  ,NVL(G.DATA6   ,0 ) AS S_NEBK  "
        strSQL = strSQL & "  ,NVL(G.DATA10  ,0 ) AS TAX "
        strSQL = strSQL & "  ,NVL(G.MEMO1 , ' ') AS MEMO1 "
        strSQL = strSQL & " FROM URTZM A, SYOHN B, TENPO C, KMF D, TANTO E, URTZT G"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & "      A.S_DATE  = G.S_DATE "
        strSQL = strSQL & "  AND A.KAISYA = G.KAISYA "
        strSQL = strSQL & "  AND A.TENPO  = G.TENPO "
        strSQL = strSQL & "  AND A.REGNO  = G.REGNO"
        strSQL = strSQL & "  AND A.KUBN  = G.KUBN "
        strSQL = strSQL & "  AND A.KYAKU  = G.KYAKU "
        strSQL = strSQL & "  AND A.DDATE  = G.DDATE "
        strSQL = strSQL & "  AND A.DENP  = G.DENP "
        strSQL = strSQL & "  AND A.BGYO = 0 "
        strSQL = strSQL & "  AND A.DELDATE = 0 "

        ' The filter values are concatenated as literals. The store comes through fncCheck_CInt,
        ' so the text box contributes only an integer.
        strSQL = strSQL & "  AND G.KAISYA = " & gintIni会社
        strSQL = strSQL & "  AND G.TNMTNO = " & gintIni端末.ToString
        strSQL = strSQL & "  AND G.S_DATE BETWEEN " & intS_DATE_From.ToString & " AND " & intS_DATE_To.ToString
        strSQL = strSQL & "  AND G.TENPO = " & fncCheck_CInt(txtTenpo.Text)
        strSQL = strSQL & "  AND G.DKUBN = 0 "
        strSQL = strSQL & "  AND G.DATA13 = 1 "
        strSQL = strSQL & "  AND G.DELDATE = 0 "

        strSQL = strSQL & "  AND A.KAISYA = B.KAISYA(+)"
        ' When gintSyohnTenpoLock is 1, product names are looked up in the store-0 rows instead of
        ' the line's own store.
        If gintSyohnTenpoLock = 1 Then
            strSQL = strSQL & "  AND 0 = B.TENPO(+)"
        Else
            strSQL = strSQL & "  AND A.TENPO  = B.TENPO(+)"
        End If
        strSQL = strSQL & "  AND A.JAN    = B.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = C.KAISYA(+)"
        strSQL = strSQL & "  AND A.TENPO = C.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = D.KAISYA(+)"
        strSQL = strSQL & "  AND A.CCD = D.CCD(+)"
        strSQL = strSQL & "  AND A.KAISYA = E.KAISYA(+)"
        strSQL = strSQL & "  AND A.TANTO = E.CD(+)"
        strSQL = strSQL & " ORDER BY A.KUBN, A.TENPO, A.KYAKU, A.DDATE, A.DENP, A.GYO "

        Return strSQL
    End Function
    ''' <summary>
    ''' Marks the slips in the same date range as printed through Update_DENPR. It overwrites
    ''' gobjURTZ.mudtKey.intTENPO with the entered store, which fncMakeNowSQL also reads.
    ''' </summary>
    Private Function fncUpdatePrintFlg(ByVal intS_DATE_From As Integer, ByVal intS_DATE_To As Integer) As Boolean
        CntFP.mcntFPstrMsg = " 印刷済フラグ更新中・・・"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()

        With gobjURTZ
            .mintKaisya = gintIni会社
            .mstrPGMID = gstrPGMID
            .mudtKey.intTENPO = fncCheck_CInt(txtTenpo.Text)
        End With

        Return gobjURTZ.Update_DENPR(intS_DATE_From, intS_DATE_To)
    End Function

#End Region

#Region "きらり印字用"

    '---------------------------------------------------------------------------------
    '   関数名  ：fncMakeNowSQL
    '   機能    ：
    '   引数    ：区分(新規,変更,削除)
    '   戻り値  ：SQL文
    '---------------------------------------------------------------------------------
    Private Function fncMakeNowSQL(ByVal intKUBN As Integer) As String
        ' Same selection as fncMakePrintSQL, plus BUMON. It fetches one slip by the key held in
        ' gobjURTZ.mudtKey and the given KUBN, so that key must be set before the call. Unlike the
        ' range query, it does not filter on terminal or DATA13.
        Dim strSQL As String = ""

        strSQL = strSQL & " SELECT "
        strSQL = strSQL & "   NVL(A.KUBN    ,0 ) AS KUBN    "
        strSQL = strSQL & "  ,DECODE(A.KUBN ,1 ,'売上', '返品') AS KUBN_NM "
        strSQL = strSQL & "  ,NVL(A.TENPO   ,0 ) AS TENPO   "
        strSQL = strSQL & "  ,NVL(C.NM   ,' '  ) AS TENPO_NM "
        strSQL = strSQL & "  ,NVL(D.NM   ,' '  ) AS KMF_NM "
        strSQL = strSQL & "  ,NVL(D.SKUBN1  ,0 ) AS SKUBN1 "
        strSQL = strSQL & "  ,NVL(D.SKUBN2  ,0 ) AS SKUBN2 "
        strSQL = strSQL & "  ,NVL(D.SKUBN3  ,0 ) AS SKUBN3 "
        strSQL = strSQL & "  ,NVL(A.DDATE   ,0 ) AS DDATE  "
        strSQL = strSQL & "  ,NVL(A.DENP    ,0 ) AS DENP   "
        strSQL = strSQL & "  ,NVL(A.KYAKU   ,0 ) AS KYAKU  "
        strSQL = strSQL & "  ,NVL(A.GYO     ,0 ) AS GYO    "
        strSQL = strSQL & "  ,NVL(A.TANTO   ,0 ) AS TANTO  "
        strSQL = strSQL & "  ,NVL(E.NM   ,' '  ) AS TANTO_NM "
        strSQL = strSQL & "  ,NVL(A.JAN     ,0 ) AS JAN    "
        strSQL = strSQL & "  ,NVL(A.BUMON   ,0 ) AS BUMON  "
        strSQL = strSQL & "  ,NVL(B.NM     ,' ') AS JAN_NM   "
        strSQL = strSQL & "  ,NVL(A.KOSU    ,0 ) AS KOSU   "
        strSQL = strSQL & "  ,DECODE(A.TAXKUBN, 0, A.URKIN ,A.URKINS) AS URKIN_N "
        strSQL = strSQL & "  ,DECODE(A.TAXKUBN, 0, A.URKEI, A.URKEIS) AS URKEI_N  "
        '取引連絡表の色名受注と変更する
        strSQL = strSQL & "  ,NVL(A.SKEIANBN ,0 ) AS SKEIANBN "
        strSQL = strSQL & "  ,NVL(A.MIXANBN  ,0 ) AS MIXANBN  "
        strSQL = strSQL & "  ,NVL(A.HINBAN ,' '  ) AS HINBAN "
        If gblnColorNameType = True Then
            strSQL = strSQL & "  ,NVL(A.COLOR  ,' '  ) AS COLOR "
        Else
            strSQL = strSQL & "  ,NVL(A.COLONO  ,0  )  AS COLOR "
        End If
        If gblnSizeNameType = True Then
            strSQL = strSQL & "  ,NVL(A.SSIZE  ,' '  ) AS SSIZE "
        Else
            strSQL = strSQL & "  ,NVL(A.SIZENO  ,0  )  AS SSIZE "
        End If
        strSQL = strSQL & "  ,NVL(G.DATA2    ,0 ) AS TKOSU   "
        strSQL = strSQL & "  ,NVL(G.DATA3   ,0 ) AS TURIAGE  "
        strSQL = strSQL & "  ,NVL(G.DATA6   ,0 ) AS S_NEBK  "
        strSQL = strSQL & "  ,NVL(G.DATA10  ,0 ) AS TAX "
        strSQL = strSQL & "  ,NVL(G.MEMO1 , ' ') AS MEMO1 "
        strSQL = strSQL & " FROM URTZM A, SYOHN B, TENPO C, KMF D, TANTO E, URTZT G"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & "      A.KAISYA  = G.KAISYA "
        strSQL = strSQL & "  AND A.S_DATE  = G.S_DATE "
        strSQL = strSQL & "  AND A.TENPO  = G.TENPO "
        strSQL = strSQL & "  AND A.REGNO  = G.REGNO"
        strSQL = strSQL & "  AND A.KUBN  = G.KUBN "
        strSQL = strSQL & "  AND A.KYAKU  = G.KYAKU "
        strSQL = strSQL & "  AND A.DDATE  = G.DDATE "
        strSQL = strSQL & "  AND A.DENP  = G.DENP "
        strSQL = strSQL & "  AND A.BGYO = 0 "
        strSQL = strSQL & "  AND A.DELDATE = 0 "

        strSQL = strSQL & "  AND G.KAISYA = " & gintIni会社
        With gobjURTZ
            strSQL = strSQL & "  AND G.KUBN   = " & intKUBN.ToString
            ' The key fields are converted to text implicitly during concatenation.
            strSQL = strSQL & "  AND G.S_DATE   = " & .mudtKey.intS_DATE
            strSQL = strSQL & "  AND G.TENPO   = " & .mudtKey.intTENPO
            strSQL = strSQL & "  AND G.DDATE   = " & .mudtKey.intDDATE
            strSQL = strSQL & "  AND G.DENP   = " & .mudtKey.intDENP
        End With
        strSQL = strSQL & "  AND G.DKUBN = 0 "
        strSQL = strSQL & "  AND G.DELDATE = 0 "

        strSQL = strSQL & "  AND A.KAISYA = B.KAISYA(+)"
        If gintSyohnTenpoLock = 1 Then
            strSQL = strSQL & "  AND 0 = B.TENPO(+)"
        Else
            strSQL = strSQL & "  AND A.TENPO  = B.TENPO(+)"
        End If
        strSQL = strSQL & "  AND A.JAN    = B.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = C.KAISYA(+)"
        strSQL = strSQL & "  AND A.TENPO = C.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = D.KAISYA(+)"
        strSQL = strSQL & "  AND A.CCD = D.CCD(+)"
        strSQL = strSQL & "  AND A.KAISYA = E.KAISYA(+)"
        strSQL = strSQL & "  AND A.TANTO = E.CD(+)"
        strSQL = strSQL & " ORDER BY A.KUBN, A.TENPO, A.KYAKU, A.DDATE, A.DENP, A.GYO "

        Return strSQL

    End Function


#End Region

#End Region

End Class
