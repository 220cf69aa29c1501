' Holds the process-wide state of program H0501MH: settings copied from the shared common object's
' XML initial settings, master-table access objects and lookup forms, screen and mode tables, and
' flags read from the system table and the other-name master. fncStartMain runs first and copies
' the settings. gobjCommDB starts as Nothing, so it must hold an instance before that call.
' fncInitDB then makes sure the connection is open and hands it and the common object to every
' master object and form. It reads the lock date, line limit and each parameter row, and returns
' an empty string on success or a message. subAdd売上合計 grows the totals array, and the rounding
' helpers serve amount calculations.
Option Explicit On

Imports clsURTZ.ClsURTZ
Imports clsCommDB
Imports clsTANTO
Imports clsTENPO
Imports clsSYOHN
Imports clsSIIRE
Imports clsBUMON
Imports clsSETMF
Imports clsTAXMF
Imports clsSYSTM
Imports clsKMF
Imports clsKMFSUB
Imports clsSNAME
Imports clsURTZ

Imports frmMASTER_GET
Imports cls共通
Imports frmSK_DENP_GET
Imports FrmMT2_SYOHN_GET

Module modH0501MH

#Region "Module変数"

    Public gstrPGMID As String = "H0501MH" 'ﾌﾟﾛｸﾞﾗﾑＩＤ

    Public gobjTOKBI As Object

    ''' <summary>
    ''' Filled only by fncStartMain from gobjCommDB.Xml初期設定; until that call succeeds they hold 0,
    ''' False or Nothing (the printer name holds an empty string).
    ''' </summary>
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Int64
    Public gintIni複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String

    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gintIni週開始曜日 As Integer
    Public gstrIniプリンター As String = ""
    Public gintIni合計検証 As Integer
    Public gintIni複数実行 As Integer
    Public gintIni履歴実行 As Integer
    Public gintIniMATE As Integer
    Public gintIni発仕分配 As Integer
    Public gintIni伝票変更Pass As Integer
    Public gintIni伝票削除Pass As Integer
    Public gintIni下代表示 As Integer

    Public gstrAPL_PATH As String '/* Bat起動の為、共通関数の物を使用していない
    ''' <summary>
    ''' Set in fncInitDB from pfcGetSysdate, so they record when the database setup ran, not when
    ''' the process started.
    ''' </summary>
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer

    ''' <summary>
    ''' Rounding modes read by fncInitDB from other-name sub keys 393 and 304; both stay 0 when the
    ''' row is missing.
    ''' </summary>
    Public gintHasu_B As Integer
    Public gintHasu_U As Integer

    Public glngMrsJAN As Long
    ''' <summary>
    ''' gintLockDate is the system table's URILOCK value as yyyyMMdd; gintLockDateEnd is the month
    ''' end of the day after it, also yyyyMMdd.
    ''' </summary>
    Public gintLockDate As Integer
    Public gintLockDateEnd As Integer

#End Region

#Region "定数"

    ''' <summary>
    ''' Upper bound of gudt項目Data, so that array has indexes 0 to 10 and every KeyCtrl value can
    ''' index it directly.
    ''' </summary>
    Public Const C_MAX_項目 As Integer = 10
    Public Const C_MAX_Fkey As Integer = 24
    ''' <summary>
    ''' Default line limit; fncInitDB replaces gintMaxGYO with the system table's URDENGYO only when
    ''' that value is above zero.
    ''' </summary>
    Public Const C_MAX_GYO As Integer = 100
    Public Const C_SIZE_INIT As Integer = 5
    Public Const C_本部店舗 As Integer = 99999

    Public Const F終了 As Integer = 1
    Public Const F中止 As Integer = 3
    Public Const F会計 As Integer = 5
    Public Const F新規 As Integer = 6
    Public Const F変更 As Integer = 7
    Public Const F削除 As Integer = 8
    Public Const F印刷 As Integer = 9
    Public Const F検索 As Integer = 11
    Public Const F実行 As Integer = 12
    Public Const F担当 As Integer = 13
    Public Const F印刷ｸﾘｱ As Integer = 15
    Public Const F設定 As Integer = 17
    Public Const F商品履歴 As Integer = 19
    Public Const F顧客履歴 As Integer = 20

#End Region

#Region "列挙体"

    ''' <summary>
    ''' Numbers the header input controls 1 to 10, matching C_MAX_項目.
    ''' </summary>
    Public Enum KeyCtrl
        区分 = 1
        納品書印刷 = 2
        店舗 = 3
        顧客 = 4
        客層 = 5
        担当者 = 6
        備考 = 7
        レジ番号 = 8
        売上日付 = 9
        伝票番号 = 10
    End Enum

    Public Enum 処理Mode
        新規
        変更
        削除
    End Enum


    ''' <summary>
    ''' Current processing mode; starts as 新規 until code elsewhere changes it.
    ''' </summary>
    Public genmMode As 処理Mode = 処理Mode.新規
    Public gblnFlgGuidMsg残す As Boolean = False

    ''' <summary>
    ''' Input to subAdd売上合計, which stores the amount in DecDATA1 and the credit kind and count in
    ''' DecDATA3 and DecDATA4; the change and no-change amounts are not read anywhere in this
    ''' module.
    ''' </summary>
    Public Structure T_取引行
        Dim dec取引金額 As Decimal
        Dim dec釣銭 As Decimal
        Dim intCredit区分 As Integer
        Dim intCredit回数 As Integer
        Dim dec釣無し金額 As Decimal
    End Structure

#End Region

#Region "モジュール変数(画面管理）"

    Public Structure 項目
        Dim strName As String
        Dim intLevel As Integer
        Dim intInit As Integer
        Dim intIndex As Integer
        Dim intTabStop As Integer
        Dim intFocus As Integer
        Dim strNewSet As String
        Dim strMemo1 As String
        Dim strMemo2 As String
    End Structure


    ''' <summary>
    ''' One entry per screen item; index 0 exists but is outside the KeyCtrl range.
    ''' </summary>
    Public gudt項目Data(C_MAX_項目) As 項目

#End Region


#Region "パラメータマスタ"

    ''' <summary>
    ''' These defaults hold only until fncInitDB runs; each is reset and then overwritten when its
    ''' parameter row is found.
    ''' </summary>
    Public gintSyohnTenpoLock As Integer = 0
    ''' <summary>
    ''' Label paired with gintFunc12; fncInitDB always sets the two together so the text matches the
    ''' stored mode.
    ''' </summary>
    Public gstrFunc12Nm As String = "全現金"
    Public gintMaxGYO As Integer = C_MAX_GYO
    Public gint小計値引区分 As Integer = 0
    Public gintKYAKU_Label_CD As Integer = 0
    Public gint値引端数処理 As Integer = 0
    Public gintRound原価 As Integer = 0
    Public gintRound売価 As Integer = 0
    Public gblnBumonIsCode As Boolean = False
    Public gblnPrintCompany As Boolean = False
    Public gblnPrintMemo As Boolean = False
    Public gblnKMF売掛残 As Boolean = False
    Public gblnKMFSUB As Boolean = False

#End Region

#Region "起動時取得DB"

    ''' <summary>
    ''' Must be assigned before fncStartMain, because fncStartMain sets its path and calls pfc共通開始
    ''' without checking for Nothing.
    ''' </summary>
    Public gobjCommDB As mclsCommDB = Nothing

    ''' <summary>
    ''' Created with the module but not usable against the database until fncInitDB gives them the
    ''' shared connection and common object.
    ''' </summary>
    Public gobjTanto As New clsTANTO.mclsTANTO          '担当者マスタ
    Public gobjTenpo As New clsTENPO.mclsTENPO          '店舗マスタ
    Public gobjSYOHN As New clsSYOHN.mclsSYOHN          '商品マスタ
    Public gobjSiire As New clsSIIRE.mclsSIIRE          '仕入先マスタ
    Public gobjBumon As New clsBUMON.mclsBUMON          '部門マスタ
    Public gobjSETMF As New clsSETMF.mclsSETMF          '設定マスタ
    Public gobjTaxmf As New clsTAXMF.mclsTAXMF          '消費税率マスタ
    Public gobjSystem As New clsSYSTM.mclsSYSTM         'システムテーブル
    Public gobjKmf As New clsKMF.mclsKMF                '顧客マスタ
    Public gobjKmfSub As New clsKMFSUB.mclsKMFSUB       '顧客マスタ(サブ)
    Public gobjSName As New clsSNAME.mclsSNAME          'その他名マスタ
    Public gobjURTZ As New clsURTZ.ClsURTZ              '売上見積売上DB共通クラス
    Public gFrmMs_Get As New frmMASTER_GET.mfrmMASTER_GET
    Public gobjPassWord As New mFrmPassWord

    Public gobj共通TAX As New mclsTAX                   '消費税計算関数クラス
    Public gobj共通JAN As New mClsＪＡＮ管理            'JAN管理クラス
    Public gobj共通4Out5in As New mcls4Out5in           '四捨五入クラス

    Public mobjDENP_Get As New frmSK_DENP_GET.mFrmSK_DENP_GET
    Public gFrmSyohn_Get As New FrmMT2_SYOHN_GET.mFrmMT2_SYOHN_GET

    Public gdtbPrint As DataTable = Nothing             '商品名の修正時の問題対応する為に

#End Region

#Region "色管理"

    '----処理ボタン色管理----
    Public gcolF会計 As System.Drawing.Color = System.Drawing.Color.Black
    Public gcolF新規 As System.Drawing.Color = System.Drawing.Color.Blue
    Public gcolF変更 As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 130, 0)
    Public gcolF削除 As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 0, 130)
    Public gcolF印字 As System.Drawing.Color = System.Drawing.Color.FromArgb(0, 130, 255)
    Public gcolB会計 As System.Drawing.Color = System.Drawing.Color.FromArgb(235, 235, 235)
    Public gcolB新規 As System.Drawing.Color = System.Drawing.Color.LightCyan
    Public gcolB変更 As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 255, 190)
    Public gcolB削除 As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 190, 255)
    Public gcolB印字 As System.Drawing.Color = System.Drawing.Color.FromArgb(190, 255, 255)

    Public gstrフリー処理 As String = ""
    Public gstr新規処理 As String = "[ 新規処理 ]"
    Public gstr変更処理 As String = "[ 変更処理 ]"
    Public gstr削除処理 As String = "[ 削除処理 ]"
    Public gstr印字処理 As String = "[ 印字処理 ]"

#End Region

#Region "動的DB"

    ''' <summary>
    ''' Detail and totals rows of the current slip; subAdd売上合計 extends gudtGoukei in place.
    ''' </summary>
    Public gudtMeisai() As clsURTZ.ClsURTZ.Data_M
    Public gudtGoukei() As clsURTZ.ClsURTZ.Data_T

    Public glstData_T28 As New List(Of clsURTZ.ClsURTZ.Data_T)

#End Region

#Region "汎用"

    Public gdec割引率Old() As Decimal '前回分
    Public gintReadMax As Integer ''初期読込行数
    Public gint端数処理 As Integer

    Public gblnColorNameType As Boolean
    Public gblnSizeNameType As Boolean

    ''' <summary>
    ''' Read from sub key 179 (VALUE2); defaults to True when the row is missing.
    ''' </summary>
    Public gblnEnableLockDate_DDate As Boolean = True
    Public gintCheckDDATE As Integer = 0
    Public gintPrintMode As Integer = 0

    ''' <summary>
    ''' After fncInitDB this is always 1, 2 or 3, because any other stored value is folded to 1.
    ''' </summary>
    Public gintFunc12 As Integer = 0

    ''' <summary>
    ''' Display-order settings read from sub keys 101 to 114 and passed to gFrmMs_Get; 0 when a row
    ''' is missing.
    ''' </summary>
    Public gintDispSort_03 As Integer = 0           '枝番号
    Public gintDispSort_07 As Integer = 0           'サイズ
    Public gintDispSort_06 As Integer = 0           '色
    Public gintDispSort_05 As Integer = 0           'コメント

#If NNCrelease Then
    ''' <summary>
    ''' Both build variants load this from sub key 105, so only the meaning shown on screen changes
    ''' with NNCrelease.
    ''' </summary>
    Public gintDispSort_08 As Integer = 0           '標準掛率
#Else
    Public gintDispSort_08 As Integer = 0           '関連コード
#End If
    Public gintDispSort_09 As Integer = 0           '数量
    Public gintDispSort_14 As Integer = 0           '単位名
    Public gintDispSort_22 As Integer = 0           '売単価(税込)
#If NNCrelease Then
    Public gintDispSort_23 As Integer = 0           'モック
#Else
    Public gintDispSort_23 As Integer = 0           '請求対象
#End If
    Public gintDispSort_1308 As Integer = 0         '仕入先1名
    Public gintDispSort_1306 As Integer = 0         '仕入日付
    Public gintDispSort_1303 As Integer = 0         '仕入数量
    Public gintDispSort_10 As Integer = 0           '掛率
    Public gintDispSort_04 As Integer = 0           '納品済

#End Region

#Region "Function"

    ''' <summary>
    ''' Returns False after showing a message when common start-up fails; otherwise copies every XML
    ''' setting into the module fields and returns True. It must precede fncInitDB, which relies on
    ''' gintIni会社.
    ''' </summary>
    Public Function fncStartMain() As Boolean

        Dim strMsg As String = ""

        ''パス名取得
        gstrAPL_PATH = System.Windows.Forms.Application.StartupPath

        ''共通クラスにパスを渡す
        gobjCommDB.mstrPATH = gstrAPL_PATH

        ' On failure none of the setting fields are copied, so they keep their initial values.
        If Not gobjCommDB.pfc共通開始(Nothing) Then

            strMsg = "プログラム開始できませんでした。強制終了いたします。"
            System.Windows.Forms.MessageBox.Show(strMsg, "確認", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)

            Return False

        Else
            ''共通クラスの値を本クラスに保存
            gintIni会社 = gobjCommDB.Xml初期設定.Xml会社
            gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗
            gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
            gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
            gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
            glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
            gintIni複数起動 = gobjCommDB.Xml初期設定.Xml複数起動
            gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
            gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
            gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
            gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
            gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
            gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
            gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
            gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
            gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
            gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
            gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG

            gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
            gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
            gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
            gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
            gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
            gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
            gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
            gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗
            gintIni週開始曜日 = gobjCommDB.Xml初期設定.Xml週開始曜日
            gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター
            gintIni合計検証 = gobjCommDB.Xml初期設定.Xml合計検証
            gintIni複数実行 = gobjCommDB.Xml初期設定.Xml複数実行
            gintIni履歴実行 = gobjCommDB.Xml初期設定.Xml履歴実行
            gintIniMATE = gobjCommDB.Xml初期設定.XmlMATE
            gintIni発仕分配 = gobjCommDB.Xml初期設定.Xml発仕分配
            gintIni伝票変更Pass = gobjCommDB.Xml初期設定.Xml伝票変更Pass
            gintIni伝票削除Pass = gobjCommDB.Xml初期設定.Xml伝票削除Pass
            gintIni下代表示 = gobjCommDB.Xml初期設定.Xml下代表示

            Return True

        End If

    End Function

    ''' <summary>
    ''' Returns an empty string on success; on a failed connection or a missing system row it
    ''' returns a message and stops, leaving the later parameter fields at their previous values.
    ''' </summary>
    Public Function fncInitDB() As String

        ' Only a Closed connection is reopened; any other state is used as it is.
        If gobjCommDB.mcnnMate.State = ConnectionState.Closed Then

            If Not gobjCommDB.pfcDBOpen() Then
                Return "データベースに接続できませんでした。強制終了いたします。"
            End If

        End If

        ' Every master object and lookup form receives the same connection object, so all of them
        ' share one database session.
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate            '店舗マスタ
        gobjSYOHN.mcnnMate = gobjCommDB.mcnnMate            '商品マスタ
        gobjSiire.mcnnMate = gobjCommDB.mcnnMate            '仕入先マスタ
        gobjBumon.mcnnMate = gobjCommDB.mcnnMate            '部門マスタ
        gobjSETMF.mcnnMate = gobjCommDB.mcnnMate            '設定マスタ
        gobjTaxmf.mcnnMate = gobjCommDB.mcnnMate            '消費税率マスタ
        gobjSystem.mcnnMate = gobjCommDB.mcnnMate           'システムテーブル
        gobjKmf.mcnnMate = gobjCommDB.mcnnMate              '顧客マスタ
        gobjSName.mcnnMate = gobjCommDB.mcnnMate            'その他名マスタ
        gobjURTZ.mcnnMate = gobjCommDB.mcnnMate             '売上見積売上DB共通クラス
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate
        mobjDENP_Get.mcnnMate = gobjCommDB.mcnnMate
        gFrmSyohn_Get.mcnnMate = gobjCommDB.mcnnMate

        gobjTanto.mobjcommDB = gobjCommDB
        gobjTenpo.mobjcommDB = gobjCommDB                   '店舗マスタ
        gobjSYOHN.mobjcommDB = gobjCommDB                   '商品マスタ
        gobjSiire.mobjcommDB = gobjCommDB                   '仕入先マスタ
        gobjBumon.mobjcommDB = gobjCommDB                   '部門マスタ
        gobjSETMF.mobjcommDB = gobjCommDB                   '設定マスタ
        gobjTaxmf.mobjcommDB = gobjCommDB                   '消費税率マスタ
        gobjSystem.mobjcommDB = gobjCommDB                  'システムテーブル
        gobjKmf.mobjcommDB = gobjCommDB                     '顧客マスタ
        gobjKmfSub.mobjcommDB = gobjCommDB                  '顧客マスタ(SUB)
        gobjSName.mobjcommDB = gobjCommDB                   'その他名マスタ
        gobjURTZ.mobjcommDB = gobjCommDB                    '売上見積売上DB共通クラス
        gFrmMs_Get.mobjCmn = gobjCommDB
        mobjDENP_Get.gobjCommDB = gobjCommDB
        gFrmSyohn_Get.mobjCmn = gobjCommDB

        ' pfcGetSysdate must run first because it fills mintSYSDATE and mintSYSDATE_Time, which
        ' are copied just after.
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time


        With gobjSystem

            'システムテーブルを抜く
            .subシステム_Clear_All()

            .mudtSYSTM(0).mintKAISYA = gintIni会社

            If .fncシステム_get() Then
                gintLockDate = .mudtSYSTM(0).mintURILOCK
                Dim strWork As String
                ' The integer lock date becomes a string, and the Substring calls need it to be
                ' eight digits in yyyyMMdd form.
                strWork = gintLockDate
                strWork = strWork.Substring(0, 4) & "/" & strWork.Substring(4, 2) & "/" & strWork.Substring(6, 2)
                Dim dtLockDate As Date = DateTime.Parse(strWork)
                Dim dtNextDay As Date = dtLockDate.AddDays(1)

                ' Taking the next day's month makes a lock on a month's last day give the end of
                ' the following month, while a lock on any earlier day gives the end of the same
                ' month.
                Dim dtMonthStart As New Date(dtNextDay.Year, dtNextDay.Month, 1)
                Dim dtNextMonthStart As Date = dtMonthStart.AddMonths(1)
                Dim dtMonthEnd As Date = dtNextMonthStart.AddDays(-1)
                ' Format yields a yyyyMMdd string, which is converted back to an integer on
                ' assignment.
                gintLockDateEnd = Format(dtMonthEnd, "yyyyMMdd")       ''対象月の末日

                gint端数処理 = .mudtSYSTM(0).mintHASU
                gintMaxGYO = C_MAX_GYO

                ' A zero or negative line count keeps the default of 100.
                If 0 < .mudtSYSTM(0).mintURDENGYO Then
                    gintMaxGYO = .mudtSYSTM(0).mintURDENGYO
                End If

            Else
                Return "システムパラメータの取得に失敗しました。強制終了いたします。"
            End If

        End With

        With gobjSName
            ' Each parameter lookup sets company, main key 999 and a sub key in row 0, then calls
            ' fncその他名_get; the target field is reset first, so a missing row leaves the default.
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 40

            gintSyohnTenpoLock = 0

            If gobjSName.fncその他名_get = True Then
                gintSyohnTenpoLock = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' Passed on even when the lookup failed, in which case the product master gets 0.
            gobjSYOHN.mintSyohnTenpoLock = gintSyohnTenpoLock

            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 42

            gintPrintMode = 0

            If gobjSName.fncその他名_get = True Then
                gintPrintMode = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 44

            gintFunc12 = 0

            If gobjSName.fncその他名_get = True Then
                gintFunc12 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' A stored 0 and any unknown value both become 1, "全現金"; for example 5 gives 1.
            Select Case gintFunc12
                Case 0, 1
                    gstrFunc12Nm = "全現金"
                    gintFunc12 = 1
                Case 2
                    gstrFunc12Nm = "ｸﾚｼﾞｯﾄ"
                    gintFunc12 = 2
                Case 3
                    gstrFunc12Nm = "全売掛"
                    gintFunc12 = 3
                Case Else
                    gstrFunc12Nm = "全現金"
                    gintFunc12 = 1
            End Select


            '仕入先マスタで[色]名称管理
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 49

            gblnColorNameType = False

            ' VB's And evaluates both sides, so VALUE1 is compared even when the lookup fails; the
            ' flag becomes True only when the row is found and VALUE1 is above zero.
            If .fncその他名_get = True And 0 < .mudtSNAME(0).mdecVALUE1 Then
                gblnColorNameType = True
            End If

            'サイズの名称管理
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 50

            gblnSizeNameType = False

            If .fncその他名_get = True And 0 < .mudtSNAME(0).mdecVALUE1 Then
                gblnSizeNameType = True
            End If

            '客層でどのマスタを見るか
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 63

            gintKYAKU_Label_CD = 0

            If gobjSName.fncその他名_get = True Then
                gintKYAKU_Label_CD = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            '値引時の端数処理
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 65

            gint値引端数処理 = 0

            If gobjSName.fncその他名_get = True Then
                gint値引端数処理 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ''締日のチェック方法
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 179
            gblnEnableLockDate_DDate = True
            If gobjSName.fncその他名_get Then
                ' Any nonzero VALUE2 converts to True, and zero to False.
                gblnEnableLockDate_DDate = Convert.ToBoolean(.mudtSNAME(0).mdecVALUE2)
            End If
            gintRound原価 = 0
            gintRound売価 = 0
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 304
            ' Sub key 304 holds both rounding modes: VALUE1 for cost and VALUE2 for selling price.
            If gobjSName.fncその他名_get Then
                gintRound原価 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                gintRound売価 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE2)
            End If
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 242
            gblnBumonIsCode = False
            If gobjSName.fncその他名_get = True And 0 < .mudtSNAME(0).mdecVALUE1 Then
                gblnBumonIsCode = True
            End If
            gblnPrintCompany = False
            gblnPrintMemo = False
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 255
            If gobjSName.fncその他名_get = True Then
                gblnPrintCompany = Convert.ToBoolean(.mudtSNAME(0).mdecVALUE1)
                gblnPrintMemo = Convert.ToBoolean(.mudtSNAME(0).mdecVALUE2)
            End If

            gblnKMF売掛残 = False
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 253
            ' Unlike the flags above, this one needs VALUE2 to equal exactly 1; 2 leaves it False.
            If gobjSName.fncその他名_get = True And .mudtSNAME(0).mdecVALUE2 = 1 Then
                gblnKMF売掛残 = True
            End If

            gblnKMFSUB = False
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 254
            If gobjSName.fncその他名_get = True And .mudtSNAME(0).mdecVALUE2 = 1 Then
                gblnKMFSUB = True
            End If


            ' Reset so that a missing row below leaves 0 rather than a value from an earlier call.
            gintDispSort_03 = 0
            gintDispSort_07 = 0
            gintDispSort_06 = 0
            gintDispSort_05 = 0
            gintDispSort_08 = 0
            gintDispSort_09 = 0
            gintDispSort_14 = 0
            gintDispSort_22 = 0
            gintDispSort_23 = 0
            gintDispSort_1308 = 0
            gintDispSort_1306 = 0
            gintDispSort_1303 = 0
            gintDispSort_10 = 0
            gintDispSort_04 = 0


            ' Company and main key stay in row 0 from the previous lookup, so only the sub key
            ' changes between these reads.
            With gobjSName
                .mudtSNAME(0).mintKAISYA = gintIni会社
                .mudtSNAME(0).mintMAIN = 999
                .mudtSNAME(0).mlngSUB = 101 '枝番号
                If .fncその他名_get = True Then
                    gintDispSort_03 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
                .mudtSNAME(0).mlngSUB = 102 'サイズ
                If .fncその他名_get = True Then
                    gintDispSort_07 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
                .mudtSNAME(0).mlngSUB = 103 '色
                If .fncその他名_get = True Then
                    gintDispSort_06 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
                .mudtSNAME(0).mlngSUB = 104 'コメント
                If .fncその他名_get = True Then
                    gintDispSort_05 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
                .mudtSNAME(0).mlngSUB = 105 '標準掛率
                If .fncその他名_get = True Then
                    gintDispSort_08 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
                .mudtSNAME(0).mlngSUB = 106 '数量
                If .fncその他名_get = True Then
                    gintDispSort_09 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
                .mudtSNAME(0).mlngSUB = 107 '単位名
                If .fncその他名_get = True Then
                    gintDispSort_14 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
                .mudtSNAME(0).mlngSUB = 108 '売単価(税込)
                If .fncその他名_get = True Then
                    gintDispSort_22 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
                .mudtSNAME(0).mlngSUB = 109 'モック請求対象
                If .fncその他名_get = True Then
                    gintDispSort_23 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If

                .mudtSNAME(0).mlngSUB = 110 '仕入先1名
                If .fncその他名_get = True Then
                    gintDispSort_1308 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
                .mudtSNAME(0).mlngSUB = 111 '仕入日付
                If .fncその他名_get = True Then
                    gintDispSort_1306 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
                .mudtSNAME(0).mlngSUB = 112 '仕入数量
                If .fncその他名_get = True Then
                    gintDispSort_1303 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If

                .mudtSNAME(0).mlngSUB = 113 '掛率
                If .fncその他名_get = True Then
                    gintDispSort_10 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
                .mudtSNAME(0).mlngSUB = 114 '納品済
                If .fncその他名_get = True Then
                    gintDispSort_04 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If

            End With

            gintHasu_B = 0
            With gobjSName
                .mudtSNAME(0).mintKAISYA = gintIni会社
                .mudtSNAME(0).mintMAIN = 999
                .mudtSNAME(0).mlngSUB = 393       ''　発注端数処理
                If .fncその他名_get = True Then
                    gintHasu_B = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
            End With
            gintHasu_U = 0
            With gobjSName
                .mudtSNAME(0).mintKAISYA = gintIni会社
                .mudtSNAME(0).mintMAIN = 999
                ' Same sub key as the cost and price rounding read earlier, so when the row exists
                ' gintHasu_U equals gintRound原価.
                .mudtSNAME(0).mlngSUB = 304       ''　売上明細端数処理
                If .fncその他名_get = True Then
                    gintHasu_U = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
                End If
            End With
        End With

        With gFrmMs_Get
            ' Dots are stripped and the digits read as one integer; with four single-digit parts
            ' the first must be 2 or more to reach 2000. Forms below that do not receive the sort
            ' settings.
            If CInt(Replace(gFrmMs_Get.ProductVersion, ".", "")) >= 2000 Then
                .intDispSort_03 = gintDispSort_03
                .intDispSort_07 = gintDispSort_07
                .intDispSort_06 = gintDispSort_06
                .intDispSort_05 = gintDispSort_05
                .intDispSort_08 = gintDispSort_08
                .intDispSort_09 = gintDispSort_09
                .intDispSort_14 = gintDispSort_14
                .intDispSort_22 = gintDispSort_22
                .intDispSort_23 = gintDispSort_23
                .intDispSort_1308 = gintDispSort_1308
                .intDispSort_1306 = gintDispSort_1306
                .intDispSort_1303 = gintDispSort_1303
                .intDispSort_10 = gintDispSort_10
                .intDispSort_04 = gintDispSort_04
            End If
        End With

        ' An empty result tells the caller that setup succeeded.
        Return ""

    End Function

    ''' <summary>
    ''' Appends one payment row to gudtGoukei. Length is the new last index after the ReDim: three
    ''' rows (0 to 2) become four, and the new row 3 gets intGYO 3.
    ''' </summary>
    Public Sub subAdd売上合計(ByVal intDKUBN As Integer, ByVal udt取引行 As modH0501MH.T_取引行)

        Dim intMax As Integer = gudtGoukei.Length

        ReDim Preserve gudtGoukei(intMax)

        With gudtGoukei(intMax)
            .intGYO = intMax
            ' Staff, customer layer and time are copied from row 1, so gudtGoukei must already
            ' have at least two elements.
            .lngTANTO = gudtGoukei(1).lngTANTO
            .intKYKSO = gudtGoukei(1).intKYKSO
            .intUTIME = gudtGoukei(1).intUTIME

            .intDKUBN = intDKUBN
            .DecDATA1 = udt取引行.dec取引金額
            .DecDATA2 = 0
            ' Credit kind and count are stored as decimals in the generic data columns; the unused
            ' columns are set to 0 and the memos to a single space.
            .DecDATA3 = udt取引行.intCredit区分
            .DecDATA4 = udt取引行.intCredit回数
            .DecDATA5 = 0
            .DecDATA6 = 0
            .DecDATA7 = 0
            .DecDATA8 = 0
            .DecDATA9 = 0
            .DecDATA10 = 0
            .DecDATA11 = 0
            .DecDATA12 = 0
            .DecDATA13 = 0
            .strMEMO1 = " "
            .strMEMO2 = " "

        End With

    End Sub

    ''' <summary>
    ''' Rounds away from zero to the given decimals: positive values use Ceiling and others Floor.
    ''' For example (1.231, 2) gives 123.1, then 124, then 1.24, and (-1.231, 2) gives -1.24. The
    ''' scaling is done in Double.
    ''' </summary>
    Public Function Ceil(ByVal value As Decimal, ByVal digits As Integer) As Decimal

        Dim m As Double = Math.Pow(10, digits)

        If 0 < value Then
            Return Math.Ceiling(value * m) / m
        Else
            Return Math.Floor(value * m) / m
        End If

    End Function

    ''' <summary>
    ''' Cuts toward zero at the given decimals. For example (1.239, 2) gives 1.23 and (-1.239, 2)
    ''' gives -1.23. A negative digit count cuts whole places, so (1234, -2) gives 1200.
    ''' </summary>
    Public Function Truncate(ByVal value As Decimal, ByVal digits As Integer) As Decimal

        Dim m As Double = Math.Pow(10, digits)

        Return Math.Truncate(value * m) / m

    End Function

    ''' <summary>
    ''' Percentage of the amount with the fraction dropped toward zero; 1999 at 5 gives 99.95, so
    ''' the result is 99.
    ''' </summary>
    Public Function CalcParBudumiGaku(ByVal decDKIN As Decimal, ByVal decBUDUMI_P As Decimal) As Decimal

        Return Math.Truncate(decBUDUMI_P / 100 * decDKIN)

    End Function

#End Region


End Module
