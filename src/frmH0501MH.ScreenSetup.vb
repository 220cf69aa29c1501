' Sets up and drives a sales-slip entry form: the header and function-key panels, the detail grid,
' and which header fields are shown, in what tab order, as read from an XML settings file. The
' settings path runs in a fixed order: deserialize into mXml画面定義, split each comma string into
' gudt項目Data by KeyCtrl index, then apply those entries to the labels and inputs. Enter on the
' slip-number box either starts a new slip or loads an existing one, depending on genmMode.
' Validated handlers fill the name label beside each code box. QuickPrint fetches rows into the
' shared gdtbPrint and prints a delivery note, a receipt or both.
Option Explicit On

Imports GrapeCity.Win.MultiRow

Imports VB = Microsoft.VisualBasic
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

Partial Public Class frmH0501MH
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Adds three name columns to the print table and fills them for each row. It looks up SKUBN1,
    ''' SKUBN2 and SKUBN3 under main codes 91, 92 and 93 through slot 0 of the shared gobjSName
    ''' record. For example, SKUBN2 = 4 sets MAIN 92 and SUB 4, and SNAME2_NM receives the name
    ''' found.
    ''' </summary>
    Private Sub SetSNAME_NM(ByRef dtbPrint As DataTable)
        Dim drList As DataRow
        Dim lngKey As Long

        ' Only SNAME1_NM is tested because the three columns are always added together here. A
        ' second call on the same table refills the columns instead of adding them again.
        If dtbPrint.Columns("SNAME1_NM") Is Nothing Then
            dtbPrint.Columns.Add("SNAME1_NM", GetType(String))
            dtbPrint.Columns.Add("SNAME2_NM", GetType(String))
            dtbPrint.Columns.Add("SNAME3_NM", GetType(String))
        End If

        For Each drList In dtbPrint.Rows
            ' Slot 0 is overwritten before each lookup, so each name is copied into the row before
            ' the next key is loaded.
            lngKey = drList("SKUBN1")
            With gobjSName.mudtSNAME(0)
                .mintKAISYA = gintIni会社
                .mintMAIN = 91
                .mlngSUB = lngKey
            End With
            ' AndAlso skips the lookup for keys of zero or below. Such keys, and any lookup that
            ' returns False, leave an empty string in the column.
            If 0 < lngKey AndAlso gobjSName.fncその他名_get Then
                drList("SNAME1_NM") = gobjSName.mudtSNAME(0).mstrNM
            Else
                drList("SNAME1_NM") = ""
            End If

            lngKey = drList("SKUBN2")
            With gobjSName.mudtSNAME(0)
                .mintKAISYA = gintIni会社
                .mintMAIN = 92
                .mlngSUB = lngKey
            End With
            If 0 < lngKey AndAlso gobjSName.fncその他名_get Then
                drList("SNAME2_NM") = gobjSName.mudtSNAME(0).mstrNM
            Else
                drList("SNAME2_NM") = ""
            End If

            lngKey = drList("SKUBN3")
            With gobjSName.mudtSNAME(0)
                .mintKAISYA = gintIni会社
                .mintMAIN = 93
                .mlngSUB = lngKey
            End With
            If 0 < lngKey AndAlso gobjSName.fncその他名_get Then
                drList("SNAME3_NM") = gobjSName.mudtSNAME(0).mstrNM
            Else
                drList("SNAME3_NM") = ""
            End If

        Next
    End Sub

    ''' <summary>
    ''' Builds the query from the combo position, so index 0 becomes sales kind 1, and fetches the
    ''' rows into gdtbPrint. It prints the delivery note and the receipt according to their check
    ''' boxes, stepping the progress bar through 0, 30, 50 and back to 0. It returns False only when
    ''' the fetch reports a negative count.
    ''' </summary>
    Private Function QuickPrint(ByVal strMsg As String) As Boolean

        Dim intCount As Integer
        Dim strSQL_URIAGE As String
        Dim intKubun As Integer

        intKubun = cboKUBUN.SelectedIndex + 1      '売上区分
        strSQL_URIAGE = fncMakeNowSQL(intKubun)

        CntFP.mcntFPstrMsg = strMsg & " 印刷中・・・"
        CntFP.cntsubFP_Disp(5)          'Fファンクションメッセージを表示
        CntFP.Refresh()
        CntFP.mcntFPintPbar(0) = 100
        CntFP.mcntFPintPbar(1) = 0

        ' gdtbPrint is created once and reused, so each call refills the same shared table.
        If gdtbPrint Is Nothing Then
            gdtbPrint = New DataTable
        End If

        intCount = gobjURTZ.FncSQL_DataTable_EXEC(strSQL_URIAGE, gdtbPrint)

        ' Zero rows only changes the status text. The report steps below still run on the empty
        ' table when their boxes are checked.
        If intCount = 0 Then
            strMsg = "印刷する伝票はありません。"
            ' 処理系でtolo無しのメッセージ

        ElseIf intCount < 0 Then
            ' DB例外エラー！
            Return False
        End If

        CntFP.mcntFPintPbar(1) = 30
        CntFP.cntsubFP_Disp(6)          'プログレスバーを表示

        ' Both reports print landscape to the printer named in lblPrinter and are run before their
        ' documents are passed to PrintExtension.Print.
        If chkPrint.Checked Then
            ''データセットのインスタンスを用意する
            Dim rpt納品書 As New rptURTZ()
            rpt納品書.DataSource = gdtbPrint
            rpt納品書.Document.Printer.Landscape = True
            rpt納品書.Document.Printer.PrinterName = lblPrinter.Text

            rpt納品書.Run()
            GrapeCity.ActiveReports.PrintExtension.Print(rpt納品書.Document, False, False, True)
        End If

        CntFP.mcntFPintPbar(1) = 50
        CntFP.cntsubFP_Disp(6)          'Fファンクションメッセージを表示


        If chkReceipt.Checked Then
            ' The receipt needs the SNAME columns, so they are filled on the same table before it
            ' is bound. The delivery note above has already printed without them.
            SetSNAME_NM(gdtbPrint)
            ''データセットのインスタンスを用意する
            Dim rptReceipt As New rptReceipt()
            rptReceipt.DataSource = gdtbPrint
            rptReceipt.Document.Printer.Landscape = True
            rptReceipt.Document.Printer.PrinterName = lblPrinter.Text
            rptReceipt.Run()
            GrapeCity.ActiveReports.PrintExtension.Print(rptReceipt.Document, False, False, True)
        End If

        CntFP.mcntFPintPbar(1) = 0
        CntFP.cntsubFP_Disp(6)          'Fファンクションメッセージを表示
        ' strMsg still holds the no-slip text when the fetch returned zero rows, so the final
        ' message reflects that case.
        CntFP.mcntFPstrMsg = strMsg & " 印刷処理完了"

        CntFP.cntsubFP_Disp(5)          'Fファンクションメッセージを表示
        CntFP.Refresh()

        ' Returns True on every path, including zero rows, except a database error.
        Return True
    End Function

    ''' <summary>
    ''' Keeps the JAN of the current grid row in glngMrsJAN when the grid loses focus. The value is
    ''' reset to 0 first, so an empty grid leaves 0.
    ''' </summary>
    Private Sub mrsMeisai_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mrsMeisai.LostFocus
        Dim intRow As Integer

        glngMrsJAN = 0
        If mrsMeisai.RowCount > 0 Then
            intRow = mrsMeisai.CurrentRow.Index
            glngMrsJAN = mrsMeisai(intRow, "JAN").Value
        End If

    End Sub

    Private Sub frmH0501MH_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate

    End Sub

    Private Sub frmH0501MH_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseCaptureChanged

    End Sub

    ''' <summary>
    ''' Fills header slots 0 to 8 with the title, program id, version, store, terminal and staff
    ''' values. It fixes the form chrome, turns on KeyPreview, and maps each header input into
    ''' mctrlKey by its KeyCtrl index.
    ''' </summary>
    Private Sub subInit_HeadPanel()
        With CntHP
            .mcntHP_Init()

            .mcntHP_NAME(0) = "売上伝票 入力"

            .mcntHP_NAME(1) = gstrPGMID
            .mcntHP_NAME(2) = "Ver " & Me.ProductVersion

            .mcntHP_NAME(3) = "店舗番号" & ":"
            .mcntHP_NAME(4) = gintIni店舗.ToString
            .mcntHP_NAME(5) = "端末番号" & ":"
            .mcntHP_NAME(6) = gintIni端末.ToString
            .mcntHP_NAME(7) = "担当者" & ":"
            .mcntHP_NAME(8) = glngIni担当者.ToString
        End With

        With Me
            .MaximizeBox = False
            .MinimizeBox = False
            .ControlBox = False
            .StartPosition = FormStartPosition.CenterScreen
            .KeyPreview = True
            .Text = " "

            .FormBorderStyle = FormBorderStyle.Fixed3D

            ''印刷関連
            .lblPrnTitle.BorderStyle = BorderStyle.None
            .lblPrinter.BorderStyle = BorderStyle.None
            .lbl処理区分.BorderStyle = BorderStyle.None
        End With


        With Me
            .cboKUBUN.Tag = 1
            .chkPrint.Tag = 2
            .txtTenpo.Tag = 3
            .txt顧客.Tag = 4
            .txt客層.Tag = 5
            .txtTanto.Tag = 6
            .txtBiko.Tag = 7
            .txtRegi.Tag = 8
            .txtDDate.Tag = 9
            .txtDenp.Tag = 10
            ' chkReceipt shares Tag 2 with chkPrint and gets no mctrlKey entry of its own.
            .chkReceipt.Tag = 2

            mctrlKey(KeyCtrl.区分) = .cboKUBUN
            mctrlKey(KeyCtrl.納品書印刷) = .chkPrint
            mctrlKey(KeyCtrl.店舗) = .txtTenpo
            mctrlKey(KeyCtrl.顧客) = .txt顧客
            mctrlKey(KeyCtrl.客層) = .txt客層
            mctrlKey(KeyCtrl.担当者) = .txtTanto
            mctrlKey(KeyCtrl.備考) = .txtBiko
            mctrlKey(KeyCtrl.レジ番号) = .txtRegi
            mctrlKey(KeyCtrl.売上日付) = .txtDDate
            mctrlKey(KeyCtrl.伝票番号) = .txtDenp

        End With

    End Sub


    ''' <summary>
    ''' Sets each function key's enabled flag, key label, caption and colours. Among the named keys,
    ''' only F終了, F担当, F印刷ｸﾘｱ and F設定 start enabled, along with slot 0. The flags are then copied
    ''' out to the caller.
    ''' </summary>
    Private Sub subInit_FuncPanel(ByRef blnFkeyUse() As Boolean)
        Dim intI As Integer

        With CntFP
            .mcntFP_Init()

            .mcntFPintF_FUNC(0) = True

            '確定・中止
            .mcntFPintF_FUNC(F終了) = True
            .mcntFPstrL_NAME(F終了) = "F1"
            .mcntFPstrB_NAME(F終了) = "終了"
            .mcntFPcolBColor(F終了) = Color.LightCoral
            .mcntFPcolFColor(F終了) = Color.Black

            .mcntFPintF_FUNC(F中止) = False
            .mcntFPstrL_NAME(F中止) = "F3"
            .mcntFPstrB_NAME(F中止) = "中止"
            .mcntFPcolBColor(F中止) = Color.LightPink
            .mcntFPcolFColor(F中止) = Color.Red

            .mcntFPintF_FUNC(F会計) = False
            .mcntFPstrL_NAME(F会計) = "F5"
            .mcntFPstrB_NAME(F会計) = "会計"
            .mcntFPcolBColor(F会計) = gcolB会計
            .mcntFPcolFColor(F会計) = gcolF会計

            .mcntFPintF_FUNC(F新規) = False
            .mcntFPstrL_NAME(F新規) = "F6"
            .mcntFPstrB_NAME(F新規) = "新規"
            .mcntFPcolBColor(F新規) = gcolB新規
            .mcntFPcolFColor(F新規) = gcolF新規

            .mcntFPintF_FUNC(F変更) = False
            .mcntFPstrL_NAME(F変更) = "F7"
            .mcntFPstrB_NAME(F変更) = "変更"
            .mcntFPcolBColor(F変更) = gcolB変更
            .mcntFPcolFColor(F変更) = gcolF変更

            .mcntFPintF_FUNC(F削除) = False
            .mcntFPstrL_NAME(F削除) = "F8"
            .mcntFPstrB_NAME(F削除) = "削除"
            .mcntFPcolBColor(F削除) = gcolB削除
            .mcntFPcolFColor(F削除) = gcolF削除

            .mcntFPintF_FUNC(F印刷) = False
            .mcntFPstrL_NAME(F印刷) = "F9"
            .mcntFPstrB_NAME(F印刷) = "印刷"
            .mcntFPcolBColor(F印刷) = gcolB印字
            .mcntFPcolFColor(F印刷) = gcolF印字

            .mcntFPintF_FUNC(F検索) = False
            .mcntFPstrL_NAME(F検索) = "F11"
            .mcntFPstrB_NAME(F検索) = "検索"
            .mcntFPcolBColor(F検索) = Color.LightGray
            .mcntFPcolFColor(F検索) = Color.Black

            .mcntFPintF_FUNC(F実行) = False
            .mcntFPstrL_NAME(F実行) = "F12"
            .mcntFPstrB_NAME(F実行) = gstrFunc12Nm
            .mcntFPcolBColor(F実行) = Color.WhiteSmoke
            .mcntFPcolFColor(F実行) = Color.DarkGreen

            .mcntFPintF_FUNC(F担当) = True
            ' The trailing spaces make these key labels differ from the plain "F1", "F3" and "F5"
            ' strings used above.
            .mcntFPstrL_NAME(F担当) = "F1 "
            .mcntFPstrB_NAME(F担当) = "担当者"
            .mcntFPcolBColor(F担当) = Color.LightGray
            .mcntFPcolFColor(F担当) = Color.Black

            .mcntFPintF_FUNC(F印刷ｸﾘｱ) = True
            .mcntFPstrL_NAME(F印刷ｸﾘｱ) = "F3 "
            .mcntFPstrB_NAME(F印刷ｸﾘｱ) = "印刷ｸﾘｱ"
            .mcntFPcolBColor(F印刷ｸﾘｱ) = Color.LightPink
            .mcntFPcolFColor(F印刷ｸﾘｱ) = Color.Red

            .mcntFPintF_FUNC(F設定) = True
            .mcntFPstrL_NAME(F設定) = "F5 "
            .mcntFPstrB_NAME(F設定) = "設定"
            .mcntFPcolBColor(F設定) = Color.LightGray
            .mcntFPcolFColor(F設定) = Color.Black

            .mcntFPintF_FUNC(F商品履歴) = False
            .mcntFPstrL_NAME(F商品履歴) = "F7"
            .mcntFPstrB_NAME(F商品履歴) = "商品履歴"
            .mcntFPcolBColor(F商品履歴) = gcolB変更
            .mcntFPcolFColor(F商品履歴) = gcolF変更

            .mcntFPintF_FUNC(F顧客履歴) = False
            .mcntFPstrL_NAME(F顧客履歴) = "F8"
            .mcntFPstrB_NAME(F顧客履歴) = "顧客履歴"
            .mcntFPcolBColor(F顧客履歴) = gcolB削除
            .mcntFPcolFColor(F顧客履歴) = gcolF削除

            ' Copies flags 1 to C_MAX_Fkey into the caller's array, so the array's upper bound
            ' must be at least C_MAX_Fkey. Slot 0 is not copied.
            For intI = 1 To C_MAX_Fkey
                blnFkeyUse(intI) = .mcntFPintF_FUNC(intI)
            Next

        End With

    End Sub

    ''' <summary>
    ''' Configures the detail grid. Alternate rows get a flat tint because both gradient ends use
    ''' the same colour. Enter moves to the next cell, and typing starts editing.
    ''' </summary>
    Private Sub subSet_MrsProperty()

        With mrsMeisai
            .AlternatingRowsDefaultCellStyle.GradientColors = New Color() {Color.FromArgb(192, 255, 255), Color.FromArgb(192, 255, 255)}
            .AlternatingRowsDefaultCellStyle.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.ForwardDiagonal
            .AlternatingRowsDefaultCellStyle.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Linear

            .ShortcutKeyManager.Register(SelectionActions.MoveToNextCell, Keys.Enter)   ' Enterキーで次のセルへ移動
            ' Because users cannot add rows, grid rows come only from code, such as setting
            ' RowCount to 1 when a new slip starts.
            .EditMode = EditMode.EditOnKeystrokeOrShortcutKey
            ''行の追加を不許可
            .AllowUserToAddRows = False
        End With
    End Sub


    ''' <summary>
    ''' Reads the XML settings file from gstrAPL_PATH &amp; C_FILE_MyXML using the system default
    ''' encoding, then transfers and applies it. On any exception it shows a message and End stops
    ''' the whole application at once.
    ''' </summary>
    Private Sub subXml_画面定義_Read()
        Dim strFilename As String
        Dim objXMlSerial As XmlSerializer
        Dim mySR As StreamReader

        ' XMLファイルが存在すればデシアライズする
        strFilename = gstrAPL_PATH & C_FILE_MyXML
        objXMlSerial = New XmlSerializer(GetType(XmlData))

        Try
            mySR = New StreamReader(strFilename, System.Text.Encoding.Default)
            ' XmlデータをDeserialize
            mXml画面定義 = CType(objXMlSerial.Deserialize(mySR), XmlData)
            mySR.Close()

            ' These two calls sit inside the Try, so a malformed settings string also ends the
            ' program.
            subXml_to_項目Data()    ' Xml定義を各項目定義へ移し変え
            sub画面項目セット処理()      ' 画面項目利用設定

        Catch ex As Exception
            If mySR IsNot Nothing Then mySR.Close()

            MessageBox.Show("運用設定情報の取得エラー" & vbCrLf & _
                            "プログラムを終了します", "確認", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End Try
    End Sub

    Private Sub subXml_to_項目Data()
        Dim strData() As String
        '-----------------------------------------------------------
        ' Xml設定情報をgudt項目Dataへ反映
        ' 項目名,項目Level,デフォ値,tabIndex,tabStop,Focus,入力規制,初期Set,見出
        '-----------------------------------------------------------

        gudt項目Data(0).strName = mXml画面定義.XmlMyPrinter

        ' Each setting is a comma string of nine fields in the order listed above. It is stored in
        ' gudt項目Data at the slot given by its KeyCtrl value, while slot 0 holds the printer name.
        strData = Split(mXml画面定義.Xml区分, ",")
        sub各項目定義変換処理(strData, KeyCtrl.区分)
        strData = Split(mXml画面定義.Xml納品書印刷, ",")
        sub各項目定義変換処理(strData, KeyCtrl.納品書印刷)

        strData = Split(mXml画面定義.Xml店舗, ",")
        sub各項目定義変換処理(strData, KeyCtrl.店舗)
        strData = Split(mXml画面定義.Xml顧客, ",")
        sub各項目定義変換処理(strData, KeyCtrl.顧客)

        strData = Split(mXml画面定義.Xml客層, ",")
        sub各項目定義変換処理(strData, KeyCtrl.客層)
        strData = Split(mXml画面定義.Xml担当者, ",")
        sub各項目定義変換処理(strData, KeyCtrl.担当者)
        strData = Split(mXml画面定義.Xml備考, ",")
        sub各項目定義変換処理(strData, KeyCtrl.備考)
        strData = Split(mXml画面定義.Xmlレジ番号, ",")
        sub各項目定義変換処理(strData, KeyCtrl.レジ番号)

        strData = Split(mXml画面定義.Xml売上日付, ",")
        sub各項目定義変換処理(strData, KeyCtrl.売上日付)
        strData = Split(mXml画面定義.Xml伝票番号, ",")
        sub各項目定義変換処理(strData, KeyCtrl.伝票番号)

    End Sub

    ''' <summary>
    ''' Turns one split setting into an item definition. Fields 1 to 5 go through CInt, so
    ''' non-numeric text raises an error. Fewer than nine fields makes strData(8) out of range. For
    ''' example, "店舗,1,0,3,1,0,N,,店舗" gives level 1, tab index 3, tab stop 1 and input rule "N".
    ''' </summary>
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        With gudt項目Data(intI)
            .strName = strData(0)                '// 項目名
            .intLevel = CInt(strData(1))         '// 項目Level
            .intInit = CInt(strData(2))         '// デフォ値
            .intIndex = CInt(strData(3))         '// tabIndex
            .intTabStop = CInt(strData(4))      '// intTabStop
            .intFocus = CInt(strData(5))        '// Focus
            .strNewSet = strData(6).Trim '// 入力規制
            .strMemo1 = strData(7).Trim     '// 初期Set
            ' Only trailing spaces are removed from the heading text; leading spaces are kept,
            ' unlike fields 6 and 7.
            .strMemo2 = strData(8).TrimEnd '// 見出
        End With

    End Sub

    ''' <summary>
    ''' Applies each item's settings to its controls. The print group box has no caption label, so
    ''' Nothing is passed for it.
    ''' </summary>
    Private Sub sub画面項目セット処理()
        '-----------------------------------------------------------
        ' 運用設定に合わせ
        ' 項目の表示の有無、タブストップ、タブオーダーを再セット
        ' 項目Lebel,Color,初期値セット
        '-----------------------------------------------------------

        With Me
            subSet画面項目属性(KeyCtrl.区分, .lbl区分, .cboKUBUN)
            subSet画面項目属性(KeyCtrl.納品書印刷, Nothing, .grpPrint)
            subSet画面項目属性(KeyCtrl.店舗, .lblTenpoCD, .txtTenpo, .lblTenpoNM)
            subSet画面項目属性(KeyCtrl.顧客, .lbl顧客CCD, .txt顧客, .lbl顧客NM)
            subSet画面項目属性(KeyCtrl.客層, .lbl客層CD, .txt客層, .lbl客層NM)
            subSet画面項目属性(KeyCtrl.担当者, .lblTantoCD, .txtTanto, .lblTantoNM)
            subSet画面項目属性(KeyCtrl.備考, .lblBiko, .txtBiko)
            subSet画面項目属性(KeyCtrl.レジ番号, .lblRegi, .txtRegi)
            subSet画面項目属性(KeyCtrl.売上日付, .lblDDate, .txtDDate)
            subSet画面項目属性(KeyCtrl.伝票番号, .lblDenp, .txtDenp)
        End With
    End Sub


    ''' <summary>
    ''' Hides the caption, the input and the optional comment label, then shows them again only when
    ''' the item's level is above 0.
    ''' </summary>
    Private Sub subSet画面項目属性(ByVal intI As Integer, ByVal lbl項目名 As System.Windows.Forms.Label, ByVal ctrl入力 As System.Windows.Forms.Control, Optional ByVal lblコメント As System.Windows.Forms.Label = Nothing)
        '-----------------------------------------------------------
        '項目毎の画面表示の有無、タブストップ、タブオーダー設定
        '-----------------------------------------------------------

        If lbl項目名 IsNot Nothing Then lbl項目名.Visible = False
        ctrl入力.Visible = False
        If lblコメント IsNot Nothing Then lblコメント.Visible = False

        With gudt項目Data(intI)
            If .intLevel > 0 Then
                If lbl項目名 IsNot Nothing Then lbl項目名.Visible = True
                ctrl入力.Visible = True
                If lbl項目名 IsNot Nothing Then lbl項目名.Text = Trim(.strName)
                ' TabIndex and TabStop change only for shown items, while hidden ones keep their
                ' designer values. CBool maps 0 to False and any other number to True.
                ctrl入力.TabIndex = .intIndex
                ctrl入力.TabStop = CBool(.intTabStop)
                If lblコメント IsNot Nothing Then lblコメント.Visible = True
            End If
        End With

    End Sub

    Private Sub subNextCtrl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKUBUN.KeyDown, chkPrint.KeyDown, chkReceipt.KeyDown
        'Enterライクな動き　TAB動作
        If e.KeyCode = Keys.Enter Then
            ' Moves to the next control in tab order, wrapping at the end and entering nested
            ' containers, so Enter acts like Tab on these controls.
            SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Acts only on Enter. In new mode it assigns a slip number when the box is blank, checks the
    ''' header keys, and refuses a number that already has a slip. Otherwise it locks the key header
    ''' fields, enables the subtotal discount, and starts the grid with one row.
    ''' </summary>
    Private Sub txtDenp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDenp.KeyDown
        Dim strMsg As String = ""
        Dim intDenpCount As Integer

        If e.KeyCode <> Keys.Enter Then Return

        Select Case genmMode
            Case 処理Mode.新規
                If txtDenp.Text = "" Then
                    ' The next sequence number is fetched only when the box is empty, so a typed
                    ' number is kept as entered.
                    gobjCommDB.pfcGetUriitzSEQ_999()
                    txtDenp.Text = gobjCommDB.mintUritzSEQ_999.ToString
                    txtDenp.Refresh()
                End If

                If Not fncCheck_HeddaKeyValue() Then Exit Select
                ' 既に伝票があれば処理を終了する
                intDenpCount = fncGetDenpCount()

                If intDenpCount > 0 Then
                    strMsg = "既にこの伝票はあります。" & _
                                     " 処理を中止します。"
                    ' 処理系でtolo無しのメッセージ
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Select
                End If

                With Me
                    .cboKUBUN.Enabled = False
                    .txtTenpo.Enabled = False
                    .cboTenpo.Enabled = False
                    .txt顧客.Enabled = False
                    .txt小計値引.Enabled = True
                End With

                If mrsMeisai.RowCount = 0 Then
                    '初期伝票No行の追加
                    mblnChk_Cancel = True       '初期化フラグOn
                    mrsMeisai.RowCount = 1       '||
                    SelectionActions.MoveToFirstCell.Execute(mrsMeisai)
                End If

                mblnChk_Cancel = False      '初期化フラグOff
                ''処理区分変更時のＦキー状態を設定
                sub処理区分Fkey設定(genmMode)
                ' Function keys are reset for the current mode before focus moves to the grid for
                ' line entry.
                mrsMeisai.Focus()
            ' Change and delete modes load an existing slip. The screen is filled only when the
            ' fetch succeeds.
            Case 処理Mode.削除, 処理Mode.変更
                ' 既にこの伝票あるかを確認
                If Not fncCheck_HeddaKey検索() Then Exit Select
                ' 売上伝票 1伝票 対象取得
                If fncGet_1伝票() Then
                    ' 画面に１伝票分の値をセット
                    sub表示_1伝票()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shows the store name found in gdtbTENPO for the typed code after fncCheck_CInt converts the
    ''' text.
    ''' </summary>
    Private Sub txtTenpo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenpo.Validated
        '-------------------------------------------------------------------------------
        ' 概　要：Mast 名設定 
        ' 戻り値：
        ' 引き数：
        ' 備　考：
        '-------------------------------------------------------------------------------
        lblTenpoNM.Text = modH0501MF_Get.fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
        lblTenpoNM.Refresh()
    End Sub

    ''' <summary>
    ''' Converts the typed customer code to Long. When gintKYAKU_Label_CD is above 0, it first
    ''' passes the code through label processing and replaces it with the output code, stopping with
    ''' a message if that fails. It then fetches the customer for the current company. An active
    ''' record, where DELDATE is 0, sets the name directly.
    ''' </summary>
    Private Sub txt顧客_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt顧客.Validated
        '-------------------------------------------------------------------------------
        ' 概　要：MAST 顧客名設定 
        ' 戻り値：
        ' 引き数：
        ' 備　考：
        '-------------------------------------------------------------------------------

        Dim blnRet As Boolean
        Dim dlgResult As DialogResult
        Dim lngTMP_CCD As Long
        Dim strMsg As String
        Dim clsJAN As cls共通.mClsＪＡＮ管理

        lngTMP_CCD = fncCheck_CLng(txt顧客.Text)
        ' 特殊処理 ===================================================
        If 0 < gintKYAKU_Label_CD Then
            ' デバッグ用 得意先コードを宝くじ番号に設定
            clsJAN = gobj共通JAN
            clsJAN.mlngInJAN = lngTMP_CCD
            clsJAN.mintKYAKU_Label_CD = gintKYAKU_Label_CD
            If clsJAN.Fnc顧客ラベル処理() Then
                lngTMP_CCD = clsJAN.mlngOutJAN
                txt顧客.Text = gobj共通JAN.mlngOutJAN.ToString
            Else
                strMsg = "得意先ｺｰﾄﾞの値が正しくありません。"
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                lbl顧客NM.Text = "得意先コード 未登録"
                Exit Sub
            End If
            clsJAN = Nothing
        End If
        '=============================================================

        gobjKmf.mintKaisya = gintIni会社
        ' A deleted customer prompts Yes/No, defaulting to No. No resets the box to "0" and clears
        ' the lookup outputs held in gFrmMs_Get, while Yes keeps the code and its name.
        blnRet = gobjKmf.fncGetByCCD_Deldate(lngTMP_CCD)
        If blnRet Then
            If gobjKmf.mudtKMF(0).mintDELDATE = 0 Then
                txt顧客.Text = lngTMP_CCD.ToString
                lbl顧客NM.Text = gobjKmf.mudtKMF(0).mstrNM
                Return
            End If
            '******************************************************
            'getした得意先コードは、削除されている
            strMsg = Replace(lbl顧客CCD.Text, "*", "") & " " & _
                     Format(lngTMP_CCD, "0") & " は削除されています。" & vbCrLf
            strMsg = strMsg & Replace(lbl顧客CCD.Text, "*", "") & " に登録してもいいですか　？"
            dlgResult = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, _
                                     MessageBoxIcon.Question, _
                                     MessageBoxDefaultButton.Button2)
            If dlgResult = DialogResult.No Then
                txt顧客.Text = "0"
                lbl顧客NM.Text = ""
                gFrmMs_Get.mlngOutCD = 0
                gFrmMs_Get.mstrOutNM = ""
            Else
                txt顧客.Text = lngTMP_CCD.ToString
                lbl顧客NM.Text = gobjKmf.mudtKMF(0).mstrNM

            End If

        Else
            ' When no customer is found, a code of 0 leaves the name blank, and any other code
            ' shows the not-registered text.
            If lngTMP_CCD = 0 Then
                lbl顧客NM.Text = ""
            Else
                lbl顧客NM.Text = "得意先コード 未登録"
            End If
        End If

    End Sub

    Private Sub txt客層_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt客層.Validated
        '-------------------------------------------------------------------------------
        ' 概　要：MAST 客層名設定 
        ' 戻り値：
        ' 引き数：
        ' 備　考：
        '-------------------------------------------------------------------------------
        lbl客層NM.Text = modH0501MF_Get.fncGetNM_MyTable(gdtbKYAKUSOU, fncCheck_CInt(txt客層.Text))
        ' A blank or zero customer-group code would otherwise show "未登録", so the label is cleared
        ' instead.
        If lbl客層NM.Text = "未登録" AndAlso fncCheck_CLng(txt客層.Text) = 0 Then lbl客層NM.Text = ""
        lbl客層NM.Refresh()
    End Sub

    Private Sub txtTanto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTanto.Validated
        '-------------------------------------------------------------------------------
        ' 概　要：MAST 担当者設定 
        ' 戻り値：
        ' 引き数：
        ' 備　考：
        '-------------------------------------------------------------------------------
        lblTantoNM.Text = modH0501MF_Get.fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
        ' Same lookup pattern as the store name, using gdtbTANTO for the staff code.
        lblTantoNM.Refresh()
    End Sub

    ''' <summary>
    ''' When CheckLockDDate returns True, focus is sent back to the date box so the user must change
    ''' the date.
    ''' </summary>
    Private Sub txtDDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDDate.Validated
        '-------------------------------------------------------------------------------
        ' 概　要：入力制御 
        ' 戻り値：
        ' 引き数：
        ' 備　考：
        '-------------------------------------------------------------------------------

        '棚卸後を売上日付にしているなら ...
        If CheckLockDDate() Then txtDDate.Focus()
    End Sub

End Class
