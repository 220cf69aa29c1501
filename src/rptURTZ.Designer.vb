Imports GrapeCity.ActiveReports.SectionReportModel

Partial Public Class rptURTZ

    Friend WithEvents PageHeader As PageHeader
    Friend WithEvents GroupHeader1 As GroupHeader
    Friend WithEvents Detail As Detail
    Friend WithEvents GroupFooter1 As GroupFooter
    Friend lblKMF_NM, lblSKUBN, lblMEMO1 As Label
    Friend txtKMF_NM, txtSKUBN1, txtSKUBN2, txtSKUBN3, txtMEMO1 As TextBox

    Private Shared Function fncLbl(ByVal strText As String, ByVal x As Single, ByVal y As Single, ByVal w As Single, Optional ByVal sngPt As Single = 9.0!) As Label
        Return New Label With {.Text = strText, .Location = New PointF(x, y), .Size = New SizeF(w, 0.22!), .Font = New Font("ＭＳ ゴシック", sngPt)}
    End Function

    Private Shared Function fncTxt(ByVal strField As String, ByVal x As Single, ByVal y As Single, ByVal w As Single, Optional ByVal strFormat As String = "", Optional ByVal sngPt As Single = 9.0!) As TextBox
        Return New TextBox With {.Name = "txt" & strField, .DataField = strField, .OutputFormat = strFormat, .Location = New PointF(x, y), .Size = New SizeF(w, 0.22!),
                                 .Font = New Font("ＭＳ ゴシック", sngPt), .Alignment = If(strFormat.StartsWith("#"), StringAlignment.Far, StringAlignment.Near)}
    End Function

    Private Shared Function fncLine(ByVal y As Single) As Line
        Return New Line With {.Location = New PointF(0, y), .Size = New SizeF(10.85!, 0)}
    End Function

    Private Sub InitializeComponent()
        Me.PageHeader = New PageHeader With {.Name = "PageHeader", .Height = 0.5!}
        Me.GroupHeader1 = New GroupHeader With {.Name = "GroupHeader1", .Height = 1.4!, .NewPage = True, .DataField = "KUBN,TENPO,KYAKU,DDATE,DENP"}
        Me.Detail = New Detail With {.Name = "Detail", .Height = 0.25!}
        Me.GroupFooter1 = New GroupFooter With {.Name = "GroupFooter1", .Height = 1.3!}
        Me.lblKMF_NM = fncLbl("顧客", 0, 0.1!, 0.6!)
        Me.txtKMF_NM = fncTxt("KMF_NM", 0.6!, 0.05!, 4.5!, "", 12.0!)
        Me.lblSKUBN = fncLbl("分類", 0, 0.4!, 0.6!)
        Me.txtSKUBN1 = fncTxt("SKUBN1", 0.6!, 0.4!, 0.6!)
        Me.txtSKUBN2 = fncTxt("SKUBN2", 1.3!, 0.4!, 0.6!)
        Me.txtSKUBN3 = fncTxt("SKUBN3", 2.0!, 0.4!, 0.6!)
        Me.lblMEMO1 = fncLbl("備考", 0, 1.0!, 0.6!)
        Me.txtMEMO1 = fncTxt("MEMO1", 0.6!, 1.0!, 6.0!)
        Dim lblTitle As Label = fncLbl("納　品　書", 0, 0, 10.85!, 16.0!)
        lblTitle.Size = New SizeF(10.85!, 0.4!)
        lblTitle.Alignment = StringAlignment.Center
        Me.PageHeader.Controls.Add(lblTitle)
        Me.GroupHeader1.Controls.AddRange({Me.lblKMF_NM, Me.txtKMF_NM, Me.lblSKUBN, Me.txtSKUBN1, Me.txtSKUBN2, Me.txtSKUBN3,
            fncLbl("区分", 6.4!, 0, 0.8!), fncTxt("KUBN_NM", 7.2!, 0, 1.0!),
            fncLbl("伝票No", 8.4!, 0, 0.8!), fncTxt("DENP", 9.2!, 0, 1.6!),
            fncLbl("店舗", 6.4!, 0.25!, 0.8!), fncTxt("TENPO_NM", 7.2!, 0.25!, 3.6!),
            fncLbl("日付", 6.4!, 0.5!, 0.8!), fncTxt("DDATE", 7.2!, 0.5!, 1.0!, "0000/00/00"),
            fncLbl("担当", 8.4!, 0.5!, 0.8!), fncTxt("TANTO_NM", 9.2!, 0.5!, 1.6!),
            fncLine(1.1!),
            fncLbl("JANコード", 0, 1.15!, 1.3!), fncLbl("商品名", 1.35!, 1.15!, 3.2!), fncLbl("品番", 4.6!, 1.15!, 1.4!),
            fncLbl("カラー", 6.05!, 1.15!, 1.0!), fncLbl("サイズ", 7.1!, 1.15!, 0.8!), fncLbl("数量", 7.95!, 1.15!, 0.8!),
            fncLbl("単価", 8.8!, 1.15!, 1.0!), fncLbl("金額", 9.85!, 1.15!, 1.0!),
            fncLine(1.38!)})
        Me.Detail.Controls.AddRange({fncTxt("JAN", 0, 0, 1.3!), fncTxt("JAN_NM", 1.35!, 0, 3.2!), fncTxt("HINBAN", 4.6!, 0, 1.4!),
            fncTxt("COLOR", 6.05!, 0, 1.0!), fncTxt("SSIZE", 7.1!, 0, 0.8!), fncTxt("KOSU", 7.95!, 0, 0.8!, "#,##0"),
            fncTxt("URKIN_N", 8.8!, 0, 1.0!, "#,##0"), fncTxt("URKEI_N", 9.85!, 0, 1.0!, "#,##0")})
        Me.GroupFooter1.Controls.AddRange({fncLine(0.02!),
            fncLbl("数量計", 6.8!, 0.05!, 1.0!), fncTxt("TKOSU", 7.95!, 0.05!, 0.8!, "#,##0"),
            fncLbl("小計値引", 8.8!, 0.3!, 1.0!), fncTxt("S_NEBK", 9.85!, 0.3!, 1.0!, "#,##0"),
            fncLbl("消費税", 8.8!, 0.55!, 1.0!), fncTxt("TAX", 9.85!, 0.55!, 1.0!, "#,##0"),
            fncLbl("合計", 8.8!, 0.8!, 1.0!), fncTxt("TURIAGE", 9.85!, 0.8!, 1.0!, "#,##0"),
            Me.lblMEMO1, Me.txtMEMO1})
        Me.Sections.AddRange({Me.PageHeader, Me.GroupHeader1, Me.Detail, Me.GroupFooter1})
    End Sub
End Class
