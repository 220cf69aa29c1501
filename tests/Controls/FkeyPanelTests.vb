' cntFkeyPanel: F キー番号 (Shift で +12)、無効キー、ボタンのクリック。
Imports Xunit

''' <summary>
''' xUnit runs the tests of one collection one after another, so the forms in these tests are never
''' shown in parallel.
''' </summary>
<Collection("Forms")>
Public Class FkeyPanelTests
    Implements IDisposable

    Private Class TestPanel
        Inherits cntFkeyPanel86.cntFkeyPanel86
        Public mblnTestShift As Boolean
        Protected Overrides ReadOnly Property mblnShift As Boolean
            Get
                Return mblnTestShift
            End Get
        End Property
    End Class

    Private ReadOnly mfrm As New Form
    Private WithEvents mpnl As New TestPanel With {.Size = New Size(800, 99)}
    Private ReadOnly mlstDown As New List(Of Integer)

    Public Sub New()
        mfrm.Controls.Add(mpnl)
        mfrm.Show()
        ' xUnit creates a new instance for each test, so each test gets its own form and list.
        ' Only keys 1 and 13 are enabled.
        mpnl.mcntFPintF_FUNC(1) = True
        mpnl.mcntFPintF_FUNC(13) = True
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mfrm.Dispose()
    End Sub

    Private Sub mpnl_cntFkey_Down(ByVal e As Integer) Handles mpnl.cntFkey_Down
        mlstDown.Add(e)
    End Sub

    <Fact>
    Public Sub ShiftAddsTwelve_DisabledKeyRaisesNothing()
        mpnl.cntFkey_Down_Chk(1)
        mpnl.mblnTestShift = True
        mpnl.cntFkey_Down_Chk(1)
        ' With Shift held, key 2 becomes 14, which is not enabled, so nothing is raised.
        mpnl.cntFkey_Down_Chk(2)
        Assert.Equal({1, 13}, mlstDown)
    End Sub

    <Fact>
    Public Sub ButtonClick_RaisesKeyOfShownRow()
        mpnl.cntsubFP_Disp(2)
        ' Once row 2 is shown, the first button raises 13, that is, 1 plus 12.
        mpnl.Controls.OfType(Of Button)().First().PerformClick()
        Assert.Equal({13}, mlstDown)
    End Sub

End Class
