' Small stand-in for GrapeCity's MultiRow grid: the cell types of the templates and the numeric editing control.

Public Class Cell
    Friend mobjRow As Row
    Private mobjValue As Object
    Private mblnEnabled As Boolean = True

    Public Property Name As String
    Public Property Location As Point
    Public Property Size As Size
    Public Property Style As CellStyle = New CellStyle
    Public Property TabIndex As Integer
    Public Property TabStop As Boolean = True
    Public Property Selectable As Boolean = True

    Public Property Enabled As Boolean
        Get
            Return mblnEnabled
        End Get
        Set(ByVal value As Boolean)
            mblnEnabled = value
            If mobjRow IsNot Nothing Then mobjRow.mobjGrid.subCellChanged(Me)
        End Set
    End Property

    Public Property Value As Object
        Get
            Return mobjValue
        End Get
        Set(ByVal value As Object)
            mobjValue = fncConvert(value)
            If mobjRow IsNot Nothing Then mobjRow.mobjGrid.subCellChanged(Me)
        End Set
    End Property

    Friend Overridable Function fncConvert(ByVal obj As Object) As Object
        Return obj
    End Function

    Friend Function fncClone(ByVal row As Row) As Cell
        Dim cll As Cell = CType(MemberwiseClone(), Cell)
        cll.mobjRow = row
        cll.Style = Style.fncClone()
        Return cll
    End Function

    Friend Overridable Function fncText(ByVal intRow As Integer) As String
        Return If(mobjValue Is Nothing, "", CStr(mobjValue))
    End Function

    ' The text CellValidating hands over: the editing control's text, else the value.
    Friend Function fncFormatted(ByVal ctl As Control) As Object
        If ctl IsNot Nothing Then Return ctl.Text.Replace(",", "").Trim()
        Return If(mobjValue Is Nothing, "", CStr(mobjValue))
    End Function

    ' Returns the editing control set up for this cell, or Nothing when the cell is not edited.
    Friend Overridable Function fncEdit(ByVal grid As GcMultiRow) As Control
        Return Nothing
    End Function

    Friend Overridable Sub subCommit(ByVal ctl As Control)
    End Sub

    Friend Overridable Sub subPaint(ByVal g As Graphics, ByVal rc As Rectangle, ByVal intRow As Integer, ByVal alt As CellStyle, ByVal grid As GcMultiRow)
        Dim sty As CellStyle = Style
        Dim blnOff As Boolean = Not Enabled
        Dim gs As GradientStyle = sty.GradientStyle
        Dim clrs As Color() = sty.GradientColors
        If gs = GradientStyle.None AndAlso alt IsNot Nothing Then
            gs = alt.GradientStyle
            clrs = alt.GradientColors
        End If
        If gs <> GradientStyle.None AndAlso clrs IsNot Nothing AndAlso clrs.Length > 1 Then
            Using br As New Drawing2D.LinearGradientBrush(rc, clrs(0), clrs(clrs.Length - 1),
                If(gs = GradientStyle.Horizontal, Drawing2D.LinearGradientMode.Horizontal, Drawing2D.LinearGradientMode.ForwardDiagonal))
                g.FillRectangle(br, rc)
            End Using
        Else
            Dim clr As Color = If(blnOff AndAlso Not sty.DisabledBackColor.IsEmpty, sty.DisabledBackColor, sty.BackColor)
            Using br As New SolidBrush(If(clr.IsEmpty, SystemColors.Window, clr))
                g.FillRectangle(br, rc)
            End Using
        End If

        Dim str As String = fncText(intRow)
        If str <> "" Then
            Dim clr As Color = If(blnOff AndAlso Not sty.DisabledForeColor.IsEmpty, sty.DisabledForeColor, sty.ForeColor)
            Using sf As New StringFormat With {.LineAlignment = StringAlignment.Center}, br As New SolidBrush(If(clr.IsEmpty, SystemColors.WindowText, clr))
                Select Case sty.TextAlign
                    Case MultiRowContentAlignment.MiddleCenter : sf.Alignment = StringAlignment.Center
                    Case MultiRowContentAlignment.MiddleRight : sf.Alignment = StringAlignment.Far
                End Select
                If sty.WordWrap = MultiRowTriState.False Then sf.FormatFlags = StringFormatFlags.NoWrap
                g.DrawString(str, If(sty.Font, grid.Font), br, New RectangleF(rc.X + 2, rc.Y, rc.Width - 4, rc.Height), sf)
            End Using
        End If

        Dim bdr As Border = sty.Border
        If bdr Is Nothing OrElse (bdr.Top.Style Or bdr.Bottom.Style Or bdr.Left.Style Or bdr.Right.Style) = LineStyle.None Then
            If TypeOf Me Is ColumnHeaderCell OrElse TypeOf Me Is RowHeaderCell Then
                g.DrawRectangle(SystemPens.ControlDark, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
            End If
        Else
            bdr.Top.subDraw(g, rc.Left, rc.Top, rc.Right - 1, rc.Top)
            bdr.Bottom.subDraw(g, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            bdr.Left.subDraw(g, rc.Left, rc.Top, rc.Left, rc.Bottom - 1)
            bdr.Right.subDraw(g, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
        End If
    End Sub
End Class

Public Class LabelCell
    Inherits Cell
End Class

Public Class NumericUpDownCell
    Inherits Cell

    Public Property Minimum As Decimal = 0D
    Public Property Maximum As Decimal = 100D
    Public Property DecimalPlaces As Integer
    Public Property Increment As Decimal = 1D
    Public Property ThousandsSeparator As Boolean
    Public Property HighlightText As Boolean
    Public Property InterceptArrowKeys As Boolean = True
    ''' <summary>
    ''' ShowSpinButton is stored but never read, so no spin button is drawn outside editing here,
    ''' while MultiRow draws one according to this setting.
    ''' </summary>
    Public Property ShowSpinButton As CellButtonVisibility
    Public Property ShowSpinButtonInEditState As Boolean = True

    ' Numbers are kept as Decimal; anything else (Nothing, a text) as it is.
    Friend Overrides Function fncConvert(ByVal obj As Object) As Object
        If obj IsNot Nothing AndAlso IsNumeric(obj) Then Return CDec(obj)
        Return obj
    End Function

    Friend Overrides Function fncText(ByVal intRow As Integer) As String
        If Value IsNot Nothing AndAlso IsNumeric(Value) Then
            Return CDec(Value).ToString(If(ThousandsSeparator, "N", "F") & DecimalPlaces)
        End If
        Return MyBase.fncText(intRow)
    End Function

    Friend Overrides Function fncEdit(ByVal grid As GcMultiRow) As Control
        Dim nud As NumericUpDownEditingControl = grid.mnudEdit
        nud.Minimum = Decimal.MinValue
        nud.Maximum = Decimal.MaxValue
        nud.Value = If(IsNumeric(Value), Math.Min(Maximum, Math.Max(Minimum, CDec(Value))), Math.Max(Minimum, Math.Min(Maximum, 0D)))
        nud.Minimum = Minimum
        nud.Maximum = Maximum
        nud.DecimalPlaces = DecimalPlaces
        nud.ThousandsSeparator = ThousandsSeparator
        nud.Increment = Increment
        nud.InterceptArrowKeys = InterceptArrowKeys
        nud.TextAlign = If(Style.TextAlign = MultiRowContentAlignment.MiddleRight, HorizontalAlignment.Right,
                           If(Style.TextAlign = MultiRowContentAlignment.MiddleCenter, HorizontalAlignment.Center, HorizontalAlignment.Left))
        nud.Font = If(Style.Font, grid.Font)
        nud.ForeColor = If(Style.ForeColor.IsEmpty, SystemColors.WindowText, Style.ForeColor)
        nud.Text = If(IsNumeric(Value), fncText(-1), "")
        nud.subSpin(ShowSpinButtonInEditState)
        If HighlightText Then nud.Select(0, nud.Text.Length)
        Return nud
    End Function

    ' An empty text clears the value; a number is kept within Minimum..Maximum.
    Friend Overrides Sub subCommit(ByVal ctl As Control)
        Dim str As String = ctl.Text.Replace(",", "").Trim()
        Dim dec As Decimal
        If str = "" Then
            Value = Nothing
        ElseIf Decimal.TryParse(str, dec) Then
            Value = Math.Round(Math.Min(Maximum, Math.Max(Minimum, dec)), DecimalPlaces)
        End If
    End Sub
End Class

Public Class CheckBoxCell
    Inherits Cell

    ''' <summary>
    ''' CheckAlign is ignored: the box is always centred and drawn over any Text, whereas MultiRow
    ''' places the box by CheckAlign beside the text.
    ''' </summary>
    Public Property CheckAlign As ContentAlignment
    Public Property Text As String

    Friend Overrides Sub subPaint(ByVal g As Graphics, ByVal rc As Rectangle, ByVal intRow As Integer, ByVal alt As CellStyle, ByVal grid As GcMultiRow)
        MyBase.subPaint(g, rc, intRow, alt, grid)
        Dim blnOn As Boolean = Value IsNot Nothing AndAlso CBool(Value)
        ControlPaint.DrawCheckBox(g, New Rectangle(rc.X + (rc.Width - 13) \ 2, rc.Y + (rc.Height - 13) \ 2, 13, 13),
                                  If(blnOn, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
    End Sub

    Friend Overrides Function fncText(ByVal intRow As Integer) As String
        Return Text
    End Function
End Class

Public Class ColumnHeaderCell
    Inherits Cell

    ''' <summary>
    ''' FlatStyle, HoverDirection, SelectionMode and ResizeMode are stored but never read, and a
    ''' click on a header cell selects nothing here because Selectable is False, unlike MultiRow,
    ''' where SelectionMode lets it select the column's cells.
    ''' </summary>
    Public Property FlatStyle As FlatStyle
    Public Property HoverDirection As HoverDirection
    Public Property SelectionMode As MultiRowSelectionMode
    Public Property ResizeMode As ResizeMode

    Public Sub New()
        Selectable = False
    End Sub
End Class

Public Class RowHeaderCell
    Inherits Cell

    ''' <summary>
    ''' ShowIndicator is stored but never read, so no current-row indicator is drawn, while MultiRow
    ''' draws one in the row header.
    ''' </summary>
    Public Property ShowIndicator As Boolean = True
    Public Property ValueFormat As String = ""

    Public Sub New()
        Selectable = False
    End Sub

    ' "%1%" in ValueFormat stands for the row number (from 1).
    Friend Overrides Function fncText(ByVal intRow As Integer) As String
        Return If(intRow < 0, "", ValueFormat.Replace("%1%", CStr(intRow + 1)))
    End Function
End Class

Public Class NumericUpDownEditingControl
    Inherits NumericUpDown

    ' A double click in the text part counts as one on the control.
    Public Sub New()
        For Each ctl As Control In Controls
            If TypeOf ctl Is TextBoxBase Then AddHandler ctl.DoubleClick, Sub(sender, e) OnDoubleClick(e)
        Next
    End Sub

    ' Shows or hides the spin buttons (ShowSpinButtonInEditState).
    Friend Sub subSpin(ByVal blnShow As Boolean)
        For Each ctl As Control In Controls
            If Not TypeOf ctl Is TextBoxBase Then ctl.Visible = blnShow
        Next
    End Sub
End Class
