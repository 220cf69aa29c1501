' Plain stand-in for ActiveReports (GrapeCity.ActiveReports): a section report laid out over a DataTable into pages, and printing of them.
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.SectionReportModel

Public Class SectionReport
    Inherits System.ComponentModel.Component

    Private Const C_MARGIN As Single = 0.4!         '余白(inch)
    Public Property DataSource As Object
    Public ReadOnly Property Document As New SectionDocument
    Public ReadOnly Property Sections As New List(Of Section)
    Private mpg As Page
    Private msngY As Single
    Private msngTop As Single

    ' Page header on each page; per group (GroupHeader.DataField) a header and footer; a detail per row.
    Public Sub Run()
        Dim lstHead As List(Of GroupHeader) = Sections.OfType(Of GroupHeader)().ToList()
        Dim lstFoot As List(Of GroupFooter) = Sections.OfType(Of GroupFooter)().ToList()
        Dim secDetail As Detail = Sections.OfType(Of Detail)().FirstOrDefault()
        Dim drPrev As DataRow = Nothing
        Dim intLv As Integer

        Document.Pages.Clear()
        mpg = Nothing
        For Each dr As DataRow In CType(DataSource, DataTable).Rows
            intLv = 0
            If drPrev IsNot Nothing Then
                intLv = lstHead.FindIndex(Function(h) h.fncKey(dr) <> h.fncKey(drPrev))
                If intLv < 0 Then intLv = lstHead.Count
                subFooters(lstFoot, lstHead.Count, intLv, drPrev)
            End If
            For i As Integer = intLv To lstHead.Count - 1
                If lstHead(i).NewPage AndAlso mpg IsNot Nothing AndAlso msngTop < msngY Then subNewPage(dr)
                subPut(lstHead(i), dr)
            Next
            subPut(secDetail, dr)
            drPrev = dr
        Next
        If drPrev IsNot Nothing Then subFooters(lstFoot, lstHead.Count, 0, drPrev)
        If mpg Is Nothing Then subNewPage(Nothing)
    End Sub

    ' Footers from the innermost group out to level intLv (footers stand innermost first in Sections).
    Private Sub subFooters(ByVal lstFoot As List(Of GroupFooter), ByVal intCnt As Integer, ByVal intLv As Integer, ByVal dr As DataRow)
        For i As Integer = intCnt - 1 To intLv Step -1
            If intCnt - 1 - i < lstFoot.Count Then subPut(lstFoot(intCnt - 1 - i), dr)
        Next
    End Sub

    Private Sub subPut(ByVal sec As Section, ByVal dr As DataRow)
        If sec Is Nothing Then Return
        If mpg Is Nothing OrElse mpg.Size.Height - C_MARGIN < msngY + sec.Height Then subNewPage(dr)
        subPlace(sec, dr)
    End Sub

    Private Sub subPlace(ByVal sec As Section, ByVal dr As DataRow)
        For Each ctl As ReportControl In sec.Controls
            If ctl.Visible Then
                Dim itm As PageItem = ctl.fncItem(dr)
                itm.Section = sec.Name
                itm.Bounds = New RectangleF(ctl.Location.X + C_MARGIN, ctl.Location.Y + msngY, ctl.Size.Width, ctl.Size.Height)
                mpg.Items.Add(itm)
            End If
        Next
        msngY += sec.Height
    End Sub

    Private Sub subNewPage(ByVal dr As DataRow)
        ' The page is always A4 here, turned by Document.Printer.Landscape, with a fixed 0.4 inch
        ' margin, whereas ActiveReports takes paper size and margins from the report's
        ' PageSettings.
        mpg = New Page(If(Document.Printer.Landscape, New SizeF(11.69!, 8.27!), New SizeF(8.27!, 11.69!)))
        Document.Pages.Add(mpg)
        msngY = C_MARGIN
        Dim secHead As PageHeader = Sections.OfType(Of PageHeader)().FirstOrDefault()
        If secHead IsNot Nothing Then subPlace(secHead, dr)
        msngTop = msngY
    End Sub
End Class

Public NotInheritable Class PrintExtension
    ' Prints the document's pages on document.Printer; with blnShowPrintDialog a print dialog comes first.
    Public Shared Function Print(ByVal doc As SectionDocument, ByVal blnShowPrintDialog As Boolean, ByVal blnShowProgressDialog As Boolean, ByVal blnUsePrintingThread As Boolean) As Boolean
        ' blnShowProgressDialog and blnUsePrintingThread are ignored, so printing runs at once on
        ' the calling thread with no progress dialog; ActiveReports can show one and print on a
        ' separate thread.
        If blnShowPrintDialog Then
            Using dlg As New PrintDialog With {.Document = doc.Printer}
                If dlg.ShowDialog() <> DialogResult.OK Then Return False
            End Using
        End If
        doc.Printer.Print()
        Return True
    End Function
End Class
