Imports Xunit
Imports H0501MH
Imports H0501MH.modH0501MH

Namespace Lines

    ' The rules of the slip lines, through the real main screen (sample prices, tax 10 % / 8 %,
    ' tax rounding down, discount rounding to nearest, list extensions rounded).
    <Collection("Forms")>
    Public Class LineTests

        ' A value of the slip's live lines (URTZM) and of its total row (URTZT, DKUBN 0).
        Private Shared Function M(expr As String, denp As Integer, Optional cond As String = "BGYO >= 0") As Decimal
            ' The expression and condition are pasted into the SQL as given. The default BGYO >= 0
            ' takes every line, BGYO = 0 a set's own line and BGYO > 0 its components.
            Return Ui.Num("SELECT " & expr & " FROM URTZM WHERE " & cond & " AND DENP = :P0 AND DELDATE = 0", denp)
        End Function

        Private Shared Function T(col As String, denp As Integer) As Decimal
            Return Ui.Num("SELECT " & col & " FROM URTZT WHERE DKUBN = 0 AND DENP = :P0 AND DELDATE = 0", denp)
        End Function

        <Fact>
        Public Sub TaxClassesGiveTheirLineAmountsTaxAndTotals()
            Dim f = MainScreen.NewSlipWithNumber()
            Dim denp = CInt(f.txtDenp.Text)
            MainScreen.AddLine(f, "4900000000023", "1")     ' class 0: 500 + tax
            MainScreen.AddLine(f, "4900000000030", "2")     ' class 1: 500 tax included (463 without)
            MainScreen.TypeCell(f, "4900000000047")          ' class 2: 1,000 no tax (rate and price locked)
            MainScreen.TypeCell(f, "1")
            ' gudtMeisai is indexed from 1 for grid row 0. For the tax-included class, 1,000 /
            ' 1.08 rounds to 463 per unit, so 2 units give 926.
            Assert.Equal({500D, 550D}, {gudtMeisai(1).decURKEN, gudtMeisai(1).decURKES})
            Assert.Equal({926D, 1000D}, {gudtMeisai(2).decURKEN, gudtMeisai(2).decURKES})
            Assert.Equal({1000D, 1000D}, {gudtMeisai(3).decURKEN, gudtMeisai(3).decURKES})
            Assert.Equal(1000D, CDec(f.mrsMeisai(1, "URKEI").Value))
            ' The item total counts tax-included lines at their taxed amount (500 + 1,000 + 1,000
            ' = 2,500), while tax is added only to class 0: 500 × 10 % = 50.
            Assert.Equal({"4", "2,500", "50", "2,550"}, {f.lblTkosu.Text, f.lblTURkei.Text, f.lblTtax.Text, f.lblTotal.Text})
            Ui.Press(f, Keys.F12)
            Assert.Equal(2550D, T("DATA3", denp))
            ' The per-class amounts are 500, 1,000 and 1,000. The two tax figures are 50 from
            ' class 0 and 1,000 − 926 = 74 taken out of class 1.
            Assert.Equal({500D, 1000D, 1000D, 50D, 74D}, {T("DATA7", denp), T("DATA8", denp), T("DATA9", denp), T("DATA10", denp), T("DATA11", denp)})
        End Sub

        <Fact>
        Public Sub RateSetsTheSalePriceAndSalePriceSetsTheRate()
            Dim f = MainScreen.NewSlipWithNumber()
            MainScreen.TypeCell(f, "4900000000016")
            MainScreen.TypeCell(f, "2")
            MainScreen.TypeCell(f, Nothing)
            ' A rate over 100 % is refused: the cursor stays on the rate and the sale price
            ' remains 1,000.
            MainScreen.TypeCell(f, "101")
            Assert.Contains("確認|割引率は 100% までです", Ui.Log)
            Assert.Equal("WARIBIKI", f.mrsMeisai.CurrentCell.Name)
            Assert.Equal(1000D, CDec(f.mrsMeisai(0, "URKIN").Value))
            MainScreen.TypeCell(f, "15")
            ' 15 % off 1,000 gives 850 a unit, 150 × 2 = 300 off and 1,700 for the line. With tax,
            ' 850 × 1.1 = 935.
            Assert.Equal({850D, 300D, 1700D}, {CDec(f.mrsMeisai(0, "URKIN").Value), CDec(f.mrsMeisai(0, "NEBIKI").Value), CDec(f.mrsMeisai(0, "URKEI").Value)})
            Assert.Equal(935D, gudtMeisai(1).decURKINS)

            MainScreen.TypeCell(f, "4900000000023")
            MainScreen.TypeCell(f, "1")
            MainScreen.TypeCell(f, "400")
            ' A price of 400 against 500 works back to a 20 % rate and 100 off.
            Assert.Equal(20D, CDec(f.mrsMeisai(1, "WARIBIKI").Value))
            Assert.Equal(100D, CDec(f.mrsMeisai(1, "NEBIKI").Value))
            ' 1,700 + 400 = 2,100 in sales, 300 + 100 = 400 in discounts, 210 tax, 2,310 in all.
            Assert.Equal({"2,100", "400", "210", "2,310"}, {f.lblTURkei.Text, f.lblTNebiki.Text, f.lblTtax.Text, f.lblTotal.Text})
        End Sub

        <Fact>
        Public Sub DepartmentLineTakesItsCodeAndPrice()
            Dim f = MainScreen.NewSlipWithNumber()
            ' Code 0 starts a department line, and the cursor moves to the department cell.
            MainScreen.TypeCell(f, "0")
            Assert.Equal("ITEM", f.mrsMeisai.CurrentCell.Name)
            MainScreen.TypeCell(f, "99")
            Assert.Contains("確認|" & gstrMsg部門未登録, Ui.Log)
            Assert.Equal("ITEM", f.mrsMeisai.CurrentCell.Name)
            MainScreen.TypeCell(f, "10")
            Assert.Equal("衣料", f.mrsMeisai(0, "JAN_NM").Value)
            MainScreen.TypeCell(f, "2")
            Assert.Equal("HKIN", f.mrsMeisai.CurrentCell.Name)
            MainScreen.TypeCell(f, "999")
            With gudtMeisai(1)
                ' With tax rounded down, 999 × 1.1 = 1,098.9 gives 1,098 a unit. Two units give
                ' 1,998.
                Assert.Equal({10D, 999D, 1098D, 1998D, 599D}, {CDec(.intBUMON), .decURKIN, .decURKINS, .decURKEN, .decDKIN})
            End With
            ' The tax is 10 % of 1,998 = 199.8, rounded down to 199, for a total of 2,197.
            Assert.Equal({"1,998", "199", "2,197"}, {f.lblTURkei.Text, f.lblTtax.Text, f.lblTotal.Text})
            ' 15 % of 999 is 149.85: rounded to 150.
            MainScreen.TypeCell(f, Nothing)
            MainScreen.TypeCell(f, "15")
            ' 999 − 150 = 849.
            Assert.Equal(849D, CDec(f.mrsMeisai(0, "URKIN").Value))
        End Sub

        <Fact>
        Public Sub SubtotalDiscountLowersTheTotalAndIsSpreadOntoTheLines()
            Dim f = MainScreen.NewSlipWithNumber()
            Dim denp = CInt(f.txtDenp.Text)
            MainScreen.AddLine(f, "4900000000016", "2")
            MainScreen.AddLine(f, "4900000000023", "1")
            ' The box is hidden (the payment dialog fills it); its LostFocus works the total out.
            f.txt小計値引.Text = "101"
            Ui.Call(f, "txt小計値引_LostFocus", f.txt小計値引, EventArgs.Empty)
            ' 2,500 + 250 tax = 2,750, less the 101 discount, gives 2,649.
            Assert.Equal("2,649", f.lblTotal.Text)
            Ui.Press(f, Keys.F12)
            Assert.Equal({2649D, -101D, -101D}, {T("DATA3", denp), T("DATA4", denp), T("DATA6", denp)})
            ' The 101 is shared out over the lines, so their pre-tax sum falls from 2,500 to 2,399
            ' and their taxed sum matches the slip total.
            Assert.Equal(101D, M("SUM(SKEIANBN)", denp))
            Assert.Equal(2399D, M("SUM(URKEI)", denp))
            Assert.Equal(2649D, M("SUM(URKEIS)", denp))
            ' Loaded back (F7): the sales before the subtotal discount, the discount, the total.
            Ui.Press(f, Keys.F7)
            MainScreen.Type(f.txt顧客, "1001")
            MainScreen.EnterSlipNumber(f, denp.ToString)
            Assert.Equal({"2,500", "101", "2,649"}, {f.lblTURkei.Text, f.txt小計値引.Text, f.lblTotal.Text})
            ' F12 on the loaded slip spreads the discount once, not again on top of the stored shares.
            Ui.Press(f, Keys.F12)
            ' Storing the same figures again shows the stored shares were replaced, not added to.
            Assert.Equal({2649D, 101D, 2399D}, {T("DATA3", denp), M("SUM(SKEIANBN)", denp), M("SUM(URKEI)", denp)})
        End Sub

        <Fact>
        Public Sub SetProductIsWrittenWithItsComponentsSpreadOverTheSetLine()
            Dim f = MainScreen.NewSlipWithNumber()
            Dim denp = CInt(f.txtDenp.Text)
            MainScreen.TypeCell(f, "4900000000054")
            MainScreen.TypeCell(f, "1")
            MainScreen.TypeCell(f, Nothing)
            ' A 10 % rate on the set line.
            MainScreen.TypeCell(f, "10")
            Ui.Press(f, Keys.F12)
            ' The set line (BGYO 0) stores 1,620 and, with 10 % tax, 1,782.
            Assert.Equal({1620D, 1782D}, {M("URKEI", denp, "BGYO = 0"), M("URKEIS", denp, "BGYO = 0")})
            Assert.Equal({2D, 3D}, {M("COUNT(*)", denp, "BGYO > 0 AND GYO = 1"), M("SUM(KOSU)", denp, "BGYO > 0")})
            Assert.Equal({1620D, 1782D}, {M("SUM(URKEI)", denp, "BGYO > 0"), M("SUM(URKEIS)", denp, "BGYO > 0")})
        End Sub

        <Fact>
        Public Sub TickedLineIsLeftOutOfTheTotalsAndOfTheSlip()
            Dim f = MainScreen.NewSlipWithNumber()
            Dim denp = CInt(f.txtDenp.Text)
            MainScreen.AddLine(f, "4900000000016", "2")
            MainScreen.AddLine(f, "4900000000023", "1")
            ' The handler is called directly for row 0's delete box, which ticks the shirt line.
            Ui.Call(f, "mrsMeisai_CellContentClick", f.mrsMeisai, New GrapeCity.Win.MultiRow.CellEventArgs(0, "chkDelete"))
            Assert.Equal({"1", "500", "50", "550"}, {f.lblTkosu.Text, f.lblTURkei.Text, f.lblTtax.Text, f.lblTotal.Text})
            Ui.Press(f, Keys.F12)
            ' The single live line that is written is the 500 product. Its total, sales and tax
            ' alone make up the slip.
            Assert.Equal(4900000000023D, M("JAN", denp))
            Assert.Equal({550D, 500D, 50D}, {T("DATA3", denp), T("DATA7", denp), T("DATA10", denp)})
        End Sub

    End Class

End Namespace
