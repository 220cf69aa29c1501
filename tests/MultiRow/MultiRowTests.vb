' GcMultiRow (stand-in): Enter validates the typed text, commits it and goes to the next cell in TabIndex order; a cancelled CellValidating keeps the cell.
Imports GrapeCity.Win.MultiRow
Imports Xunit

<Collection("Forms")>
Public Class MultiRowTests
    Implements IDisposable

    Private ReadOnly mfrm As New Form
    Private WithEvents mrs As New GcMultiRow With {.Size = New Size(1004, 324)}
    Private ReadOnly mlstLog As New List(Of String)
    Private mblnCancel As Boolean

    Public Sub New()
        mrs.Template = New Template_F0501YA
        mrs.ShortcutKeyManager.Register(SelectionActions.MoveToNextCell, Keys.Enter)
        mfrm.Controls.Add(mrs)
        mfrm.Show()
        mrs.RowCount = 2
        SelectionActions.MoveToFirstCell.Execute(mrs)
        Application.DoEvents()
        mlstLog.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mfrm.Dispose()
    End Sub

    Private Sub mrs_CellValidating(sender As Object, e As CellValidatingEventArgs) Handles mrs.CellValidating
        mlstLog.Add($"V{e.RowIndex}:{e.CellName}={e.FormattedValue}/{mrs(e.RowIndex, e.CellName).Value}")
        e.Cancel = mblnCancel
    End Sub

    Private Sub mrs_CellEnter(sender As Object, e As CellEventArgs) Handles mrs.CellEnter
        mlstLog.Add($"E{e.RowIndex}:{e.CellName}")
    End Sub

    ' Types into the editing control and presses Enter (WM_KEYDOWN through the key preprocessing).
    Private Sub TypeAndEnter(ByVal strText As String)
        Dim ctl As Control = mrs.EditingControl
        ctl.Text = strText
        ctl.PreProcessMessage(Message.Create(ctl.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero))
    End Sub

    <Fact>
    Public Sub Enter_ValidatesCommitsAndMovesInTabOrder()
        ' Tab order JAN, KOSU, URKIN, WARIBIKI, chkDelete (no tab stop); URKIN is disabled here.
        mrs(0, "URKIN").Enabled = False
        TypeAndEnter("4901234567894")
        TypeAndEnter("1,234")
        TypeAndEnter("15")
        Assert.Equal({"V0:JAN=4901234567894/0", "E0:KOSU", "V0:KOSU=1234/0", "E0:WARIBIKI", "V0:WARIBIKI=15/0", "E1:JAN"}, mlstLog)
        Assert.Equal({4901234567894D, 1234D, 15D}, {mrs(0, "JAN").Value, mrs(0, "KOSU").Value, mrs(0, "WARIBIKI").Value})
    End Sub

    <Fact>
    Public Sub CancelledValidation_KeepsCellAndValue()
        mblnCancel = True
        TypeAndEnter("123")
        Assert.Equal({"V0:JAN=123/0"}, mlstLog)
        Assert.Equal("JAN", mrs.CurrentCell.Name)
        Assert.Equal(0D, mrs(0, "JAN").Value)
        Assert.Equal("123", mrs.EditingControl.Text)
    End Sub
End Class
