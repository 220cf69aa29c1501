' Small stand-in for GrapeCity's MultiRow grid: cell styles, borders and the enums the templates set.
Imports System.Drawing.Drawing2D

Public Enum LineStyle
    None
    Thin
    Dashed
End Enum

Public Enum MultiRowContentAlignment
    NotSet
    MiddleLeft
    MiddleCenter
    MiddleRight
End Enum

Public Enum MultiRowTriState
    NotSet
    [True]
    [False]
End Enum

Public Enum TextEffect
    Flat
End Enum

Public Enum MultiRowTextImageRelation
    ImageBeforeText
    Overlay
End Enum

Public Enum ImeSentenceMode
    NoControl
    Off
End Enum

Public Enum CellButtonVisibility
    NotShown
    ShowForCurrentCell
End Enum

Public Enum HoverDirection
    None
End Enum

''' <summary>
''' Several of these enums hold only None or a single value, while the library's versions have more,
''' such as MultiRowSelectionMode's values for selecting cells or rows.
''' </summary>
Public Enum MultiRowSelectionMode
    None
End Enum

Public Enum ResizeMode
    None
End Enum

Public Enum GradientStyle
    None
    Linear
    Horizontal
End Enum

Public Enum GradientDirection
    ForwardDiagonal
End Enum

Public Enum EditMode
    EditOnKeystrokeOrShortcutKey
End Enum

Public Structure Line
    Public ReadOnly Property Style As LineStyle
    Public ReadOnly Property Color As Color

    Public Sub New(ByVal style As LineStyle, ByVal color As Color)
        Me.Style = style
        Me.Color = color
    End Sub

    Friend Sub subDraw(ByVal g As Graphics, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        If Style = LineStyle.None Then Return
        Using pen As New Pen(Color)
            If Style = LineStyle.Dashed Then pen.DashStyle = DashStyle.Dash
            g.DrawLine(pen, x1, y1, x2, y2)
        End Using
    End Sub
End Structure

Public Class Border
    Public Property Outline As Line
    Public Property Top As Line
    Public Property Bottom As Line
    Public Property Left As Line
    Public Property Right As Line
End Class

Public Class CellStyle
    Public Property BackColor As Color
    Public Property ForeColor As Color
    Public Property DisabledBackColor As Color
    Public Property DisabledForeColor As Color
    Public Property Font As Font
    Public Property Border As Border
    Public Property TextAlign As MultiRowContentAlignment
    Public Property ImageAlign As MultiRowContentAlignment
    Public Property TextAngle As Single
    Public Property TextEffect As TextEffect
    Public Property TextImageRelation As MultiRowTextImageRelation
    Public Property TextIndent As Integer
    Public Property WordWrap As MultiRowTriState
    Public Property ImeMode As ImeMode
    Public Property ImeSentenceMode As ImeSentenceMode
    Public Property GradientStyle As GradientStyle
    Public Property GradientColors As Color()
    Public Property GradientDirection As GradientDirection

    Friend Function fncClone() As CellStyle
        Return CType(MemberwiseClone(), CellStyle)
    End Function
End Class
