' Plain stand-in for ActiveReports (GrapeCity.ActiveReports.SectionReportModel): the sections and controls a report's InitializeComponent builds.
Imports GrapeCity.ActiveReports.Document

Namespace SectionReportModel

    Public MustInherit Class Section
        Public Property Name As String
        Public Property Height As Single                '(inch)
        Public ReadOnly Property Controls As New List(Of ReportControl)
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section
    End Class

    Public Class GroupHeader
        Inherits Section
        ' Column(s) of the group, comma separated: a new group starts when any of them changes.
        Public Property DataField As String
        ''' <summary>
        ''' This is a Boolean here that only breaks before the header, while ActiveReports takes a
        ''' NewPage value that can also break after it.
        ''' </summary>
        Public Property NewPage As Boolean

        Friend Function fncKey(ByVal dr As DataRow) As String
            Return String.Join(vbTab, DataField.Split(","c).Select(Function(s) dr(s.Trim()).ToString()))
        End Function
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public MustInherit Class ReportControl
        Public Property Name As String
        Public Property Location As PointF              '(inch, in its section)
        Public Property Size As SizeF
        Public Property Visible As Boolean = True
        Public Property Font As Font = New Font("ＭＳ ゴシック", 9.0!)
        Public Property Alignment As StringAlignment = StringAlignment.Near

        Protected Overridable Function fncText(ByVal dr As DataRow) As String
            Return ""
        End Function

        Friend Overridable Function fncItem(ByVal dr As DataRow) As PageItem
            Return New PageItem With {.Text = fncText(dr), .Font = Font, .Alignment = Alignment}
        End Function
    End Class

    Public Class Label
        Inherits ReportControl
        Public Property Text As String = ""

        Protected Overrides Function fncText(ByVal dr As DataRow) As String
            Return Text
        End Function
    End Class

    ' Shows its DataField's value of the row (in OutputFormat when set), else its Text.
    Public Class TextBox
        Inherits Label
        Public Property DataField As String = ""
        Public Property OutputFormat As String = ""

        Protected Overrides Function fncText(ByVal dr As DataRow) As String
            If DataField = "" Then Return Text
            If dr Is Nothing OrElse Not dr.Table.Columns.Contains(DataField) OrElse IsDBNull(dr(DataField)) Then Return ""
            ' Only numbers get OutputFormat here, and dates come out through ToString, whereas
            ' ActiveReports formats dates as well.
            If OutputFormat <> "" AndAlso IsNumeric(dr(DataField)) Then Return Format(dr(DataField), OutputFormat)
            Return dr(DataField).ToString()
        End Function
    End Class

    ' A line from Location to Location + Size.
    Public Class Line
        Inherits ReportControl

        Friend Overrides Function fncItem(ByVal dr As DataRow) As PageItem
            Return New PageItem With {.IsLine = True, .Text = ""}
        End Function
    End Class

End Namespace
