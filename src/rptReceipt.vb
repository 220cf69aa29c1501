''' <summary>
''' 領収証: one page per slip with the customer and its class names (SNAME1_NM to SNAME3_NM, added by
''' SetSNAME_NM), the slip total with its tax, the date, the store and the slip number.
''' </summary>
Public Class rptReceipt
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
