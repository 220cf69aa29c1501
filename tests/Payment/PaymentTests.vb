' F5 会計: the payment dialog frmH0501MH_会計, opened modally and driven through its handlers.
Imports Xunit
Imports H0501MH
Imports H0501MH.modH0501MH

''' <summary>
''' xUnit runs tests in one collection one at a time. These tests share gobjCommDB, gudtGoukei,
''' genmMode and the Ui queue.
''' </summary>
<Collection("Forms")>
Public Class PaymentTests

    ''' <summary>
    ''' The flag is true only while drive runs on the dialog's thread. keep re-queues itself only
    ''' while it is set.
    ''' </summary>
    Private mblnDriving As Boolean

    ' Starts the program state as modH0501MH does, then opens the dialog for 売価 1,000 + tax 100
    ' and runs drive inside its modal loop; message boxes are answered Yes/OK.
    Private Function Run(drive As Action(Of frmH0501MH_会計)) As frmH0501MH_会計
        ' The program state is started once per process and reused by later runs.
        If gobjCommDB Is Nothing Then
            gobjCommDB = New clsCommDB.mclsCommDB
            Assert.True(fncStartMain())
            ' fncInitDB returns an empty string on success.
            Assert.Equal("", fncInitDB())
        End If
        Ui.StartAnswering()
        ' The log is cleared so Contains assertions see only this run's messages.
        Ui.Log.Clear()
        genmMode = 処理Mode.新規
        ' Indexes 0 and 1 exist before payment. After F12 the payment rows are found at index 2
        ' and up, and after F1 the array is still 2 long.
        ReDim gudtGoukei(1)
        gudtGoukei(1).lngTANTO = 1
        ' Sale price 1,000 plus tax 100 gives a slip total of 1,100 with no subtotal discount.
        Dim frm As New frmH0501MH_会計 With {.mdec売価計 = 1000, .mdec消費税 = 100, .mdec伝票合計 = 1100, .mdec小計値引 = 0}
        Dim err As Exception = Nothing
        Dim keep As Func(Of Form, Boolean) = Nothing
        ' keep claims an answer only for this dialog. While driving, it puts itself back in the
        ' queue each time it is used.
        keep = Function(f)
                   If f IsNot frm Then Return False
                   If mblnDriving Then Ui.Answers.Enqueue(keep)
                   Return True
               End Function
        ' The first answer claims the dialog, turns driving on, queues keep, and posts drive with
        ' BeginInvoke. drive therefore runs on the UI thread inside ShowDialog's modal loop, and
        ' its exception is stored rather than thrown there.
        Ui.Answers.Enqueue(Function(f)
                               If f IsNot frm Then Return False
                               mblnDriving = True
                               Ui.Answers.Enqueue(keep)
                               frm.BeginInvoke(Sub()
                                                   Try
                                                       drive(frm)
                                                   Catch ex As Exception
                                                       err = ex
                                                   End Try
                                                   mblnDriving = False
                                               End Sub)
                               Return True
                           End Function)
        frm.ShowDialog()
        Ui.Answers.Clear()
        ' Rethrows drive's exception with its original stack, so an assertion failing inside the
        ' dialog fails the test.
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
        Return frm
    End Function

    Private Shared Sub Pay(frm As frmH0501MH_会計, strAmount As String, key As Keys)
        frm.txt金額.Text = strAmount
        Ui.Press(frm, key)
    End Sub

    <Fact>
    Public Sub F12IsRefusedUntilTheBalanceIsZero()
        Dim frm = Run(Sub(f)
                          ' Paying 500 leaves 1,100 − 500 = 600. F12 then shows the refusal
                          ' message, and the dialog stays open.
                          Pay(f, "500", Keys.F5)
                          Ui.Press(f, Keys.F12)
                          Assert.Equal("600", f.lbl残金額.Text)
                          Assert.True(f.Visible)
                          Assert.Contains("確認|残金額が ゼロ ではありません。  処理を中止します。", Ui.Log)
                          Pay(f, "600", Keys.F5)
                          Ui.Press(f, Keys.F12)
                      End Sub)
        Assert.Equal(DialogResult.Yes, frm.DialogResult)
        ' The two payments are stored in order at indexes 2 and 3.
        Assert.Equal({500D, 600D}, {gudtGoukei(2).DecDATA1, gudtGoukei(3).DecDATA1})
    End Sub

    <Fact>
    Public Sub TenderTypedAndLeftTakesTheCodeOfItsOwnList()
        Dim frm = Run(Sub(f)
                          ' Moving focus off each box is what fills the next value: tender 3 shows
                          ' 売掛, and credit 2 is named 社員売掛 in the grid row.
                          f.txt金額.Text = "1,100"
                          f.txtTender.Focus()
                          f.txtTender.Text = "3"
                          f.txtCredit.Focus()
                          Assert.Equal("売掛", f.lblCredit.Text)
                          f.txtCredit.Text = "2"
                          f.txt回数.Focus()
                          Ui.Call(f, "txt回数_KeyDown", f.txt回数, New KeyEventArgs(Keys.Enter))
                          Assert.Equal("社員売掛", f.dgv会計.Rows(0).Cells("CREDIT_NM").Value)
                          Ui.Press(f, Keys.F12)
                      End Sub)
        Assert.Equal(DialogResult.Yes, frm.DialogResult)
        ' The single payment row holds DKUBN 3, DATA3 2 (the credit code) and DATA4 0.
        Assert.Equal({3D, 2D, 0D}, {gudtGoukei(2).intDKUBN, gudtGoukei(2).DecDATA3, gudtGoukei(2).DecDATA4})
    End Sub

    <Theory>
    <InlineData("txt小計割引", "10", "990", "110", 2)>
    <InlineData("txt小計値引", "100", "1,000", "100", 1)>
    <InlineData("txt小計値引", "", "1,100", "0", 1)>
    Public Sub DiscountByRateOrAmountChangesTheTotal(strBox As String, strValue As String, strTotal As String, strDiscount As String, int区分 As Integer)
        Dim frm = Run(Sub(f)
                          ' The leading underscore names the backing field that VB creates for a
                          ' WithEvents control.
                          Dim box = DirectCast(Ui.GetField(f, "_" & strBox), Control)
                          box.Text = strValue
                          ' The Validated handler is called directly instead of being reached by a
                          ' focus change.
                          Ui.Call(f, strBox & "_Validated", box, EventArgs.Empty)
                          Assert.Equal(strTotal, f.lbl伝票合計.Text)
                          Assert.Equal(strTotal, f.lbl残金額.Text)
                          Assert.Equal(strDiscount, f.txt小計値引.Text)
                          Pay(f, strTotal, Keys.F5)
                          Ui.Press(f, Keys.F12)
                      End Sub)
        Assert.Equal(DialogResult.Yes, frm.DialogResult)
        Assert.Equal(CDec(strTotal), frm.mdec伝票合計)
        Assert.Equal(CDec(strDiscount), frm.mdec小計値引)
        Assert.Equal(int区分, gint小計値引区分)
    End Sub

    <Fact>
    Public Sub TenderPickedFromTheListAddsTheRowAndTheListKeepsItsWidth()
        Run(Sub(f)
                ' The width is taken before the list is opened and checked again after it closes.
                Dim intWidth = f.cboTender.Width
                f.txt金額.Text = "500"
                Ui.Call(f, "cboTender_DropDown", f.cboTender, EventArgs.Empty)
                f.cboTender.SelectedIndex = 0
                Ui.Call(f, "cboTender_SelectionChangeCommitted", f.cboTender, EventArgs.Empty)
                Ui.Call(f, "cboTender_DropDownClosed", f.cboTender, EventArgs.Empty)
                Assert.Equal(intWidth, f.cboTender.Width)
                ' Choosing the first tender with 500 adds a row, so the balance falls to 600.
                Assert.Equal("600", f.lbl残金額.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeletingAPaymentRowRestoresTheBalanceAndF1GoesBack()
        Dim frm = Run(Sub(f)
                          Pay(f, "500", Keys.F7)
                          Assert.Equal("600", f.lbl残金額.Text)
                          ' A click on column 5 of row 0 removes that payment, and the balance
                          ' returns to 1,100.
                          Ui.Call(f, "dgv会計_CellClick", f.dgv会計, New DataGridViewCellEventArgs(5, 0))
                          Assert.Equal(0, f.dgv会計.RowCount)
                          Assert.Equal("1,100", f.lbl残金額.Text)
                          ' F1 closes the dialog with Cancel, and no payment is added to
                          ' gudtGoukei.
                          Ui.Press(f, Keys.F1)
                          Assert.False(f.Visible)
                      End Sub)
        Assert.Equal(DialogResult.Cancel, frm.DialogResult)
        Assert.Equal(2, gudtGoukei.Length)
    End Sub

    <Fact>
    Public Sub F3ResetsDiscountPaymentsAndBalance()
        Run(Sub(f)
                f.txt小計割引.Text = "10"
                Ui.Call(f, "txt小計割引_Validated", f.txt小計割引, EventArgs.Empty)
                Pay(f, "500", Keys.F5)
                ' F3 clears the payment rows, sets the discount and amount to 0, returns both
                ' totals to 1,100, and leaves the rate box editable.
                Ui.Press(f, Keys.F3)
                Assert.Equal(0, f.dgv会計.RowCount)
                Assert.Equal({"1,100", "1,100", "0", "0"}, {f.lbl伝票合計.Text, f.lbl残金額.Text, f.txt小計割引.Text, f.txt金額.Text})
                Assert.False(f.txt小計割引.ReadOnly)
            End Sub)
    End Sub

End Class
