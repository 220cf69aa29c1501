''' <summary>
''' 納品書: one page per slip (区分, store, customer, date, slip number), a line per detail row and
''' the slip's totals. The customer block prints with gblnPrintCompany, the remarks with gblnPrintMemo.
''' </summary>
Public Class rptURTZ
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        InitializeComponent()
        For Each ctl In {lblKMF_NM, txtKMF_NM, lblSKUBN, txtSKUBN1, txtSKUBN2, txtSKUBN3}
            ctl.Visible = gblnPrintCompany
        Next
        lblMEMO1.Visible = gblnPrintMemo
        txtMEMO1.Visible = gblnPrintMemo
    End Sub
End Class
