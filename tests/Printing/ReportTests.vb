Imports H0501MH
Imports Xunit

Namespace Printing
    ''' <summary>
    ''' Tests in this collection run one at a time, because they change the shared print flags.
    ''' </summary>
    <Collection("Printing")>
    Public Class ReportTests

        <Fact>
        Public Sub DeliveryNoteLaysEachSlipOnItsOwnPage()
            ' Both slips share number 1001 but differ in KUBN, and the report gives each its own
            ' page.
            Dim rpt = fncRun(New rptURTZ())

            Assert.Equal(2, rpt.Document.Pages.Count)
            Dim lst1 = fncTexts(rpt, 0), lst2 = fncTexts(rpt, 1)
            ' The slip number appears exactly once in the group header of page 1.
            Assert.Equal(1, rpt.Document.Pages(0).Items.Where(Function(i) i.Section = "GroupHeader1" AndAlso i.Text = "1001").Count())
            ' "-100", "480" and "5,280" are the slip's S_NEBK, TAX and TURIAGE, shown alongside
            ' the line values.
            Assert.True({"売上", "2024/03/15", "鈴木", "4901234567894", "Tシャツ白", "HB-01", "1,500", "3,000", "ジーンズ", "-100", "480", "5,280"}.All(AddressOf lst1.Contains))
            Assert.DoesNotContain("靴下", lst1)
            Assert.True({"返品", "田中", "靴下", "-1", "-500", "-550"}.All(AddressOf lst2.Contains))
            Assert.DoesNotContain("Tシャツ白", lst2)
        End Sub

        <Fact>
        Public Sub DeliveryNoteShowsCustomerAndMemoOnlyWhenSet()
            Try
                ' The Finally block puts both flags back to False, so later tests see them off.
                gblnPrintCompany = False
                gblnPrintMemo = False
                Dim lstOff = fncTexts(fncRun(New rptURTZ()), 0)
                gblnPrintCompany = True
                gblnPrintMemo = True
                Dim lstOn = fncTexts(fncRun(New rptURTZ()), 0)

                ' '山田商事' comes from KMF_NM and '至急' from MEMO1. Each is printed only when its flag
                ' is on.
                Assert.DoesNotContain("山田商事", lstOff)
                Assert.DoesNotContain("至急", lstOff)
                Assert.Contains("山田商事", lstOn)
                Assert.Contains("至急", lstOn)
            Finally
                gblnPrintCompany = False
                gblnPrintMemo = False
            End Try
        End Sub

        <Fact>
        Public Sub ReceiptShowsCustomerClassesTotalAndTaxPerSlip()
            Dim rpt = fncRun(New rptReceipt())

            Assert.Equal(2, rpt.Document.Pages.Count)
            Dim lst1 = fncTexts(rpt, 0)
            ' '法人' is SNAME1_NM, and the amounts are TURIAGE and TAX with a yen sign.
            Assert.True({"山田商事", "法人", "￥5,280", "￥480", "2024/03/15", "本店", "1001"}.All(AddressOf lst1.Contains))
            ' The return slip's negative total prints as -￥550.
            Assert.Contains("-￥550", fncTexts(rpt, 1))
        End Sub
    End Class
End Namespace
