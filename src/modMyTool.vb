''' <summary>
''' Gathers input helpers for the forms: completing partly typed dates, converting between
''' tax-exclusive and tax-inclusive amounts, picking a printer, opening a calendar popup, parsing
''' formatted numbers, validating JAN codes and sizing text by Shift_JIS byte width. The rounding,
''' tax and JAN work follows one pattern on shared global objects: fill their input fields, call one
''' method, then read an output field. The tax helpers also overwrite the shared department and
''' tax-master records, so a caller must read any earlier results from those objects before calling
''' them again.
''' </summary>
Friend Module modMyTool
    ''' <summary>
    ''' 日付が入っていなければDateTime.Now
    ''' それ以外 特になにもしない
    ''' </summary>
    ''' <param name="strValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function fncCheckDate(strValue As String) As String
        Dim strReturn As String
        Dim intDate As Integer

        Dim strDate As String
        ' Slashes are dropped so that "08/01" and "0801" are handled alike; what is left must be
        ' digits, since CInt throws on anything else.
        strDate = strValue.Replace("/", "")

        ' Today's date as eight digits supplies the leading digits the user left out.
        Dim strSystemDate = Format(Now, "yyyyMMdd")

        If strDate = "" Then
            '日付が入っていなければ、システム日付を入れる
            strReturn = Format(Now, "yyyy/MM/dd")
        Else
            ' The case is the digit count minus one. For example "815" (three digits) takes the
            ' four-digit year from today and adds 815, giving YYYY0815, while "5" keeps today's
            ' year and month and sets the day to 05. Input longer than eight digits matches no
            ' case and leaves intDate at 0.
            Select Case Len(strDate) - 1
                Case 0, 1   'DD   2010/08/01
                    intDate = CInt(strSystemDate.Substring(0, 6)) * 100 + CInt(strDate)
                Case 2, 3   'MMDD   2010/08/01
                    intDate = CInt(strSystemDate.Substring(0, 4)) * 10000 + CInt(strDate)
                ' Five or six digits keep today's first two year digits, so "10801" becomes
                ' CC010801 with a zero-padded year.
                Case 4, 5   'YYMMDD
                    intDate = CInt(strSystemDate.Substring(0, 2)) * 1000000 + CInt(strDate)
                ' Seven digits keep only the first digit of today's year.
                Case 6     'YYMMDD
                    intDate = CInt(strSystemDate.Substring(0, 1)) * 10000000 + CInt(strDate)
                Case 7    'YYYYMMDD
                    intDate = CInt(strDate)
            End Select

            ' Format inserts the slashes and IsDate rejects impossible values such as month 13, in
            ' which case an empty string is returned instead of a date.
            If IsDate(Format(intDate, "####/##/##")) Then
                '日付あり
                strReturn = Format(intDate, "####/##/##")
            Else
                strReturn = ""
            End If

        End If

        Return strReturn

    End Function

    ''' <summary>
    ''' Loads the value, rounding type and digit count into the shared gobj共通4Out5in object with
    ''' mintInHandanKeta fixed at 1, runs sub4Out5In and returns whatever it leaves in mdecOutData.
    ''' </summary>
    Public Function fncRound(decValue As Decimal, intDigit As Integer, intType As Integer) As Decimal
        With gobj共通4Out5in
            .mdecInData = decValue
            .mintInType = intType
            .mintInKETA = intDigit
            .mintInHandanKeta = 1

            .sub4Out5In()
        End With
        Return gobj共通4Out5in.mdecOutData
    End Function

    ''============================================================================================
    ''処理内容  cls共通通貨クラスを使用してタックス計算を行う
    ''============================================================================================
    Public Function fncGet税込額(dec税抜額 As Decimal, int端数処理 As Integer, intBumon As Integer, intDate As Integer) As Decimal
        Dim strMessage As String
        Dim Tax As Decimal = 0
        Dim blnOk As Boolean = True
        ' Tax number 1 is used when no department is passed, that is when intBumon is zero or
        ' negative.
        Dim intZeiNo As Integer = 1     '部門指定がない場合

        ' A department code is resolved through a one-element record array on the shared
        ' gobjBumon; if that lookup fails, blnOk goes False and the tax master is never read.
        If 0 < intBumon Then
            gobjBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}
            gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
            gobjBumon.mudtBUMON(0).mintCD = intBumon


            blnOk = gobjBumon.fnc部門_get()
            If blnOk Then
                intZeiNo = gobjBumon.mudtBUMON(0).mintTAXNO
            End If
        End If

        '税率を取得
        If blnOk Then
            gobjTaxmf.mudtTAXMF = New clsTAXMF.mclsTAXMF.Data(0) {}

            With gobjTaxmf
                .mintKAISYA = gintIni会社
                .mintCD = intZeiNo

                ' The switch value and rates read below are used only when this check returns
                ' True.
                blnOk = .fncTAXMF_Check()

                If blnOk Then
                    '適用期間
                    If .mintZDATE = 0 Or .mintZDATE > intDate Then
                        Tax = .mdecRITU1
                    Else
                        Tax = .mdecRITU2
                    End If
                End If


            End With
        End If

        ' A failed lookup only warns; the conversion below still runs with a rate of 0.
        If blnOk = False Then
            strMessage = "税率の取得失敗。 税率 = 0"
            MessageBox.Show(strMessage, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        With gobj共通TAX
            .mdecTAXOutData = dec税抜額
            .mintInType = int端数処理
            .mintInKeta = 0
            .mintInHandanKeta = 1
            ' CInt rounds to the nearest whole number with ties going to even, so a fractional
            ' rate such as 8.5 reaches the calculator as 8.
            .mintTAX = CInt(Tax)

            ' The exclusive amount goes in through mdecTAXOutData and the result is read back from
            ' mdecTAXInData, so these field names describe the amount's tax state rather than the
            ' direction of data.
            .subTAXIN()

        End With

        fncGet税込額 = gobj共通TAX.mdecTAXInData
    End Function

    ''' <summary>
    ''' Mirrors fncGet税込額 step for step, including the tax-number default, the rate selection, the
    ''' zero-rate warning and the CInt rounding of the rate, but loads the tax-inclusive amount into
    ''' mdecTAXInData, calls subTAXOut and reads the result from mdecTAXOutData.
    ''' </summary>
    Public Function fncGet税抜額(dec税込額 As Decimal, int端数処理 As Integer, intBumon As Integer, intDate As Integer) As Decimal
        Dim strMessage As String
        Dim Tax As Decimal = 0
        Dim blnOk As Boolean = True
        Dim intZeiNo As Integer = 1     '部門指定がない場合

        If 0 < intBumon Then
            gobjBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}
            gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
            gobjBumon.mudtBUMON(0).mintCD = intBumon


            blnOk = gobjBumon.fnc部門_get()
            If blnOk Then
                intZeiNo = gobjBumon.mudtBUMON(0).mintTAXNO
            End If
        End If

        '税率を取得
        If blnOk Then
            gobjTaxmf.mudtTAXMF = New clsTAXMF.mclsTAXMF.Data(0) {}

            With gobjTaxmf
                .mintKAISYA = gintIni会社
                .mintCD = intZeiNo

                blnOk = .fncTAXMF_Check()

                If blnOk Then
                    '適用期間
                    If .mintZDATE = 0 Or .mintZDATE > intDate Then
                        Tax = .mdecRITU1
                    Else
                        Tax = .mdecRITU2
                    End If
                End If


            End With
        End If

        If blnOk = False Then
            strMessage = "税率の取得失敗。 税率 = 0"
            MessageBox.Show(strMessage, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        With gobj共通TAX
            .mdecTAXInData = dec税込額
            .mintInType = int端数処理
            .mintInKeta = 0
            .mintInHandanKeta = 1
            .mintTAX = CInt(Tax)

            .subTAXOut()

        End With

        fncGet税抜額 = gobj共通TAX.mdecTAXOutData
    End Function

    ''' <summary>
    ''' 対象のプリンターが設定されているかのチェック
    ''' </summary>
    ''' <param name="strMyPrinter"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function fncCheckPrinter(strMyPrinter As String) As String
        ' Returns strMyPrinter if it is installed, else gstrIniプリンター if that is installed, else
        ' the default printer, or an empty string when no installed printer reports itself as
        ' default.
        Dim strDefaultPrinter As String = ""
        Dim blnIniPrinterFlg As Boolean = False
        ' One PrinterSettings instance is reused; assigning PrinterName lets IsDefaultPrinter be
        ' asked of each installed printer in turn.
        Dim ps As New System.Drawing.Printing.PrinterSettings

        For Each PrinterName As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            ps.PrinterName = PrinterName
            If ps.IsDefaultPrinter Then
                strDefaultPrinter = PrinterName
            End If

            If PrinterName = gstrIniプリンター Then
                blnIniPrinterFlg = True
            End If

            If PrinterName = strMyPrinter Then
                ' The early return skips the rest of the scan, which does not change the result
                ' because the requested printer wins over both fallbacks.
                Return strMyPrinter
            End If
        Next 'PrinterName

        If blnIniPrinterFlg Then
            Return gstrIniプリンター
        Else
            Return strDefaultPrinter
        End If

    End Function

    ''' <summary>
    ''' カレンダーを表示する
    ''' </summary>
    ''' <param name="sender">コントロール</param>
    ''' <returns>True:成功</returns>
    Public Function fncShowCalendar(ByVal sender As Object, Optional owner As IWin32Window = Nothing) As Boolean


        ' sender must be convertible to Control or this assignment throws; for a disabled control
        ' nothing is shown and the function falls through, returning False.
        Dim conWk As Control = sender
        If conWk.Enabled = True Then
            Dim frm As FrmMCalendar.mFrmMCalendar = New FrmMCalendar.mFrmMCalendar
            frm.Text = "年月日の選択"
            ' The popup opens just under the control's bottom-left corner, converted to screen
            ' coordinates.
            Dim P As New Point(0, conWk.Height)
            frm.Location = conWk.PointToScreen(P)
            frm.Ini週開始曜日 = gintIni週開始曜日
            ' The control's text, slashes removed, seeds the calendar only if it is numeric and
            ' forms a valid date as 0000/00/00; otherwise the calendar starts from gintSTART_Date.
            If IsNumeric(Replace(conWk.Text, "/", "")) AndAlso IsDate(Format(CLng(Replace(conWk.Text, "/", "")), "0000/00/00")) Then
                frm.mclMCalender1.SelectionEnd = Format(Format(CInt(Replace(conWk.Text, "/", "")), "0000/00/00"), "")
            Else

                frm.mclMCalender1.SelectionEnd = Format(gintSTART_Date, "0000/00/00")

            End If
            frm.ShowDialog(owner)

            ' The control text is overwritten, in yyyy/MM/dd form, only when the popup reports a
            ' confirmed choice.
            If frm.mblnOutFlag = True Then
                conWk.Text = Format(frm.mdtmOutDate, "yyyy/MM/dd")
            End If
            ' The flag is copied before Dispose so the return value does not depend on the
            ' disposed form.
            Dim blnOutFlag As Boolean = frm.mblnOutFlag
            frm.Dispose()
            Return blnOutFlag
        End If

    End Function

    ''' <summary>
    ''' 課税区分のより名称を返す
    ''' </summary>
    ''' <param name="intTax">課税区分</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function fncGetTaxName(ByVal intTax As Integer) As String
        Dim strTaxName As String = ""

        ' 0 maps to 外税 (tax added on top), 1 to 内税 (tax included) and 2 to 非課税 (not taxed); any
        ' other value gives an empty string.
        Select Case intTax
            Case 0
                strTaxName = "外税"
            Case 1
                strTaxName = "内税"
            Case 2
                strTaxName = "非課税"
        End Select

        Return strTaxName

    End Function

    ''' <summary>
    ''' nullチェック
    '''    “,”、“\”を取り除く Gcom使用の為
    ''' </summary>
    ''' <param name="objValue"></param>
    ''' <returns>
    ''' Nothingの場合　"0"を返却
    ''' それ以外 カンマと\を取り除いた文字列を返す
    ''' </returns>
    ''' <remarks></remarks>
    Public Function fncCheckNothing(objValue As Object) As String
        Dim strReturn As String = ""
        ' Only Nothing becomes "0"; an empty string comes back empty. Otherwise commas and
        ' backslashes are stripped, so "\1,234" becomes "1234".
        If objValue Is Nothing Then
            Return "0"
        Else
            strReturn = Replace(objValue.ToString, ",", "")
            strReturn = Replace(strReturn, "\", "")
            Return strReturn
        End If
    End Function

    '------------------------------------------------------------------------------
    '   機能    :数字に変換
    '------------------------------------------------------------------------------

    Public Function fncCheck_CInt(strValue As String) As Integer
        ' Blank or all-space input gives 0. Commas, slashes and colons are stripped before
        ' conversion, so "1,234" gives 1234 and "12:30" gives 1230; anything still non-numeric, or
        ' outside Integer range, makes CInt throw.
        If Trim(strValue) = "" Then
            fncCheck_CInt = 0
            Exit Function
        End If

        Dim strPasteValue As String = Replace(strValue, ",", "")

        strPasteValue = Replace(strPasteValue, "/", "")
        strPasteValue = Replace(strPasteValue, ":", "")

        fncCheck_CInt = CInt(strPasteValue)
    End Function

    ''' <summary>
    ''' Same stripping as fncCheck_CInt but converts to Long, so values past the Integer range, such
    ''' as 13-digit codes, fit.
    ''' </summary>
    Public Function fncCheck_CLng(strValue As String) As Long
        If Trim(strValue) = "" Then
            fncCheck_CLng = 0
            Exit Function
        End If

        Dim strPasteValue As String = Replace(strValue, ",", "")

        strPasteValue = Replace(strPasteValue, "/", "")
        strPasteValue = Replace(strPasteValue, ":", "")

        fncCheck_CLng = CLng(strPasteValue)
    End Function

    ''' <summary>
    ''' JANコードのチェックDigitの
    ''' </summary>
    ''' <remarks></remarks>
    Public Function fncCheckJAN_Tool(strJanValue As String, blnChk_Cancel As Boolean) As Boolean
        fncCheckJAN_Tool = False
        Dim strErMessage As String = ""

        ' An empty code or one equal to zero is reported as missing; a non-numeric code makes CLng
        ' throw before any message is built.
        If strJanValue <> "" AndAlso CLng(strJanValue) <> 0 Then

        Else
            strErMessage = "商品コードの入力がありません"
        End If

        If strErMessage = "" Then
            gobj共通JAN.mlngInJAN = CLng(strJanValue)

            ' The check-digit test is done by the shared gobj共通JAN object on the value placed in
            ' mlngInJAN.
            If gobj共通JAN.fncＪＡＮ_Chk() Then
                'オッケー
                fncCheckJAN_Tool = True
            Else
                'チェックディジットエラー
                strErMessage = "商品コードのチェックディジット エラー"
            End If
        End If

        ' blnChk_Cancel True only silences the message box; the function still returns False for a
        ' missing or invalid code.
        If strErMessage <> "" AndAlso blnChk_Cancel = False Then
            MessageBox.Show(strErMessage, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Function

    ''' <summary>
    ''' 指定された長さのテキストがなければ、空白を追加する
    ''' </summary>
    ''' <param name="strSource">文字列</param>
    ''' <param name="intWidth">指定された文字数</param>
    ''' <returns>指定された長さの文字列</returns>
    ''' <remarks></remarks>
    Public Function fncPadRightByte(strSource As String, intWidth As Integer) As String
        fncPadRightByte = strSource
        ' Width is measured in Shift_JIS bytes, where full-width characters count 2 and half-width
        ' characters 1. For "あA" (3 bytes) and width 6, three spaces are added; a string already
        ' at or over the width is returned unchanged.
        Dim i As Integer = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strSource)

        If intWidth > i Then
            fncPadRightByte = strSource & Space(intWidth - i)
        End If
    End Function
    ''' <summary>
    ''' 指定されたバイト数に縮める
    ''' </summary>
    ''' <param name="strSource">文字列</param>
    ''' <param name="intWidth">バイト数(半角が1)</param>
    ''' <returns>指定された長さのバイト数</returns>
    ''' <remarks></remarks>
    Public Function fncTrimByteSize(ByVal strSource As String, ByVal intWidth As Integer) As String
        Dim i As Integer
        ' Concatenating with "" turns Nothing into an empty string, so a Nothing argument skips
        ' the loop and yields "" rather than throwing.
        Dim ret As String = "" & strSource
        i = ret.Length
        ' Characters are dropped from the end one at a time until the Shift_JIS byte count fits,
        ' so a double-byte character is never split; "あいう" with width 5 gives "あい" (4 bytes).
        Do While (i >= 1)
            ret = strSource.Substring(0, i)
            Dim t = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(ret)
            If t <= intWidth Then
                Exit Do
            End If
            i = i - 1
        Loop
        ' Not even the first character fits.
        If i < 1 Then ret = ""

        Return ret

    End Function

    ''' <summary>
    ''' 文字列が2バイトキャラクターを含んでいる
    ''' </summary>
    ''' <param name="strStr">文字列</param>
    ''' <returns>Treu:含んでいる False:含んでいない</returns>
    ''' <remarks></remarks>
    Public Function fncCheck_2ByteStr(strStr As String) As Boolean

        ' Each character that takes two Shift_JIS bytes makes the byte count exceed the character
        ' count; half-width katakana take one byte, so a string made only of them reports False.
        Dim inLen As Integer = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strStr)

        If strStr.Length = inLen Then
            Return False
        Else
            Return True
        End If

    End Function


End Module
