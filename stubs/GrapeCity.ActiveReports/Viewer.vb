' Plain stand-in for the ActiveReports Windows viewer (GrapeCity.ActiveReports.Viewer.Win, .Toolbar, GrapeCity.Viewer.Common.Model): shows a section document page by page.
Imports GrapeCity.ActiveReports.Document

Namespace Viewer.Win

    Public Class Viewer
        Inherits UserControl

        Public ReadOnly Property ReportViewer As ReportViewer
        Public ReadOnly Property Toolbar As New Global.GrapeCity.ActiveReports.Toolbar.ViewerToolbar
        Public ReadOnly Property TableOfContents As New TableOfContents
        Private mdoc As SectionDocument
        Private ReadOnly mpnl As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.DarkGray}
        Private ReadOnly mpic As New PictureBox With {.BackColor = Color.White, .Location = New Point(8, 8)}
        Private ReadOnly mlbl As New ToolStripLabel

        Public Sub New()
            ReportViewer = New ReportViewer(Me)
            mpnl.Controls.Add(mpic)
            Controls.Add(mpnl)
            ' The toolbar gets only previous and next buttons and a page label here, without the
            ' print and zoom buttons of the ActiveReports toolbar.
            Controls.Add(Toolbar.ToolStrip)
            Toolbar.ToolStrip.Items.Add(New ToolStripButton("◀", Nothing, Sub() ReportViewer.CurrentPage -= 1))
            Toolbar.ToolStrip.Items.Add(mlbl)
            Toolbar.ToolStrip.Items.Add(New ToolStripButton("▶", Nothing, Sub() ReportViewer.CurrentPage += 1))
            AddHandler mpic.Paint, AddressOf mpic_Paint
        End Sub

        Public Property Document As SectionDocument
            Get
                Return mdoc
            End Get
            Set(ByVal value As SectionDocument)
                mdoc = value
                ReportViewer.CurrentPage = 0
            End Set
        End Property

        Friend Sub subShow()
            Dim intCnt As Integer = If(mdoc Is Nothing, 0, mdoc.Pages.Count)
            mlbl.Text = If(intCnt = 0, "", (ReportViewer.CurrentPage + 1) & " / " & intCnt)
            If 0 < intCnt Then
                Dim siz As SizeF = mdoc.Pages(ReportViewer.CurrentPage).Size
                mpic.Size = New Size(CInt(siz.Width * 96 * ReportViewer.Zoom), CInt(siz.Height * 96 * ReportViewer.Zoom))
            End If
            mpic.Invalidate()
        End Sub

        Private Sub mpic_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
            If mdoc Is Nothing OrElse mdoc.Pages.Count = 0 Then Return
            mdoc.Pages(ReportViewer.CurrentPage).Draw(e.Graphics, 96 * ReportViewer.Zoom)
        End Sub
    End Class

    Public Class ReportViewer
        Private ReadOnly mvwr As Viewer
        Private msngZoom As Single = 1
        Private mintPage As Integer
        ''' <summary>
        ''' MultiplePageCols, MultiplePageRows and ViewType are stored but never read, so this
        ''' viewer always shows one page, while the ActiveReports viewer can show several at once.
        ''' </summary>
        Public Property MultiplePageCols As Integer
        Public Property MultiplePageRows As Integer
        Public Property ViewType As Global.GrapeCity.Viewer.Common.Model.ViewType

        Friend Sub New(ByVal vwr As Viewer)
            mvwr = vwr
        End Sub

        Public Property Zoom As Single
            Get
                Return msngZoom
            End Get
            Set(ByVal value As Single)
                msngZoom = value
                mvwr.subShow()
            End Set
        End Property

        ' The page shown, from 0; kept within the document's pages.
        Public Property CurrentPage As Integer
            Get
                Return mintPage
            End Get
            Set(ByVal value As Integer)
                Dim intCnt As Integer = If(mvwr.Document Is Nothing, 0, mvwr.Document.Pages.Count)
                mintPage = Math.Max(0, Math.Min(value, intCnt - 1))
                mvwr.subShow()
            End Set
        End Property
    End Class

    Public Class TableOfContents
        Public Property Text As String
        Public Property Width As Integer
    End Class

End Namespace

Namespace Toolbar

    Public Class ViewerToolbar
        Public ReadOnly Property ToolStrip As New ToolStrip With {.Dock = DockStyle.Top}
    End Class

End Namespace

Namespace Global.GrapeCity.Viewer.Common.Model

    Public Enum ViewType
        Normal
    End Enum

End Namespace
