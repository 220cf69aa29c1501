Imports GrapeCity.ActiveReports.SectionReportModel

Partial Public Class rptReceipt

    Friend WithEvents PageHeader As PageHeader
    Friend WithEvents GroupHeader1 As GroupHeader
    Friend WithEvents Detail As Detail

    Private Shared Function fncLbl(ByVal strText As String, ByVal x As Single, ByVal y As Single, ByVal w As Single, Optional ByVal sngPt As Single = 11.0!) As Label
        Return New Label With {.Text = strText, .Location = New PointF(x, y), .Size = New SizeF(w, 0.4!), .Font = New Font("ＭＳ ゴシック", sngPt)}
    End Function

    Private Shared Function fncTxt(ByVal strField As String, ByVal x As Single, ByVal y As Single, ByVal w As Single, Optional ByVal strFormat As String = "", Optional ByVal sngPt As Single = 11.0!) As TextBox
        Return New TextBox With {.Name = "txt" & strField, .DataField = strField, .OutputFormat = strFormat, .Location = New PointF(x, y), .Size = New SizeF(w, 0.4!), .Font = New Font("ＭＳ ゴシック", sngPt)}
    End Function

    Private Sub InitializeComponent()
        Me.PageHeader = New PageHeader With {.Name = "PageHeader", .Height = 0.8!}
        Me.GroupHeader1 = New GroupHeader With {.Name = "GroupHeader1", .Height = 4.5!, .NewPage = True, .DataField = "KUBN,TENPO,KYAKU,DDATE,DENP"}
        Me.Detail = New Detail With {.Name = "Detail", .Height = 0}
        Dim lblTitle As Label = fncLbl("領　収　証", 0, 0, 10.85!, 20.0!)
        lblTitle.Alignment = StringAlignment.Center
        Me.PageHeader.Controls.Add(lblTitle)
        Dim txtTotal As TextBox = fncTxt("TURIAGE", 1.2!, 1.4!, 4.0!, "￥#,##0", 20.0!)
        txtTotal.Size = New SizeF(4.0!, 0.5!)
        Me.GroupHeader1.Controls.AddRange({
            fncTxt("KMF_NM", 0, 0, 5.0!, "", 16.0!), fncLbl("様", 5.0!, 0, 0.5!, 16.0!),
            New Line With {.Location = New PointF(0, 0.42!), .Size = New SizeF(5.5!, 0)},
            fncTxt("SNAME1_NM", 0, 0.5!, 1.8!), fncTxt("SNAME2_NM", 1.85!, 0.5!, 1.8!), fncTxt("SNAME3_NM", 3.7!, 0.5!, 1.8!),
            fncLbl("No.", 7.6!, 0, 0.7!), fncTxt("DENP", 8.3!, 0, 2.5!),
            fncLbl("日付", 7.6!, 0.45!, 0.7!), fncTxt("DDATE", 8.3!, 0.45!, 2.5!, "0000/00/00"),
            fncLbl("金額", 0, 1.45!, 1.2!, 16.0!), txtTotal,
            New Line With {.Location = New PointF(0, 1.95!), .Size = New SizeF(5.5!, 0)},
            fncLbl("(内消費税等", 1.2!, 2.05!, 1.4!), fncTxt("TAX", 2.6!, 2.05!, 1.6!, "￥#,##0"), fncLbl(")", 4.2!, 2.05!, 0.3!),
            fncLbl("但　お品代として　上記正に領収いたしました", 0, 2.7!, 6.0!),
            fncTxt("TENPO_NM", 6.5!, 3.4!, 4.3!, "", 14.0!)})
        Me.Sections.AddRange({Me.PageHeader, Me.GroupHeader1, Me.Detail})
    End Sub
End Class
