Imports H0501MH

''' <summary>
''' The one main screen of the test run, started as My.Application starts it (New frmH0501MH,
''' Load, Shown) against the sample database, and brought back to an empty new slip for each job.
''' </summary>
Public Module MainScreen

    Private mForm As frmH0501MH

    Public Function Screen() As frmH0501MH
        If mForm Is Nothing OrElse mForm.IsDisposed Then
            Ui.StartAnswering()
            mForm = New frmH0501MH
            mForm.Show()
            Ui.Pump(300)
        End If
        Return mForm
    End Function

    ''' <summary>F3 中止 then F6 新規: an empty slip in new mode.</summary>
    Public Function NewSlip() As frmH0501MH
        Dim f = Screen()
        Ui.Press(f, Keys.F3)
        Ui.Press(f, Keys.F6)
        Ui.Log.Clear()
        Return f
    End Function

    ''' <summary>Types into a header box and leaves it, as Tab does (Validating, Validated).</summary>
    Public Sub Type(box As Control, text As String)
        box.Focus()
        box.Text = text
        Ui.Pump(30)
        box.FindForm().SelectNextControl(box, True, True, True, True)
        Ui.Pump(50)
    End Sub

    ''' <summary>Enter on the slip number box (a blank box takes the next number in new mode).</summary>
    Public Sub EnterSlipNumber(f As frmH0501MH, number As String)
        f.txtDenp.Focus()
        f.txtDenp.Text = number
        Ui.Call(f, "txtDenp_KeyDown", f.txtDenp, New KeyEventArgs(Keys.Enter))
        Ui.Pump(100)
    End Sub

    ''' <summary>Types a value into the grid's current cell and presses Enter, as the keyboard does.</summary>
    Public Sub TypeCell(f As frmH0501MH, value As String)
        If f.mrsMeisai.EditingControl Is Nothing Then Throw New InvalidOperationException("no cell in edit; active: " & If(f.ActiveControl Is Nothing, "-", f.ActiveControl.Name) & " current: " & If(f.mrsMeisai.CurrentCell Is Nothing, "-", f.mrsMeisai.CurrentCell.Name) & " focused: " & f.mrsMeisai.Focused)
        Dim ctl = f.mrsMeisai.EditingControl
        If value IsNot Nothing Then ctl.Text = value
        Ui.SendKey(ctl, ctl, Keys.Enter)
        Ui.Pump(50)
    End Sub

    ''' <summary>A new slip with its header typed and a slip number taken: customer 1001, type 1, staff 1.</summary>
    Public Function NewSlipWithNumber(Optional customer As String = "1001") As frmH0501MH
        Dim f = NewSlip()
        Type(f.txt顧客, customer)
        Type(f.txt客層, "1")
        Type(f.txtTanto, "1")
        EnterSlipNumber(f, "")
        Return f
    End Function

    ''' <summary>One product line: code, quantity, then Enter through the sale price and the rate to the next row.</summary>
    Public Sub AddLine(f As frmH0501MH, jan As String, quantity As String)
        TypeCell(f, jan)
        TypeCell(f, quantity)
        TypeCell(f, Nothing)
        TypeCell(f, Nothing)
    End Sub

    ' The password box (cls共通.mFrmPassWord): the number typed and Enter.
    Public Function TypePassword(password As String) As Func(Of Form, Boolean)
        Return Function(d)
                   If Not TypeOf d Is cls共通.mFrmPassWord Then Return False
                   d.Controls.OfType(Of TextBox).Single().Text = password
                   Ui.Call(d, "mFrmPassWord_KeyDown", d, New KeyEventArgs(Keys.Enter))
                   Return True
               End Function
    End Function

End Module
