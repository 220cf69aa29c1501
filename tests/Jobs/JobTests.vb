Imports Xunit
Imports H0501MH
Imports H0501MH.modH0501MH

''' <summary>
''' Tests in the same xUnit collection run one after another, never in parallel. They share one main
''' screen, the globals of modH0501MH and the sample database.
''' </summary>
<Collection("Forms")>
Public Class JobTests

    <Fact>
    Public Sub StartShowsTheHeaderAndConfirmsTheStaff()
        ' Screen() creates the main form on first use and reuses it afterwards. Header slots 8 and
        ' 9 carry the staff code and name, as the Shift+F1 test also shows.
        Dim f = MainScreen.Screen()
        Assert.True(f.Visible)
        Assert.Equal("売上伝票 入力", f.CntHP.mcntHP_NAME(0))
        Assert.Equal("H0501MH", f.CntHP.mcntHP_NAME(1))
        Assert.Equal("1", f.CntHP.mcntHP_NAME(4))
        Assert.Equal("1", f.CntHP.mcntHP_NAME(8))
        Assert.Equal("山田 太郎", f.CntHP.mcntHP_NAME(9))
        Assert.Equal("本店", f.lblTenpoNM.Text)
        Assert.Equal("区分", f.lbl区分.Text)
    End Sub

    ' Fills the header of a new slip as a user types it: customer, customer type, staff.
    Private Function NewHeader(Optional customer As String = "1001") As frmH0501MH
        ' No slip number is taken here, so the tests can drive EnterSlipNumber themselves.
        Dim f = MainScreen.NewSlip()
        MainScreen.Type(f.txt顧客, customer)
        MainScreen.Type(f.txt客層, "1")
        MainScreen.Type(f.txtTanto, "1")
        Return f
    End Function

    <Fact>
    Public Sub BlankSlipNumberTakesTheNextNumberAndOpensTheLines()
        Dim f = NewHeader()
        Assert.Equal("鈴木 一郎", f.lbl顧客NM.Text)
        Assert.Equal("999", f.txtRegi.Text)
        ' NEXTVAL advances the sequence, so the blank slip number that follows draws the next
        ' value, before + 1. This holds only if nothing else draws from the sequence in between.
        Dim before = CInt(Ui.Scalar("SELECT URITZ_SEQ.NEXTVAL FROM DUAL"))
        MainScreen.EnterSlipNumber(f, "")
        Assert.Equal(before + 1, CInt(f.txtDenp.Text))
        ' The single row is the empty line that waits for the first product. Once a number is
        ' taken, the header keys are locked.
        Assert.Equal(1, f.mrsMeisai.RowCount)
        Assert.False(f.cboKUBUN.Enabled)
        Assert.False(f.txt顧客.Enabled)
    End Sub

    <Fact>
    Public Sub HeaderChecksRefuseMissingAndDuplicateKeys()
        Dim f = MainScreen.NewSlip()
        MainScreen.EnterSlipNumber(f, "")
        ' Each answered message box is logged as "caption|text". Without a customer the number is
        ' refused and no line opens.
        Assert.Contains("確認|得意先の入力がありません", Ui.Log)
        Assert.Equal(0, f.mrsMeisai.RowCount)

        ' Customer 1009 gives the deleted warning while being typed, and its slip number is then
        ' refused as unregistered.
        f = NewHeader("1009")
        Assert.Contains(Ui.Log, Function(l) l.Contains("は削除されています"))
        ' Cleared so that the next Contains sees only messages from the following step.
        Ui.Log.Clear()
        MainScreen.EnterSlipNumber(f, "1")
        Assert.Contains("確認|得意先コードの登録がありません", Ui.Log)

        MainScreen.Type(f.txtDDate, Format(Today.AddYears(-1), "yyyy/MM/dd"))
        Assert.Contains(Ui.Log, Function(l) l.StartsWith("確認|売上ロック日 "))
        ' After the sales-lock message is answered, the date box keeps the focus.
        Assert.True(f.txtDDate.Focused)

        Dim denp = RegisteredSlip()
        f = NewHeader()
        ' Reusing the number of a slip already registered is refused as a duplicate, and no line
        ' opens.
        MainScreen.EnterSlipNumber(f, denp.ToString)
        Assert.Contains(Ui.Log, Function(l) l.StartsWith("確認|既にこの伝票はあります"))
        Assert.Equal(0, f.mrsMeisai.RowCount)
    End Sub

    <Fact>
    Public Sub ProductCodeFillsTheLineAndQuantityRecomputesTheTotals()
        Dim f = MainScreen.NewSlipWithNumber()
        ' Two shirts at 1,000 give 2,000, then 200 tax at 10 % and 2,200 in all. The second row is
        ' the empty line that AddLine moves on to.
        MainScreen.AddLine(f, "4900000000016", "2")
        Assert.Equal("シャツ", f.mrsMeisai(0, "JAN_NM").Value)
        Assert.Equal(2D, CDec(f.mrsMeisai(0, "KOSU").Value))
        Assert.Equal("2", f.lblTkosu.Text)
        Assert.Equal("2,000", f.lblTURkei.Text)
        Assert.Equal("200", f.lblTtax.Text)
        Assert.Equal("2,200", f.lblTotal.Text)
        Assert.Equal(2, f.mrsMeisai.RowCount)
    End Sub

    <Fact>
    Public Sub F12RegistersTheSlipWithItsLinesAndTotals()
        Dim f = MainScreen.NewSlipWithNumber()
        Dim denp = CInt(f.txtDenp.Text)
        MainScreen.AddLine(f, "4900000000016", "2")
        MainScreen.AddLine(f, "4900000000023", "1")
        Ui.Press(f, Keys.F12)
        ' Two live lines are stored. The taxed total is (2 × 1,000 + 500) × 1.1 = 2,750, and the
        ' DKUBN 1 rows add up to the same figure. Afterwards the screen is back to a blank slip.
        Assert.Equal(2D, Ui.Num("SELECT COUNT(*) FROM URTZM WHERE DENP = :P0 AND DELDATE = 0", denp))
        Assert.Equal(2750D, Ui.Num("SELECT DATA3 FROM URTZT WHERE DENP = :P0 AND DKUBN = 0 AND DELDATE = 0", denp))
        Assert.Equal(2750D, Ui.Num("SELECT SUM(DATA1) FROM URTZT WHERE DENP = :P0 AND DKUBN = 1 AND DELDATE = 0", denp))
        Assert.Equal("", f.txtDenp.Text)
        Assert.Equal(0, f.mrsMeisai.RowCount)
    End Sub

    <Fact>
    Public Sub F5PaysByCreditAndRegistersTheSlipWithItsPaymentRow()
        Dim f = MainScreen.NewSlipWithNumber()
        Dim denp = CInt(f.txtDenp.Text)
        MainScreen.AddLine(f, "4900000000016", "1")
        ' Queued before F5 is pressed. It answers only the payment dialog and returns False for
        ' anything else, so message boxes get the default answer. The 1,100 balance is one shirt
        ' plus 10 % tax.
        Ui.Answers.Enqueue(Function(d)
                               Dim pay = TryCast(d, frmH0501MH_会計)
                               If pay Is Nothing Then Return False
                               Assert.Equal("1,100", pay.lbl残金額.Text)
                               ' F6 credit: card 3, 3 instalments, Enter adds the row; F12 at zero balance.
                               pay.txt金額.Text = "1,100"
                               Ui.Press(pay, Keys.F6)
                               pay.txtCredit.Text = "3"
                               ' The validated and key handlers are called directly, because
                               ' setting Text alone does not raise those events.
                               Ui.Call(pay, "txtCredit_Validated", pay.txtCredit, EventArgs.Empty)
                               pay.txt回数.Text = "3"
                               Ui.Call(pay, "txt回数_KeyDown", pay.txt回数, New KeyEventArgs(Keys.Enter))
                               Assert.Equal("0", pay.lbl残金額.Text)
                               Ui.Press(pay, Keys.F12)
                               Return True
                           End Function)
        ' Press returns only after the modal payment dialog closes. Ui's timer hands that dialog
        ' to the queued handler.
        Ui.Press(f, Keys.F5)
        Assert.Equal(1100D, Ui.Num("SELECT DATA1 FROM URTZT WHERE DENP = :P0 AND DKUBN = 2 AND DELDATE = 0", denp))
        ' The payment row (DKUBN 2) stores the credit fields typed in the dialog, both 3 here.
        Assert.Equal(3D, Ui.Num("SELECT DATA3 FROM URTZT WHERE DENP = :P0 AND DKUBN = 2 AND DELDATE = 0", denp))
        Assert.Equal(3D, Ui.Num("SELECT DATA4 FROM URTZT WHERE DENP = :P0 AND DKUBN = 2 AND DELDATE = 0", denp))
        Assert.Equal(0, f.mrsMeisai.RowCount)
    End Sub

    ' Registers a slip of two shirts for customer 1001 and returns its number.
    Private Function RegisteredSlip() As Integer
        Dim f = MainScreen.NewSlipWithNumber()
        Dim denp = CInt(f.txtDenp.Text)
        MainScreen.AddLine(f, "4900000000016", "2")
        Ui.Press(f, Keys.F12)
        Return denp
    End Function

    ' F7 or F8, then the slip's key typed and Enter on its number loads it.
    Private Function LoadSlip(key As Keys, denp As Integer) As frmH0501MH
        Dim f = MainScreen.Screen()
        Ui.Press(f, key)
        MainScreen.Type(f.txt顧客, "1001")
        MainScreen.EnterSlipNumber(f, denp.ToString)
        Return f
    End Function

    ' A slip marked for batch printing (print mode 1: the delivery note box ticked).
    Private Function MarkedSlip() As Integer
        Dim f = MainScreen.NewSlipWithNumber()
        f.chkPrint.Checked = True
        Dim denp = CInt(f.txtDenp.Text)
        MainScreen.AddLine(f, "4900000000016", "2")
        Ui.Press(f, Keys.F12)
        ' DATA13 on the total row is the print mark that the ticked box sets on registration.
        Assert.Equal(1D, Ui.Num("SELECT DATA13 FROM URTZT WHERE DENP = :P0 AND DKUBN = 0", denp))
        Return denp
    End Function

    <Fact>
    Public Sub F9ShowsTheMarkedSlipsAndPrintsThemToPdf()
        ' Started before the slip is printed, so its PDFs are written into the returned folder.
        Dim pdfDir = Ui.RunPrinter()
        Dim denp = MarkedSlip()
        ' Another company's line under the same slip keys is not printed with it.
        Ui.Scalar("CREATE TEMPORARY TABLE URTZM_OTHER AS SELECT * FROM URTZM WHERE DENP = :P0", denp)
        ' The copied lines get another KAISYA and are inserted back. The slip number then has
        ' lines in two companies, and printing must still give this slip exactly one row in
        ' gdtbPrint.
        Ui.Scalar("UPDATE URTZM_OTHER SET KAISYA = KAISYA + 1")
        Ui.Scalar("INSERT INTO URTZM SELECT * FROM URTZM_OTHER")
        Ui.Scalar("DROP TEMPORARY TABLE URTZM_OTHER")
        Dim f = MainScreen.NewSlip()
        Dim pages As Integer = 0
        ' The viewer: F9 there (posted, so that the print dialog it opens is answered in turn).
        Ui.Answers.Enqueue(Function(v)
                               If Not TypeOf v Is frmViewH0501MH Then Return False
                               pages = CType(v, frmViewH0501MH).Viewer1.Document.Pages.Count
                               v.BeginInvoke(New Action(Sub() Ui.Call(v, "frmViewH0501MH_KeyDown", v, New KeyEventArgs(Keys.F9))))
                               Return True
                           End Function)
        ' The print dialog: OK.
        Ui.Answers.Enqueue(Function(d)
                               ' Skips the viewer and accepts whatever dialog comes next, which
                               ' here is the print dialog.
                               If TypeOf d Is frmViewH0501MH Then Return False
                               d.DialogResult = DialogResult.OK
                               Return True
                           End Function)
        ' Taken before F9 so that PrintedPdf looks only at files written by this print.
        Dim since = Date.Now
        Ui.Press(f, Keys.F9)
        Assert.True(pages >= 1)
        Assert.Equal(1, gdtbPrint.Select("DENP = " & denp).Length)
        ' Printing clears the print mark.
        Assert.Equal(0D, Ui.Num("SELECT DATA13 FROM URTZT WHERE DENP = :P0 AND DKUBN = 0", denp))
        Dim text = PrintedPdf(pdfDir, since, denp)
        Assert.NotNull(text)
        Assert.Contains("シャツ", text)
    End Sub

    <Fact>
    Public Sub InPrintModeElevenF12PrintsTheSlipAtOnce()
        Dim pdfDir = Ui.RunPrinter()
        Dim f = MainScreen.NewSlipWithNumber()
        Dim denp = CInt(f.txtDenp.Text)
        Dim since = Date.Now
        ' gintPrintMode is global, so it is reset in Finally. Later tests then see mode 1 even if
        ' F12 throws.
        gintPrintMode = 11
        Try
            f.chkPrint.Checked = True
            MainScreen.AddLine(f, "4900000000023", "3")
            Ui.Press(f, Keys.F12)
        Finally
            gintPrintMode = 1
        End Try
        Assert.Equal(0D, Ui.Num("SELECT DATA13 FROM URTZT WHERE DENP = :P0 AND DKUBN = 0", denp))
        ' In mode 11 the ticked slip prints at F12 and its mark is cleared straight away, without
        ' F9.
        Assert.NotNull(PrintedPdf(pdfDir, since, denp))
    End Sub

    ' The text of the first PDF printed since the given time that holds the slip number.
    Private Function PrintedPdf(pdfDir As String, since As Date, denp As Integer) As String
        For i = 1 To 60
            ' The printer writes asynchronously, so the folder is polled 60 times, 500 ms apart
            ' (about 30 s). The one-second slack allows for coarse file timestamps. The result is
            ' the first PDF whose text holds the slip number, or Nothing on timeout.
            Dim text = IO.Directory.GetFiles(pdfDir, "*.pdf").Where(Function(p) IO.File.GetLastWriteTime(p) >= since.AddSeconds(-1)).Select(AddressOf Ui.PdfText).FirstOrDefault(Function(s) s.Contains(denp.ToString))
            If text IsNot Nothing Then Return text
            Threading.Thread.Sleep(500)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub ShiftF3ClearsThePrintMarks()
        Dim denp = MarkedSlip()
        Dim f = MainScreen.NewSlip()
        ' F15 stands for Shift+F3 on the function-key panel, just as F13, F19 and F20 stand for
        ' Shift+F1, F7 and F8 in the tests below.
        Ui.Press(f, Keys.F15)
        Assert.Contains(Ui.Log, Function(l) l.StartsWith("確認|伝票印刷対象となっているデータを"))
        Assert.Equal(0D, Ui.Num("SELECT DATA13 FROM URTZT WHERE DENP = :P0 AND DKUBN = 0", denp))
    End Sub

    ' The staff search: narrows by the name typed and picks with Enter.
    Private Function PickStaff(name As String) As Func(Of Form, Boolean)
        Return Function(d)
                   ' Answers only the staff search: the name goes into its first TextBox and Enter
                   ' picks the match.
                   If Not TypeOf d Is frmMASTER_GET.mfrmMASTER_GET Then Return False
                   Dim txt = d.Controls.OfType(Of TextBox).First()
                   txt.Text = name
                   Ui.SendKey(d, txt, Keys.Enter)
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub ShiftF1ChangesTheStaffAfterThePassword()
        Dim f = MainScreen.NewSlip()
        Try
            ' A wrong password is refused and the search opens again; the right one is taken.
            Ui.Answers.Enqueue(PickStaff("佐藤"))
            ' The four answers are used in order: search, wrong password, search again, right
            ' password.
            Ui.Answers.Enqueue(MainScreen.TypePassword("9999"))
            Ui.Answers.Enqueue(PickStaff("佐藤"))
            Ui.Answers.Enqueue(MainScreen.TypePassword("1234"))
            Ui.Press(f, Keys.F13)
            Assert.Contains("確認|パスワードが違います。担当者入力できません", Ui.Log)
            Assert.Equal("2", f.CntHP.mcntHP_NAME(8))
            Assert.Equal("佐藤 花子", f.CntHP.mcntHP_NAME(9))
            ' The chosen staff also becomes the program's current staff global.
            Assert.Equal(2L, glngIni担当者)
        Finally
            ' Clears answers left unused and switches back to staff 1, so later tests see the
            ' usual header.
            Ui.Answers.Clear()
            Ui.Answers.Enqueue(PickStaff("山田"))
            Ui.Press(f, Keys.F13)
        End Try
        Assert.Equal(1L, glngIni担当者)
    End Sub

    ' The slip numbers (DENP) that a history dialog lists, read when it opens; then Escape closes it.
    Private Function ReadHistory(Of T As Form)(denps As List(Of Integer)) As Func(Of Form, Boolean)
        Return Function(d)
                   If Not TypeOf d Is T Then Return False
                   Dim grids As New List(Of Control)({d})
                   ' Breadth-first walk of the control tree. The list grows as each control's
                   ' children are appended, and the loop ends once the index reaches its end.
                   For i = 0 To Integer.MaxValue
                       If i >= grids.Count Then Exit For
                       grids.AddRange(grids(i).Controls.Cast(Of Control))
                   Next
                   Dim dgv = grids.OfType(Of DataGridView).First(Function(g) g.Columns.Contains("DENP"))
                   denps.AddRange(dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("DENP").Value)))
                   Ui.SendKey(d, d, Keys.Escape)
                   ' True only once Escape has closed the dialog. Otherwise the handler stays
                   ' queued for the next dialog.
                   Return Not d.Visible
               End Function
    End Function

    <Fact>
    Public Sub ShiftF7ShowsTheSalesOfTheLastProductCode()
        Dim denp = RegisteredSlip()
        Dim f = MainScreen.NewSlipWithNumber()
        MainScreen.AddLine(f, "4900000000016", "1")
        Dim denps As New List(Of Integer)
        Ui.Answers.Enqueue(ReadHistory(Of Frm商品売上履歴.mFrm商品売上履歴)(denps))
        Ui.Press(f, Keys.F19)
        ' The history is keyed by the last product code entered on the slip.
        Assert.Equal(4900000000016L, glngMrsJAN)
        Assert.Contains(denp, denps)
    End Sub

    <Fact>
    Public Sub ShiftF8ShowsTheSlipsOfTheCustomer()
        Dim denp = RegisteredSlip()
        Dim f = MainScreen.NewSlip()
        MainScreen.Type(f.txt顧客, "1001")
        Dim denps As New List(Of Integer)
        Ui.Answers.Enqueue(ReadHistory(Of Frm顧客売上履歴.mFrm顧客売上履歴)(denps))
        Ui.Press(f, Keys.F20)
        Assert.Contains(denp, denps)
    End Sub

    <Fact>
    Public Sub F3ClearsTheSlipAndF1ClosesAndSavesTheStaff()
        Dim f = MainScreen.NewSlipWithNumber()
        MainScreen.AddLine(f, "4900000000016", "2")
        ' F3 empties the lines, resets the totals and unlocks the header.
        Ui.Press(f, Keys.F3)
        Assert.Equal(0, f.mrsMeisai.RowCount)
        Assert.Equal("0", f.lblTotal.Text)
        Assert.Equal("", f.txt顧客.Text)
        Assert.True(f.txt顧客.Enabled)

        Dim ini = IO.Path.Combine(Application.StartupPath, "INI", "CommDB.xml")
        ' F1 writes the current staff into CommDB.xml. The file is saved and restored, and the
        ' global reset, so the run's setup is unchanged.
        Dim saved = IO.File.ReadAllBytes(ini)
        Try
            glngIni担当者 = 2
            Ui.Press(f, Keys.F1)
            Assert.True(f.IsDisposed OrElse Not f.Visible)
            Assert.Contains("<Xml担当者>2</Xml担当者>", IO.File.ReadAllText(ini))
        Finally
            IO.File.WriteAllBytes(ini, saved)
            glngIni担当者 = 1
        End Try
        ' F1 closed the form, so Screen() opens a new one, which reads staff 1 again.
        Assert.Equal("1", MainScreen.Screen().CntHP.mcntHP_NAME(8))
    End Sub

    <Fact>
    Public Sub F7LoadsASlipAndF12UpdatesIt()
        Dim denp = RegisteredSlip()
        Dim f = LoadSlip(Keys.F7, denp)
        Assert.Equal(modH0501MH.処理Mode.変更, genmMode)
        Assert.Equal("シャツ", f.mrsMeisai(0, "JAN_NM").Value)
        Assert.Equal("2,200", f.lblTotal.Text)
        ' Enter on the code cell moves on to the quantity. With 3 in it, the total becomes 3 ×
        ' 1,100 = 3,300.
        MainScreen.TypeCell(f, Nothing)
        MainScreen.TypeCell(f, "3")
        Assert.Equal("3,300", f.lblTotal.Text)
        Ui.Press(f, Keys.F12)
        Assert.Equal(3D, Ui.Num("SELECT SUM(KOSU) FROM URTZM WHERE DENP = :P0 AND DELDATE = 0", denp))
        Assert.Equal(3300D, Ui.Num("SELECT DATA3 FROM URTZT WHERE DENP = :P0 AND DKUBN = 0 AND DELDATE = 0", denp))
    End Sub

    <Fact>
    Public Sub F8LoadsASlipFoundByF11AndF12DeletesIt()
        Dim denp = RegisteredSlip()
        Dim f = MainScreen.Screen()
        Ui.Press(f, Keys.F8)
        ' F11: the slip search, narrowed by the number typed, Enter picks it and the slip loads.
        Ui.Answers.Enqueue(Function(d)
                               If Not TypeOf d Is frmSK_DENP_GET.mFrmSK_DENP_GET Then Return False
                               Dim txt = d.Controls.OfType(Of TextBox).First()
                               txt.Text = denp.ToString
                               Ui.SendKey(d, txt, Keys.Enter)
                               Return True
                           End Function)
        Ui.Press(f, Keys.F11)
        ' F8 put the screen in delete mode, and the slip picked by F11 loads with its customer and
        ' its line plus the empty row.
        Assert.Equal(modH0501MH.処理Mode.削除, genmMode)
        Assert.Equal(denp.ToString, f.txtDenp.Text)
        Assert.Equal("1001", f.txt顧客.Text)
        Assert.Equal(2, f.mrsMeisai.RowCount)
        Ui.Press(f, Keys.F12)
        Assert.Equal(0D, Ui.Num("SELECT COUNT(*) FROM URTZT WHERE DENP = :P0 AND DELDATE = 0", denp))
        ' Deleting keeps the total rows and marks them with DELDATE, so none stay live but both
        ' are still stored.
        Assert.Equal(2D, Ui.Num("SELECT COUNT(*) FROM URTZT WHERE DENP = :P0", denp))
    End Sub

End Class
