Imports H0501MH

Namespace Printing
    ' Print rows as fncMakePrintSQL returns them (+ the SNAME*_NM columns SetSNAME_NM adds): two slips
    ' with the same number, one 売上 with two lines and one 返品 with one line.
    Friend Module SlipData
        ''' <summary>
        ''' The store name fills TENPO_NM on every row, and it defaults to '本店'.
        ''' </summary>
        Friend Function fncSlips(Optional ByVal strTENPO_NM As String = "本店") As DataTable
            Dim dtb As New DataTable
            ' Rows.Add takes values by position, so this column order must match the values in the
            ' rows below.
            For Each strCol As String In "KUBN,KUBN_NM,TENPO,TENPO_NM,KMF_NM,SKUBN1,SKUBN2,SKUBN3,DDATE,DENP,KYAKU,GYO,TANTO,TANTO_NM,JAN,JAN_NM,KOSU,URKIN_N,URKEI_N,SKEIANBN,MIXANBN,HINBAN,COLOR,SSIZE,TKOSU,TURIAGE,S_NEBK,TAX,MEMO1,SNAME1_NM,SNAME2_NM,SNAME3_NM".Split(","c)
                ' Columns ending in NM, plus HINBAN, COLOR, SSIZE and MEMO1, are strings. Every
                ' other column is Decimal.
                dtb.Columns.Add(strCol, If(strCol.EndsWith("NM") OrElse "HINBAN,COLOR,SSIZE,MEMO1".Contains(strCol), GetType(String), GetType(Decimal)))
            Next
            ' Slip-level columns such as TKOSU, TURIAGE, S_NEBK, TAX, MEMO1 and SNAME1_NM repeat
            ' on each line of the same slip.
            dtb.Rows.Add(1, "売上", 1, strTENPO_NM, "山田商事", 3, 0, 0, 20240315, 1001, 5, 1, 1, "鈴木", 4901234567894D, "Tシャツ白", 2, 1500, 3000, 0, 0, "HB-01", "白", "M", 3, 5280, -100, 480, "至急", "法人", "", "")
            dtb.Rows.Add(1, "売上", 1, strTENPO_NM, "山田商事", 3, 0, 0, 20240315, 1001, 5, 2, 1, "鈴木", 4901234567900D, "ジーンズ", 1, 2000, 2000, 0, 0, "HB-02", "青", "L", 3, 5280, -100, 480, "至急", "法人", "", "")
            ' The return slip's line total −500 plus tax −50 gives its total of −550.
            dtb.Rows.Add(2, "返品", 1, strTENPO_NM, "佐藤花子", 0, 0, 0, 20240315, 1001, 5, 1, 2, "田中", 4901234567917D, "靴下", -1, 500, -500, 0, 0, "HB-03", "黒", "F", -1, -550, 0, -50, "", "", "", "")
            Return dtb
        End Function

        Friend Function fncRun(ByVal rpt As GrapeCity.ActiveReports.SectionReport) As GrapeCity.ActiveReports.SectionReport
            rpt.DataSource = fncSlips()
            ' Landscape is set before Run, so the layout is built with it.
            rpt.Document.Printer.Landscape = True
            rpt.Run()
            Return rpt
        End Function

        Friend Function fncTexts(ByVal rpt As GrapeCity.ActiveReports.SectionReport, ByVal intPage As Integer) As List(Of String)
            ' Returns the text of every item drawn on the page, in the page's item order.
            Return rpt.Document.Pages(intPage).Items.Select(Function(i) i.Text).ToList()
        End Function
    End Module
End Namespace
