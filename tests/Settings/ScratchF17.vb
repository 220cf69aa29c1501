Imports System.IO
Imports Xunit
Imports H0501MH
Imports H0501MH.modH0501MH

Namespace Settings
    <Collection("Forms")>
    Public Class ScratchF17
        <Fact>
        Public Sub F17RealPath()
            Dim main = MainScreen.Screen()
            Dim strFile = Path.Combine(gstrAPL_PATH, "INI", "H0501MH_売上入力.xml")
            Dim bytShipped = File.ReadAllBytes(strFile)
            Dim state = 0
            Dim h As Func(Of Form, Boolean) = Nothing
            h = Function(f)
                    If TypeOf f Is frmH0501MH_設定 Then
                        Dim d = DirectCast(f, frmH0501MH_設定)
                        If state = 1 Then
                            state = 2
                            d.BeginInvoke(New Action(Sub()
                                                         d.cmbUse2.SelectedIndex = 1
                                                         d.rbn7.Checked = True
                                                         d.txtValue4.Text = "1002"
                                                         Ui.Call(d, "FrmMT1205_設定_KeyDown", d, New KeyEventArgs(Keys.F12))
                                                     End Sub))
                        End If
                        Ui.Answers.Enqueue(h) : Return True
                    ElseIf TypeOf f Is cls共通.mFrmPassWord Then
                        f.Controls.OfType(Of TextBox).Single().Text = "1234"
                        Ui.Call(f, "mFrmPassWord_KeyDown", f, New KeyEventArgs(Keys.Enter))
                        state = 5
                        Ui.Answers.Enqueue(h) : Return True
                    End If
                    Return False
                End Function
            Ui.Log.Clear()
            Ui.Answers.Enqueue(h)
            Try
                Ui.Press(main, Keys.F17)
                Ui.Answers.Clear()
                Console.WriteLine(String.Join(vbLf, Ui.Log))
                Console.WriteLine("same file " & File.ReadAllBytes(strFile).SequenceEqual(bytShipped) & " open " & Application.OpenForms.Count)
                Console.WriteLine("grpPrint " & main.grpPrint.Visible & " 顧客 " & main.txt顧客.Text & " active " & If(main.ActiveControl Is Nothing, "-", main.ActiveControl.Name))
            Finally
                Ui.Answers.Clear()
                File.WriteAllBytes(strFile, bytShipped)
            End Try
        End Sub
    End Class
End Namespace
