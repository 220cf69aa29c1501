' Small stand-in for GrapeCity's MultiRow grid: the GcMultiRow control, its event args and the selection actions.
Imports System.ComponentModel

Public Structure CellPosition
    Friend ReadOnly mintRow As Integer
    Friend ReadOnly mstrCell As String

    Public Sub New(ByVal rowIndex As Integer, ByVal cellName As String)
        mintRow = rowIndex
        mstrCell = cellName
    End Sub
End Structure

Public Class CellEventArgs
    Inherits EventArgs
    Public ReadOnly Property RowIndex As Integer
    Public ReadOnly Property CellName As String

    Public Sub New(ByVal rowIndex As Integer, ByVal cellName As String)
        Me.RowIndex = rowIndex
        Me.CellName = cellName
    End Sub
End Class

Public Class CellValidatingEventArgs
    Inherits CancelEventArgs
    Public ReadOnly Property RowIndex As Integer
    Public ReadOnly Property CellName As String
    Public ReadOnly Property FormattedValue As Object

    Public Sub New(ByVal rowIndex As Integer, ByVal cellName As String, ByVal formattedValue As Object)
        Me.RowIndex = rowIndex
        Me.CellName = cellName
        Me.FormattedValue = formattedValue
    End Sub
End Class

Public Class EditingControlShowingEventArgs
    Inherits EventArgs
    Public ReadOnly Property Control As Control

    Public Sub New(ByVal control As Control)
        Me.Control = control
    End Sub
End Class

Public Class SelectionAction
    Private ReadOnly msubRun As Action(Of GcMultiRow)

    Friend Sub New(ByVal subRun As Action(Of GcMultiRow))
        msubRun = subRun
    End Sub

    Public Sub Execute(ByVal target As GcMultiRow)
        msubRun(target)
    End Sub
End Class

''' <summary>
''' Only three actions are defined here, whereas MultiRow's SelectionActions offers many more.
''' </summary>
Public NotInheritable Class SelectionActions
    Public Shared ReadOnly MoveToNextCell As New SelectionAction(Sub(g) g.subMoveNext())
    Public Shared ReadOnly MoveToFirstCell As New SelectionAction(Sub(g) g.subMoveFirst())
    Public Shared ReadOnly MoveToPreviousRow As New SelectionAction(Sub(g) g.subMovePreviousRow())
End Class

Public Class ShortcutKeyManager
    Friend ReadOnly mdicKeys As New Dictionary(Of Keys, SelectionAction)

    Public Sub Register(ByVal action As SelectionAction, ByVal key As Keys)
        mdicKeys(key) = action
    End Sub
End Class

' The grid: rows copied from Template.Row under the template's column headers. The current cell is
' edited in place (a NumericUpDownCell through NumericUpDownEditingControl); leaving it raises
' CellValidating, then commits the value, then raises CellEnter on the new cell.
Public Class GcMultiRow
    Inherits ContainerControl
    Implements ISupportInitialize

    Public Event CellValidating As EventHandler(Of CellValidatingEventArgs)
    Public Event CellEnter As EventHandler(Of CellEventArgs)
    Public Event CellContentClick As EventHandler(Of CellEventArgs)
    Public Event EditingControlShowing As EventHandler(Of EditingControlShowingEventArgs)

    Friend ReadOnly mnudEdit As New NumericUpDownEditingControl With {.Visible = False, .BorderStyle = BorderStyle.None}
    Private ReadOnly mscrV As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
    Private ReadOnly mlstRows As New List(Of Row)
    Private mobjTemplate As Template
    Private mintRow As Integer = -1
    Private mcllCur As Cell
    Private mctlEdit As Control
    Private mintTop As Integer
    Private mblnReadOnly As Boolean
    Private mblnOut As Boolean      ' CellValidating raised because the focus leaves the grid

    ''' <summary>
    ''' AllowUserToAddRows, AllowUserToDeleteRows, AllowUserToResize and EditMode are stored but
    ''' never read. No new row is shown at the end, the user cannot delete or resize rows, and a
    ''' NumericUpDownCell starts editing as soon as it becomes current, whereas MultiRow honours
    ''' each of these.
    ''' </summary>
    Public Property AllowUserToAddRows As Boolean = True
    Public Property AllowUserToDeleteRows As Boolean = True
    Public Property AllowUserToResize As Boolean = True
    Public Property EditMode As EditMode
    ''' <summary>
    ''' Only the vertical flag is used, so there is no horizontal scroll bar and cells beyond the
    ''' client width are cut off, unlike MultiRow.
    ''' </summary>
    Public Property ScrollBars As System.Windows.Forms.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Public ReadOnly Property AlternatingRowsDefaultCellStyle As CellStyle = New CellStyle
    Public ReadOnly Property ShortcutKeyManager As ShortcutKeyManager = New ShortcutKeyManager

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                 ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
        Controls.Add(mscrV)
        Controls.Add(mnudEdit)
        AddHandler mscrV.ValueChanged, Sub() subSetTop(mscrV.Value)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    Public Property Template As Template
        Get
            Return mobjTemplate
        End Get
        Set(ByVal value As Template)
            RowCount = 0
            mobjTemplate = value
            subLayout()
        End Set
    End Property

    ''' <summary>
    ''' This is a read-only view here, so rows are added or removed only through RowCount, while
    ''' MultiRow's Rows collection has its own Add and Remove.
    ''' </summary>
    Public ReadOnly Property Rows As IList(Of Row)
        Get
            Return mlstRows.AsReadOnly()
        End Get
    End Property

    Public Property RowCount As Integer
        Get
            Return mlstRows.Count
        End Get
        Set(ByVal value As Integer)
            If mintRow >= value Then
                subCloseEdit(False)
                mintRow = -1
                mcllCur = Nothing
            End If
            While mlstRows.Count > value
                mlstRows.RemoveAt(mlstRows.Count - 1)
            End While
            While mlstRows.Count < value
                mlstRows.Add(mobjTemplate.Row.fncClone(Me, mlstRows.Count))
            End While
            subLayout()
            ' Rows added while the grid has the focus get a current cell at once.
            If mcllCur Is Nothing AndAlso ContainsFocus Then fncEnterNext(0, Nothing)
        End Set
    End Property

    Default Public ReadOnly Property Item(ByVal rowIndex As Integer, ByVal cellName As String) As Cell
        Get
            Return mlstRows(rowIndex).fncCell(cellName)
        End Get
    End Property

    Public ReadOnly Property CurrentRow As Row
        Get
            Return If(mintRow < 0, Nothing, mlstRows(mintRow))
        End Get
    End Property

    Public ReadOnly Property CurrentCell As Cell
        Get
            Return mcllCur
        End Get
    End Property

    Public Property CurrentCellPosition As CellPosition
        Get
            Return New CellPosition(mintRow, If(mcllCur Is Nothing, Nothing, mcllCur.Name))
        End Get
        Set(ByVal value As CellPosition)
            Dim cll As Cell = Me(value.mintRow, value.mstrCell)
            If cll Is mcllCur Then Return
            If fncLeave() Then subEnter(value.mintRow, cll)
        End Set
    End Property

    Public ReadOnly Property EditingControl As Control
        Get
            Return mctlEdit
        End Get
    End Property

    Public Property [ReadOnly] As Boolean
        Get
            Return mblnReadOnly
        End Get
        Set(ByVal value As Boolean)
            mblnReadOnly = value
            subCloseEdit(False)
            subShowEdit()
        End Set
    End Property

    ' Commits the editing control's value to the current cell and ends editing.
    Public Sub EndEdit()
        subCloseEdit(True)
    End Sub

    '---- moving -------------------------------------------------------------------------------

    ' CellValidating for the current cell; unless cancelled, its value is committed.
    Private Function fncLeave() As Boolean
        If mcllCur Is Nothing Then Return True
        Dim e As New CellValidatingEventArgs(mintRow, mcllCur.Name, mcllCur.fncFormatted(mctlEdit))
        RaiseEvent CellValidating(Me, e)
        If e.Cancel Then Return False
        EndEdit()
        Return True
    End Function

    Private Sub subEnter(ByVal intRow As Integer, ByVal cll As Cell)
        Dim blnNew As Boolean = cll IsNot mcllCur
        mintRow = intRow
        mcllCur = cll
        Dim intVis As Integer = fncVisibleRows()
        If intRow < mintTop Then
            subSetTop(intRow)
        ElseIf intRow >= mintTop + intVis Then
            subSetTop(intRow - intVis + 1)
        End If
        If mctlEdit Is Nothing Then subShowEdit()
        Invalidate()
        If blnNew Then RaiseEvent CellEnter(Me, New CellEventArgs(intRow, cll.Name))
    End Sub

    ' Enters the first selectable, enabled tab-stop cell after cllFrom (TabIndex order), going on
    ' to the following rows.
    Private Function fncEnterNext(ByVal intRow As Integer, ByVal cllFrom As Cell) As Boolean
        For intR As Integer = intRow To mlstRows.Count - 1
            Dim lst As List(Of Cell) = mlstRows(intR).Cells.OrderBy(Function(c) c.TabIndex).ToList()
            Dim intFrom As Integer = If(intR = intRow AndAlso cllFrom IsNot Nothing, lst.IndexOf(cllFrom) + 1, 0)
            For Each cll As Cell In lst.Skip(intFrom)
                If cll.Selectable AndAlso cll.Enabled AndAlso cll.TabStop Then
                    subEnter(intR, cll)
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    Friend Sub subMoveNext()
        If Not fncLeave() Then Return
        If mcllCur Is Nothing Then
            fncEnterNext(0, Nothing)
        ElseIf Not fncEnterNext(mintRow, mcllCur) Then
            subEnter(mintRow, mcllCur)
        End If
    End Sub

    Friend Sub subMoveFirst()
        If fncLeave() Then fncEnterNext(Math.Max(mintRow, 0), Nothing)
    End Sub

    Friend Sub subMovePreviousRow()
        If mintRow < 1 OrElse Not fncLeave() Then Return
        Dim cll As Cell = mlstRows(mintRow - 1).Cells.FirstOrDefault(Function(c) c.Name = mcllCur.Name)
        If cll.Selectable AndAlso cll.Enabled Then
            subEnter(mintRow - 1, cll)
        Else
            fncEnterNext(mintRow - 1, Nothing)
        End If
    End Sub

    '---- editing ------------------------------------------------------------------------------

    Private Sub subShowEdit()
        If mcllCur Is Nothing OrElse mblnReadOnly OrElse Not mcllCur.Enabled Then Return
        Dim ctl As Control = mcllCur.fncEdit(Me)
        If ctl Is Nothing Then Return
        mctlEdit = ctl
        subPlaceEdit()
        ctl.Visible = True
        RaiseEvent EditingControlShowing(Me, New EditingControlShowingEventArgs(ctl))
        If ContainsFocus Then ctl.Focus()
    End Sub

    Private Sub subCloseEdit(ByVal blnCommit As Boolean)
        Dim ctl As Control = mctlEdit
        If ctl Is Nothing Then Return
        mctlEdit = Nothing
        If blnCommit Then mcllCur.subCommit(ctl)
        If mblnOut Then Return          ' hidden in OnLeave, once the focus has gone
        If ctl.ContainsFocus Then Focus()
        ctl.Visible = False
        Invalidate()
    End Sub

    ' A value written to the cell being edited shows in the editing control.
    Friend Sub subCellChanged(ByVal cll As Cell)
        If cll Is mcllCur AndAlso mctlEdit IsNot Nothing Then cll.fncEdit(Me)
        Invalidate()
    End Sub

    '---- layout and scrolling -----------------------------------------------------------------

    Private ReadOnly Property mintHeadH As Integer
        Get
            Return If(mobjTemplate Is Nothing, 0, mobjTemplate.ColumnHeaders.Sum(Function(s) s.Height))
        End Get
    End Property

    Private Function fncVisibleRows() As Integer
        Return Math.Max(1, (ClientSize.Height - mintHeadH) \ Math.Max(1, mobjTemplate.Row.Height))
    End Function

    Private Function fncCellRect(ByVal intRow As Integer, ByVal cll As Cell) As Rectangle
        Return New Rectangle(cll.Location.X, mintHeadH + (intRow - mintTop) * mobjTemplate.Row.Height + cll.Location.Y, cll.Size.Width, cll.Size.Height)
    End Function

    Private Sub subLayout()
        If mobjTemplate Is Nothing Then Return
        Dim intVis As Integer = fncVisibleRows()
        mscrV.Visible = (ScrollBars And System.Windows.Forms.ScrollBars.Vertical) <> 0 AndAlso mlstRows.Count > intVis
        mscrV.Maximum = Math.Max(0, mlstRows.Count - 1)
        mscrV.LargeChange = intVis
        subSetTop(Math.Max(0, Math.Min(mintTop, mlstRows.Count - intVis)))
    End Sub

    Private Sub subSetTop(ByVal intTop As Integer)
        mintTop = intTop
        If mscrV.Value <> intTop Then mscrV.Value = intTop
        subPlaceEdit()
        Invalidate()
    End Sub

    Private Sub subPlaceEdit()
        If mctlEdit Is Nothing Then Return
        Dim rc As Rectangle = fncCellRect(mintRow, mcllCur)
        If rc.Top < mintHeadH Then rc.Y = -1000
        mctlEdit.Bounds = Rectangle.Inflate(rc, -1, -1)
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        subLayout()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If mobjTemplate Is Nothing Then Return
        Dim g As Graphics = e.Graphics
        Dim intY As Integer = 0
        For Each sec As ColumnHeaderSection In mobjTemplate.ColumnHeaders
            For Each cll As Cell In sec.Cells
                cll.subPaint(g, New Rectangle(cll.Location.X, intY + cll.Location.Y, cll.Size.Width, cll.Size.Height), -1, Nothing, Me)
            Next
            intY += sec.Height
        Next
        g.SetClip(New Rectangle(0, intY, ClientSize.Width, ClientSize.Height - intY))
        For intR As Integer = mintTop To mlstRows.Count - 1
            Dim intTop As Integer = intY + (intR - mintTop) * mobjTemplate.Row.Height
            If intTop >= ClientSize.Height Then Exit For
            Dim row As Row = mlstRows(intR)
            For Each cll As Cell In row.Cells
                Dim rc As Rectangle = fncCellRect(intR, cll)
                cll.subPaint(g, rc, intR, If(intR Mod 2 = 1, AlternatingRowsDefaultCellStyle, Nothing), Me)
                If cll Is mcllCur AndAlso mctlEdit Is Nothing Then
                    Using pen As New Pen(SystemColors.Highlight, 2)
                        g.DrawRectangle(pen, rc.X + 1, rc.Y + 1, rc.Width - 2, rc.Height - 2)
                    End Using
                End If
            Next
            If row.Border IsNot Nothing Then
                Dim ln As Line = row.Border.Outline
                Dim intW As Integer = mobjTemplate.Width - 1
                ln.subDraw(g, 0, intTop, intW, intTop)
                ln.subDraw(g, 0, intTop + row.Height - 1, intW, intTop + row.Height - 1)
                ln.subDraw(g, 0, intTop, 0, intTop + row.Height - 1)
                ln.subDraw(g, intW, intTop, intW, intTop + row.Height - 1)
            End If
        Next
    End Sub

    '---- focus, keys and mouse ----------------------------------------------------------------

    ' Entering the grid: the first cell when there is none yet, else CellEnter for the current one.
    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        If mcllCur Is Nothing Then
            fncEnterNext(0, Nothing)
        Else
            If mctlEdit Is Nothing Then subShowEdit()
            RaiseEvent CellEnter(Me, New CellEventArgs(mintRow, mcllCur.Name))
        End If
    End Sub

    ' Focus() from a handler of a control that was just disabled raises no Enter under Mono.
    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        If mcllCur Is Nothing AndAlso RowCount > 0 Then
            fncEnterNext(0, Nothing)
        ElseIf mctlEdit IsNot Nothing Then
            mctlEdit.Focus()
        End If
    End Sub

    ' Leaving the grid validates the current cell; a cancel keeps the focus here.
    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        mblnOut = True
        Try
            If Not fncLeave() Then e.Cancel = True
        Finally
            mblnOut = False
        End Try
        MyBase.OnValidating(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        If mctlEdit Is Nothing Then mnudEdit.Visible = False
        Invalidate()
        MyBase.OnLeave(e)
    End Sub

    ' Tab and the keys registered in ShortcutKeyManager run their action; Space clicks a check box.
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim act As SelectionAction = Nothing
        If keyData = Keys.Tab Then
            act = SelectionActions.MoveToNextCell
        Else
            ShortcutKeyManager.mdicKeys.TryGetValue(keyData, act)
        End If
        If act IsNot Nothing Then
            act.Execute(Me)
            Return True
        End If
        If keyData = Keys.Space AndAlso TypeOf mcllCur Is CheckBoxCell AndAlso mcllCur.Enabled Then
            RaiseEvent CellContentClick(Me, New CellEventArgs(mintRow, mcllCur.Name))
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ' A click makes the cell under the mouse current; on a check box cell it raises CellContentClick.
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If Not ContainsFocus Then Focus()
        If mobjTemplate Is Nothing OrElse e.Y < mintHeadH Then Return
        Dim intR As Integer = mintTop + (e.Y - mintHeadH) \ mobjTemplate.Row.Height
        If intR >= mlstRows.Count Then Return
        Dim cll As Cell = mlstRows(intR).Cells.FirstOrDefault(
            Function(c) c.Selectable AndAlso c.Enabled AndAlso fncCellRect(intR, c).Contains(e.Location))
        If cll Is Nothing Then Return
        If cll IsNot mcllCur Then
            If Not fncLeave() Then Return
            subEnter(intR, cll)
        End If
        If TypeOf cll Is CheckBoxCell Then RaiseEvent CellContentClick(Me, New CellEventArgs(intR, cll.Name))
    End Sub
End Class
