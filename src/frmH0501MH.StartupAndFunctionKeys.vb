' Runs the startup, shutdown, screen reset and function-key handling of the slip entry form. Load
' attaches or creates the shared gobjCommDB, reads the screen definition and sets ASP mode from
' the clsCommDB.dll version. Shown then resets the screen and calls subInitDB, which loads master
' lists and sets up the print options. mblnFkeyUse holds each function key's enabled state, and a
' change takes effect on screen only after subFkey_Function copies it to CntFP. CntFP_cntFkey_Down
' handles each key by number, and genmMode (新規, 変更, 削除) decides the colors, grid read-only state
' and enabled keys, with sub画面初期化 as the common reset after cancel, save and settings changes.
Partial Class frmH0501MH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enabled flag per function key; subFkey_Function reads entries 1 through C_MAX_Fkey, so index
    ''' 0 is never sent to CntFP.
    ''' </summary>
    Private mblnFkeyUse(C_MAX_Fkey) As Boolean
    Private mctrlKey(C_MAX_項目) As System.Windows.Forms.Control
    Private mint総合計額 As Integer = 0
    ''' <summary>
    ''' While True, F実行 does nothing; it is cleared after each F実行 and on every screen reset.
    ''' </summary>
    Private mblnDoubleAction As Boolean = False
    ''' <summary>
    ''' True only when a shared gobjCommDB was passed in; FormClosed then leaves mcnnMate open for
    ''' that owner instead of closing it.
    ''' </summary>
    Private mblnCalledFromMenu As Boolean = False
    ''' <summary>
    ''' Becomes True only when clsCommDB.dll reports version 2050 or later and gintSYS_TYPE is 1;
    ''' sub画面初期化 then disables F設定.
    ''' </summary>
    Private mblnModeASP As Boolean = False
    Private mstrNextFocus As String = ""

    Public Sub New()
        InitializeComponent()
        cboKUBUN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    End Sub

    Public Sub New(ByVal strArg As String)
        Me.New()
    End Sub

    ''' <summary>
    ''' Passing an existing gobjCommDB here makes Load log the start under gstrPGMID and mark the
    ''' form as menu-launched.
    ''' </summary>
    Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB)
        Me.New()
        gobjCommDB = objCommDB
    End Sub

    Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB, ByVal strArg As String)
        Me.New()
        gobjCommDB = objCommDB
    End Sub

    Private Sub frmH0501MH_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged

    End Sub

    '-------------------------------------------------------------------------------
    ' フォームロード
    '-------------------------------------------------------------------------------
    Private Sub frmH0501MH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objVerInfo As System.Diagnostics.FileVersionInfo

        ' Without a supplied object the form makes its own, and it closes that connection itself
        ' on exit.
        If gobjCommDB Is Nothing Then
            gobjCommDB = New clsCommDB.mclsCommDB
        Else
            gobjCommDB.mstrPGMID = gstrPGMID
            gobjCommDB.psbログ出力("起動")
            mblnCalledFromMenu = True
        End If

        genmMode = 処理Mode.新規

        ' A failed fncStartMain ends the whole application with End, not just this form.
        If Not fncStartMain() Then
            End
        End If

        subXml_画面定義_Read()
        subInit_HeadPanel()
        subInit_FuncPanel(mblnFkeyUse)
        subSet_MrsProperty()

        mblnModeASP = False
        objVerInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(gstrAPL_PATH & "\clsCommDB.dll")
        If Val(objVerInfo.ProductVersion.Replace(".", "")) >= 2050 Then
            If gobjCommDB.gintSYS_TYPE = 1 Then mblnModeASP = True
        End If
    End Sub

    Private Sub frmH0501MH_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown runs after Load. The Refresh paints the reset screen before subInitDB starts its
        ' slow master loading.
        sub画面初期化(True)
        subFkey_Function()
        CntHP.mcntHP_Disp()
        Me.Refresh()
        subInitDB()
    End Sub

    Private Sub frmH0501MH_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Staff code, level and last CSV path are written to Xml初期設定 before psb共通終了, so the common
        ' shutdown sees the current values.
        gobjCommDB.Xml初期設定.Xml担当者 = glngIni担当者.ToString
        ' Format with "0" gives the level as a plain integer string.
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast
        gobjCommDB.psb共通終了()
        If Not mblnCalledFromMenu Then gobjCommDB.mcnnMate.Close()
    End Sub

    '-------------------------------------------------------------------------------
    ' 初期情報の取得
    '-------------------------------------------------------------------------------
    Private Sub subInitDB()
        ' Message first, then the CntFP Refresh, so the wait notice paints before fncInitDB blocks
        ' the UI thread.
        CntFP.mcntFPstrMsg = " 初期情報を取得中・・・  しばらくお待ち下さい"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()

        Dim intSbt As Integer
        Dim strMsg As String = fncInitDB()

        ' Any non-empty text from fncInitDB counts as failure; it is shown and the application
        ' ends.
        If strMsg <> "" Then
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If

        ' Modes 0 to 2 label the group for batch printing and 10 to 12 for printing at transaction
        ' time. The second Select uses the last digit: 0 shows only the slip box, 1 shows both
        ' boxes, 2 shows only the receipt box, and a hidden box is unchecked. For example, 11
        ' gives the transaction-time labels with both boxes visible, and other values keep the
        ' designer defaults.
        Select Case gintPrintMode
            Case 0, 1, 2
                grpPrint.Text = "一括印刷"
                chkPrint.Text = "伝　票 を印刷対象"
                chkReceipt.Text = "領収証を印刷対象"
            Case 10, 11, 12
                grpPrint.Text = "取引実行 と同時に"
                chkPrint.Text = "伝　票 を印刷する"
                chkReceipt.Text = "領収証を印刷する"
        End Select

        Select Case gintPrintMode
            Case 0, 10
                chkPrint.Visible = True
                chkReceipt.Visible = False
                chkReceipt.Checked = False
            Case 1, 11
                chkPrint.Visible = True
                chkReceipt.Visible = True
            Case 2, 12
                chkPrint.Visible = False
                chkPrint.Checked = False
                chkReceipt.Visible = True
        End Select

        modH0501MF_Get.subMF_Index_Get_Tenpo(cboTenpo)
        modH0501MF_Get.subMF_Index_Get_Tanto(cboTanto)
        modH0501MF_Get.subMF_Index_Get_Bumon(Nothing)
        modH0501MF_Get.subMF_Index_Get_Kyakusou(cbo客層)
        modH0501MF_Get.subMF_Index_Get_Siire(Nothing)
        intSbt = 3
        modH0501MF_Get.subMF_Index_Get_その他名(modH0501MF_Get.gdtb季節, intSbt, Nothing)
        intSbt = 8
        modH0501MF_Get.subMF_Index_Get_その他名(modH0501MF_Get.gdtbCOLOR, intSbt, Nothing)

        lblPrinter.Text = modMyTool.fncCheckPrinter(mXml画面定義.XmlMyPrinter.Trim())

        ' Header slot 8 holds the staff code, and the loop repeats subTANTO_Get while that slot is
        ' zero or negative.
        subTANTO_Get(False)
        CntHP.mcntHP_NAME(8) = glngIni担当者.ToString
        Do While CLng(CntHP.mcntHP_NAME(8)) <= 0
            subTANTO_Get(False)
        Loop
        CntHP.mcntHP_Disp()

        ' Grid template is switched to Template_F0501Code when gblnBumonIsCode is set.
        If gblnBumonIsCode Then mrsMeisai.Template = New Template_F0501Code

        sub画面初期化(False)
        pnlKey.Enabled = True

        ' A store other than head office is fixed to the configured store. sub画面初期化 re-enables
        ' these fields only for head office, so the lock lasts across resets.
        If gintIni処理店舗 <> C_本部店舗 Then
            txtTenpo.Text = gintIni処理店舗.ToString
            txtTenpo.Enabled = False
            lblTenpoNM.Text = modH0501MF_Get.fncGetNM_MyTable(modH0501MF_Get.gdtbTENPO, gintIni処理店舗)
            cboTenpo.Enabled = False
        End If

        cboKUBUN.Focus()
        mblnChk_Cancel = False
    End Sub

    '-------------------------------------------------------------------------------
    ' ファンクションキーの有効・無効を表示する
    '-------------------------------------------------------------------------------
    Private Sub subFkey_Function()
        ' Copies the enable flags into CntFP, then redraws with display mode 1, the same mode used
        ' after Shift is released.
        Dim intI As Integer

        For intI = 1 To C_MAX_Fkey
            CntFP.mcntFPintF_FUNC(intI) = mblnFkeyUse(intI)
        Next
        CntFP.cntsubFP_Disp(1)
    End Sub

    '-------------------------------------------------------------------------------
    ' 画面初期化
    '-------------------------------------------------------------------------------
    Private Sub sub画面初期化(ByVal blnKeyInit As Boolean)
        ' mblnChk_Cancel stays True while fields are cleared and goes False at the end of the
        ' reset.
        mblnChk_Cancel = True
        subInit_KeyControl(blnKeyInit)

        With Me
            .lblTkosu.Text = "0"
            .lblTURkei.Text = "0"
            .lblTtax.Text = "0"
            .lblTotal.Text = "0"
            .lblTNebiki.Text = "0"
            .txt小計値引.Text = "0"
        End With

        sub処理区分画面設定(genmMode)

        ' True comes from Shown and from a settings change. It skips re-enabling the key fields,
        ' resetting key flags, clearing the grid and resizing the detail arrays, which the False
        ' path used after cancel, save and initial load does.
        If Not blnKeyInit Then
            With Me
                If gintIni処理店舗 = C_本部店舗 And Not .txtTenpo.Enabled Then
                    .txtTenpo.Enabled = True
                    .cboTenpo.Enabled = True
                End If
                If Not .cboKUBUN.Enabled Then .cboKUBUN.Enabled = True
                If Not .txt顧客.Enabled Then .txt顧客.Enabled = True
                If Not .txtDDate.Enabled Then .txtDDate.Enabled = True
                If Not .txtDenp.Enabled Then .txtDenp.Enabled = True
                If .txt小計値引.Enabled Then .txt小計値引.Enabled = False
            End With

            mblnFkeyUse(F終了) = True
            mblnFkeyUse(F中止) = True
            mblnFkeyUse(F新規) = True
            mblnFkeyUse(F変更) = True
            mblnFkeyUse(F削除) = True
            mblnFkeyUse(F印刷) = True
            ' Search is enabled only in 変更 and 削除 modes, and the F検索 handler also acts only in
            ' those modes.
            If genmMode = 処理Mode.新規 Then
                mblnFkeyUse(F検索) = False
            Else
                mblnFkeyUse(F検索) = True
            End If
            ' F実行 and F会計 always start disabled after a full reset.
            mblnFkeyUse(F実行) = False
            mblnFkeyUse(F担当) = True
            mblnFkeyUse(F設定) = Not mblnModeASP
            mblnFkeyUse(F会計) = False
            mblnFkeyUse(F商品履歴) = True
            mblnFkeyUse(F顧客履歴) = True
            subFkey_Function()

            If 0 < mrsMeisai.RowCount Then mrsMeisai.RowCount = 0

            ' ReDim without Preserve gives six fresh elements (0 to 5) and drops earlier detail
            ' rows and discount rates.
            ReDim gudtMeisai(5)
            ReDim gdec割引率Old(5)
        End If

        gint小計値引区分 = 0
        mblnChk_Cancel = False
        glngMrsJAN = 0
        mblnDoubleAction = False
        mstrNextFocus = ""
        glstData_T28.Clear()
    End Sub

    Private Sub frmH0501MH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.ShiftKey
                CntFP.cntsubFP_Disp(2)
            ' F1 to F24 have key codes 112 to 135, so subtracting 111 gives key numbers 1 to 24,
            ' e.g. F12 (123) becomes 12.
            Case Keys.F1 To Keys.F24
                CntFP.cntFkey_Down_Chk(e.KeyCode - 111)
            Case Keys.Up
                ' Up moves focus backward except in the grid and cboKUBUN. mblnFlgUpKey is True
                ' only during SelectNextControl, so handlers run by that focus change can see the
                ' move was upward.
                If Not (Me.ActiveControl Is mrsMeisai OrElse Me.ActiveControl Is cboKUBUN) Then
                    mblnFlgUpKey = True
                    Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
                End If
                mblnFlgUpKey = False
            Case Keys.Down
                ' Down moves focus forward, with txtDenp also left to its own key handling.
                If Not (Me.ActiveControl Is mrsMeisai OrElse Me.ActiveControl Is cboKUBUN OrElse Me.ActiveControl Is txtDenp) Then
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                End If
            Case Keys.PageUp
                Exit Sub
            Case Keys.PageDown
        End Select
    End Sub

    Private Sub frmH0501MH_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.ShiftKey Then CntFP.cntsubFP_Disp(1)
    End Sub

    ''' <summary>
    ''' When e is False, cancel is cleared and exit checks are turned back on. When True, only F終了,
    ''' F中止 and F担当 turn NnsExitCheckSh off and set mblnChk_Cancel.
    ''' </summary>
    Private Sub CntFP_cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer) Handles CntFP.cntFkey_Mouse
        If Not e Then
            mblnChk_Cancel = False
            NnsTextBox.NnsTextBox.NnsExitCheckSh = True
        Else
            If F終了 = intI Or F中止 = intI Or F担当 = intI Then
                NnsTextBox.NnsTextBox.NnsExitCheckSh = False
                mblnChk_Cancel = True
            End If
        End If
    End Sub

    '-------------------------------------------------------------------------------
    ' ファンクションキー処理
    '-------------------------------------------------------------------------------
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        Dim frm会計 As frmH0501MH_会計
        Dim intIdx As Integer
        Dim frmPassChg As FrmPassWard.frmPassW
        Dim frmPassDel As FrmPassWard.frmPassW
        Dim intKbn As Integer
        Dim intFrom As Integer
        Dim intTo As Integer
        Dim strSQL As String = ""
        Dim strMsg As String
        Dim dlgResult As System.Windows.Forms.DialogResult
        Dim strAsk As String
        Dim intClrFrom As Integer
        Dim intClrTo As Integer
        Dim frm設定 As frmH0501MH_設定

        Select Case e
            Case F終了
                Close()

            Case F中止
                sub画面初期化(False)
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)
                subSetFocus_KeyControl()

            Case F会計
                frm会計 = New frmH0501MH_会計
                With frm会計
                    ' Totals are shown with thousands separators, so commas are removed before
                    ' CDec, e.g. "12,345" becomes 12345.
                    .mdec売価計 = CDec(Replace(lblTURkei.Text, ",", ""))
                    .mdec消費税 = CDec(Replace(lblTtax.Text, ",", ""))
                    .mdec伝票合計 = CDec(Replace(lblTotal.Text, ",", ""))
                    .mdec小計値引 = CDec(Replace(txt小計値引.Text, ",", ""))
                End With
                frm会計.ShowDialog()
                Me.Refresh()
                ' Only a Yes result applies the dialog's total and discount. The header values of
                ' gudtGoukei(1) are then copied to each later element before fncDbWrite saves.
                If frm会計.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                    lblTotal.Text = Format(frm会計.mdec伝票合計, "#,###,##0")
                    txt小計値引.Text = Format(frm会計.mdec小計値引, "#,###,##0")
                    subAdd売上合計_区分0(CDec(txt小計値引.Text), False)
                    ' E.g. with Length 4, elements 2 and 3 get element 1's staff, customer type
                    ' and time; element 0 is left alone.
                    For intIdx = 2 To gudtGoukei.Length - 1
                        gudtGoukei(intIdx).lngTANTO = gudtGoukei(1).lngTANTO
                        gudtGoukei(intIdx).intKYKSO = gudtGoukei(1).intKYKSO
                        gudtGoukei(intIdx).intUTIME = gudtGoukei(1).intUTIME
                    Next
                    Me.Refresh()
                    ' After a successful write a new slip's number is cleared and the screen
                    ' reset; on failure the entered data stays.
                    If fncDbWrite(genmMode) Then
                        If genmMode = 処理Mode.新規 Then
                            txtDenp.Text = ""
                            txtDenp.Refresh()
                        End If
                        sub画面初期化(False)
                        gblnFlgGuidMsg残す = True
                        subSetFocus_KeyControl()
                    End If
                End If
                ' The accounting dialog is disposed whatever the result.
                frm会計.Dispose()
                frm会計 = Nothing

            Case F新規
                genmMode = 処理Mode.新規
                sub処理区分画面設定(genmMode)
                txtDenp.Text = ""
                mblnFkeyUse(F検索) = False
                mblnFkeyUse(F会計) = False
                subFkey_Function()
                subSetFocus_KeyControl()

            Case F変更
                frmPassChg = Nothing
                ' The password dialog appears only when gintIni伝票変更Pass is above zero; at zero the
                ' mode changes at once. The same setting also guards F削除.
                If 0 < gintIni伝票変更Pass Then
                    frmPassChg = New FrmPassWard.frmPassW
                    frmPassChg.ShowDialog()
                End If
                If 0 = gintIni伝票変更Pass OrElse frmPassChg.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                    genmMode = 処理Mode.変更
                    sub処理区分画面設定(genmMode)
                    mblnFkeyUse(F検索) = True
                    mblnFkeyUse(F会計) = False
                    subFkey_Function()
                    subSetFocus_KeyControl()
                End If

            Case F削除
                frmPassDel = Nothing
                If 0 < gintIni伝票変更Pass Then
                    frmPassDel = New FrmPassWard.frmPassW
                    frmPassDel.ShowDialog()
                End If
                If 0 = gintIni伝票変更Pass OrElse frmPassDel.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                    genmMode = 処理Mode.削除
                    sub処理区分画面設定(genmMode)
                    mblnFkeyUse(F検索) = True
                    mblnFkeyUse(F会計) = False
                    subFkey_Function()
                    subSetFocus_KeyControl()
                End If

            Case F印刷
                ' SelectedIndex is 0-based, so the first entry gives kind 1.
                intKbn = cboKUBUN.SelectedIndex + 1
                ' The range runs from one month before today through today, both as eight-digit
                ' yyyyMMdd integers.
                intTo = CInt(Format(Today, "yyyyMMdd"))
                intFrom = CInt(Format(Today.AddMonths(-1), "yyyyMMdd"))
                If genmMode = 処理Mode.新規 Then
                    strSQL = fncMakePrintSQL(intFrom, intTo)
                Else
                    If mrsMeisai.RowCount < 1 Then
                        strMsg = "印刷する伝票データを検索、選択し、 表示してから行います。"
                        MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Select
                    End If
                    ' In 変更 and 削除 modes intTo is zeroed, so the printed flag is updated only
                    ' after a new-mode range print.
                    intTo = 0
                    strSQL = fncMakeNowSQL(intKbn)
                End If
                If fncPrint(strSQL) And 0 < intTo Then
                    fncUpdatePrintFlg(intFrom, intTo)
                End If
                ' Cursor, progress bar and message are reset whether or not printing succeeded.
                Me.Cursor = Cursors.Default
                CntFP.mcntFPintPbar(0) = 0
                CntFP.cntsubFP_Disp(6)
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)
                subSetFocus_KeyControl()

            Case F検索
                If genmMode = 処理Mode.変更 Or genmMode = 処理Mode.削除 Then
                    If fnc検索_FrmDENP_GET() Then
                        If fncGet_1伝票() Then sub表示_1伝票()
                    End If
                End If

            Case F実行
                If mblnDoubleAction Then
                    Exit Select
                End If
                If fnc実行処理(genmMode) Then
                    sub画面初期化(False)
                    gblnFlgGuidMsg残す = True
                    subSetFocus_KeyControl()
                    If genmMode = 処理Mode.新規 Then
                        txtDenp.Text = ""
                        txtDenp.Refresh()
                    End If
                End If
                mblnDoubleAction = False

            Case F担当
                mblnChk_Cancel = False
                fnc検索ByMasterGet(-14, Nothing)
                CntFP.cntsubFP_Disp(1)
                subSetFocus_KeyControl()

            ' After a Yes (No is the default button), flags are cleared for the past twelve months
            ' through today, and the status line reports success or failure.
            Case F印刷ｸﾘｱ
                strAsk = "伝票印刷対象となっているデータを" & vbCrLf & "　　印刷対象外に変更します。よろしいですか？"
                dlgResult = MessageBox.Show(strAsk, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If dlgResult = System.Windows.Forms.DialogResult.Yes Then
                    intClrTo = CInt(Format(Today, "yyyyMMdd"))
                    intClrFrom = CInt(Format(Today.AddMonths(-12), "yyyyMMdd"))
                    If fncUpdatePrintFlg(intClrFrom, intClrTo) Then
                        CntFP.mcntFPstrMsg = " 伝票印刷対象データを対象外に変更しました"
                    Else
                        CntFP.mcntFPstrMsg = " 印刷済フラグの更新処理に失敗しました"
                    End If
                    CntFP.cntsubFP_Disp(5)
                    CntFP.Refresh()
                End If
                CntFP.cntsubFP_Disp(1)

            Case F設定
                frm設定 = New frmH0501MH_設定
                frm設定.ShowDialog()
                ' Only Yes saves the layout to XML and reads it back. The field data and screen
                ' items are then rebuilt, followed by a reset with key initialisation.
                If frm設定.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                    subSaveMyXML()
                    subXml_画面定義_Read()
                    subXml_to_項目Data()
                    sub画面項目セット処理()
                    sub画面初期化(True)
                    subSetFocus_KeyControl()
                End If
                frm設定.Dispose()
                frm設定 = Nothing
                CntFP.cntsubFP_Disp(1)

            Case F商品履歴
                sub商品売上履歴()
                CntFP.cntsubFP_Disp(1)

            Case F顧客履歴
                sub顧客売上履歴()
                CntFP.cntsubFP_Disp(1)
        End Select
    End Sub

    '-------------------------------------------------------------------------------
    ' 画面定義をXMLに保存する
    '-------------------------------------------------------------------------------
    Private Sub subSaveMyXML()
        Dim sw As System.IO.StreamWriter
        Dim serializer As System.Xml.Serialization.XmlSerializer
        Dim strFileName As String = gstrAPL_PATH & C_FILE_MyXML

        ' Append is False, so each save overwrites the file completely, using the system default
        ' encoding.
        sw = New System.IO.StreamWriter(strFileName, False, System.Text.Encoding.Default)
        serializer = New System.Xml.Serialization.XmlSerializer(GetType(XmlData))

        ' fncMake1Line turns each field's 項目 data into a single line stored on the matching
        ' XmlData property before the object is serialized.
        mXml画面定義.Xml区分 = fncMake1Line(gudt項目Data(KeyCtrl.区分))
        mXml画面定義.Xml納品書印刷 = fncMake1Line(gudt項目Data(KeyCtrl.納品書印刷))
        mXml画面定義.Xml店舗 = fncMake1Line(gudt項目Data(KeyCtrl.店舗))
        mXml画面定義.Xml顧客 = fncMake1Line(gudt項目Data(KeyCtrl.顧客))
        mXml画面定義.Xml客層 = fncMake1Line(gudt項目Data(KeyCtrl.客層))
        mXml画面定義.Xml担当者 = fncMake1Line(gudt項目Data(KeyCtrl.担当者))
        mXml画面定義.Xml備考 = fncMake1Line(gudt項目Data(KeyCtrl.備考))
        mXml画面定義.Xmlレジ番号 = fncMake1Line(gudt項目Data(KeyCtrl.レジ番号))
        mXml画面定義.Xml売上日付 = fncMake1Line(gudt項目Data(KeyCtrl.売上日付))
        mXml画面定義.Xml伝票番号 = fncMake1Line(gudt項目Data(KeyCtrl.伝票番号))

        serializer.Serialize(sw, mXml画面定義)
        sw.Close()
    End Sub

    '-------------------------------------------------------------------------------
    ' 処理区分による画面の設定
    '-------------------------------------------------------------------------------
    Private Sub sub処理区分画面設定(ByVal enmMode As 処理Mode)
        ' 新規 mode fixes the register number to "999" and locks it. 削除 makes the grid read-only and
        ' renames F実行 to "実行", while the other modes use gstrFunc12Nm.
        Select Case enmMode
            Case 処理Mode.新規
                BackColor = gcolB新規
                pnlKey.BackColor = gcolB新規
                pnlTAIL.BackColor = gcolB新規
                lbl処理区分.Text = gstr新規処理
                lbl処理区分.ForeColor = gcolF新規
                mrsMeisai.ReadOnly = False
                CntFP.mcntFPstrB_NAME(F実行) = gstrFunc12Nm
                txtRegi.Text = "999"
                txtRegi.Enabled = False
            Case 処理Mode.変更
                BackColor = gcolB変更
                pnlKey.BackColor = gcolB変更
                pnlTAIL.BackColor = gcolB変更
                lbl処理区分.Text = gstr新規処理
                lbl処理区分.ForeColor = gcolF変更
                lbl処理区分.Text = gstr変更処理
                mrsMeisai.ReadOnly = False
                CntFP.mcntFPstrB_NAME(F実行) = gstrFunc12Nm
                txtRegi.Enabled = True
            Case 処理Mode.削除
                BackColor = gcolB削除
                pnlKey.BackColor = gcolB削除
                pnlTAIL.BackColor = gcolB削除
                lbl処理区分.Text = gstr新規処理
                lbl処理区分.ForeColor = gcolF削除
                lbl処理区分.Text = gstr削除処理
                mrsMeisai.ReadOnly = True
                CntFP.mcntFPstrB_NAME(F実行) = "実行"
                txtRegi.Enabled = True
        End Select
    End Sub

End Class
