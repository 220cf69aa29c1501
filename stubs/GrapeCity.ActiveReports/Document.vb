' Plain stand-in for ActiveReports (GrapeCity.ActiveReports.Document): the laid-out pages of a section report and the printer that prints them.
Imports System.Drawing.Printing

Namespace Document

    Public Class SectionDocument
        Public ReadOnly Property Pages As New List(Of Page)
        Public ReadOnly Property Printer As Printer

        Public Sub New()
            Printer = New Printer(Me)
        End Sub
    End Class

    ' One element of a page: a text in a box, or a line across the box (inches from the page corner).
    Public Class PageItem
        Public Property Section As String
        Public Property Text As String
        Public Property Bounds As RectangleF
        Public Property Font As Font
        Public Property Alignment As StringAlignment
        Public Property IsLine As Boolean
    End Class

    Public Class Page
        Public ReadOnly Property Size As SizeF
        Public ReadOnly Property Items As New List(Of PageItem)

        Public Sub New(ByVal sizPage As SizeF)
            Size = sizPage
        End Sub

        ' sngPPI: page units per inch of g. (World-unit fonts and NoClip: Mono's print graphics misplaces point fonts and has an empty clip.)
        Public Sub Draw(ByVal g As Graphics, ByVal sngPPI As Single)
            Using sf As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip) With {.LineAlignment = StringAlignment.Center}
                For Each itm As PageItem In Items
                    Dim rc As New RectangleF(itm.Bounds.X * sngPPI, itm.Bounds.Y * sngPPI, itm.Bounds.Width * sngPPI, itm.Bounds.Height * sngPPI)
                    If itm.IsLine Then
                        g.DrawLine(Pens.Black, rc.Left, rc.Top, rc.Right, rc.Bottom)
                    Else
                        sf.Alignment = itm.Alignment
                        Using fnt As New Font(itm.Font.FontFamily, itm.Font.SizeInPoints * sngPPI / 72, itm.Font.Style, GraphicsUnit.World)
                            g.DrawString(itm.Text, fnt, Brushes.Black, rc, sf)
                        End Using
                    End If
                Next
            End Using
        End Sub
    End Class

    ' The document's print job: PrintPage draws its pages in turn (or the range chosen in a print dialog).
    Public Class Printer
        Inherits PrintDocument

        Private ReadOnly mdoc As SectionDocument
        Private mintPage As Integer
        Private mintLast As Integer
        Public Property Landscape As Boolean

        Friend Sub New(ByVal doc As SectionDocument)
            mdoc = doc
        End Sub

        Public Property PrinterName As String
            Get
                Return PrinterSettings.PrinterName
            End Get
            Set(ByVal value As String)
                PrinterSettings.PrinterName = value
            End Set
        End Property

        ' The A4 paper itself is turned for Landscape (Mono's CUPS printing turns later pages back when asked for landscape).
        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            DefaultPageSettings.Landscape = False
            DefaultPageSettings.PaperSize = If(Landscape, New PaperSize("A4", 1169, 827), New PaperSize("A4", 827, 1169))
            mintPage = 0
            mintLast = mdoc.Pages.Count - 1
            If PrinterSettings.PrintRange = PrintRange.SomePages Then
                mintPage = PrinterSettings.FromPage - 1
                mintLast = Math.Min(mintLast, PrinterSettings.ToPage - 1)
            End If
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            e.Graphics.PageUnit = GraphicsUnit.Point     '(Mono places text in points whatever the unit)
            If mintPage <= mintLast Then mdoc.Pages(mintPage).Draw(e.Graphics, 72)
            mintPage += 1
            e.HasMorePages = mintPage <= mintLast
        End Sub
    End Class

End Namespace
