' Small stand-in for GrapeCity's MultiRow grid: the template (row layout and column headers) and its sections.
Imports System.ComponentModel

Public Class Template
    Inherits Component

    Public ReadOnly Property Row As Row = New Row
    Public ReadOnly Property ColumnHeaders As List(Of ColumnHeaderSection) = New List(Of ColumnHeaderSection)
    Public Property Width As Integer
End Class

Public Class Section
    Public ReadOnly Property Cells As List(Of Cell) = New List(Of Cell)
    Public Property Height As Integer
End Class

Public Class ColumnHeaderSection
    Inherits Section
    Public Property Name As String
End Class

Public Class Row
    Inherits Section

    Friend mobjGrid As GcMultiRow
    Public Property Border As Border
    Public ReadOnly Property Index As Integer

    ' A grid row: a copy of the template row with its own cells.
    Friend Function fncClone(ByVal grid As GcMultiRow, ByVal intIndex As Integer) As Row
        Dim row As New Row With {.mobjGrid = grid, ._Index = intIndex, .Border = Border, .Height = Height}
        For Each cll As Cell In Cells
            row.Cells.Add(cll.fncClone(row))
        Next
        Return row
    End Function

    Friend Function fncCell(ByVal strName As String) As Cell
        For Each cll As Cell In Cells
            If cll.Name = strName Then Return cll
        Next
        Throw New ArgumentException("No cell " & strName)
    End Function
End Class
