' Shift+F5 設定: the super password, the per-field settings and F12, and the screen
' definition file that the main screen writes and reads back.
Imports System.IO
Imports Xunit
Imports H0501MH
Imports H0501MH.modH0501MH

Namespace Settings

    ''' <summary>
    ''' xUnit runs the tests of one named collection one after another.
    ''' </summary>
    <Collection("Forms")>
    Public Class SettingsTests

        ' Opens the dialog on its own; its password dialog is answered with strPass.
        Private Function Open(strPass As String) As frmH0501MH_設定
            ' The password answer is queued before Show because the dialog asks for the password
            ' while it opens.
            Ui.Answers.Enqueue(MainScreen.TypePassword(strPass))
            Dim frm As New frmH0501MH_設定
            frm.Show()
            ' Lets the form's start-up and its password prompt run before the form is returned.
            Ui.Pump(300)
            Return frm
        End Function

        Private Sub Press(frm As frmH0501MH_設定, key As Keys)
            ' Calls the form's KeyDown handler by name, with the form as sender, instead of
            ' sending a real key.
            Ui.Call(frm, "frmH0501MH_設定_KeyDown", frm, New KeyEventArgs(key))
            Ui.Pump(100)
        End Sub

        ' use, initial, focus and default of one field
        Private Function Fields(i As Integer) As String
            ' Joins the four values with commas: the customer field after the settings test reads
            ' "1,0,0,1002".
            With gudt項目Data(i)
                Return .intLevel & "," & .intInit & "," & .intFocus & "," & .strNewSet
            End With
        End Function

        <Fact>
        Public Sub WrongPassword_ClosesTheDialogWithoutYes()
            MainScreen.Screen()
            Ui.Log.Clear()
            Dim frm = Open("1234")
            ' The wrong password disposes the form, which is checked together with its
            ' DialogResult and the logged message.
            Assert.True(frm.IsDisposed)
            Assert.NotEqual(DialogResult.Yes, frm.DialogResult)
            Assert.Contains("確認|パスワードが違います。処理を終了します。", Ui.Log)
        End Sub

        <Fact>
        Public Sub StoreDefaultAboveFive_IsAcceptedWhenTheBoxIsLeft()
            MainScreen.Screen()
            Ui.Log.Clear()
            Dim frm = Open("9999")
            Try
                ' Typing 12 and leaving the box keeps the value, and no input-error message is
                ' logged.
                MainScreen.Type(frm.txtValue3, "12")
                Assert.Equal("12", frm.txtValue3.Text)
                Assert.DoesNotContain("確認|入力の値が正しくありません", Ui.Log)
            Finally
                frm.Dispose()
            End Try
        End Sub

        <Fact>
        Public Sub ShiftF5StoresTheFields_SavesTheScreenDefinition_AndTheScreenFollows()
            Dim main = MainScreen.NewSlip()
            Dim strFile = Path.Combine(gstrAPL_PATH, "INI", "H0501MH_売上入力.xml")
            ' The shipped file is saved as bytes and written back in Finally, so the next test
            ' reads it unchanged.
            Dim bytShipped = File.ReadAllBytes(strFile)
            Dim strExpect = {"0,1,0,0", "1,0,0,1002", "1,1,1,"}
            Try
                Ui.Answers.Enqueue(MainScreen.TypePassword("9999"))
                Ui.Answers.Enqueue(Function(f)
                                       Dim frm = TryCast(f, frmH0501MH_設定)
                                       If frm Is Nothing Then Return False
                                       frm.txtValue4.Text = "9"
                                       ' F3 empties the value box before the real settings are
                                       ' made.
                                       Press(frm, Keys.F3)
                                       Assert.Equal("", frm.txtValue4.Text)
                                       frm.cmbUse2.SelectedIndex = 1
                                       frm.cmbInit4.SelectedIndex = 1
                                       frm.rbn7.Checked = True
                                       frm.txtValue4.Text = "1002"
                                       ' F12 stores the settings and closes the dialog, which lets
                                       ' the main screen's key press return.
                                       Press(frm, Keys.F12)
                                       Return True
                                   End Function)
                Ui.Press(main, Keys.F17)
                Assert.Equal(strExpect, {Fields(KeyCtrl.納品書印刷), Fields(KeyCtrl.顧客), Fields(KeyCtrl.備考)})
                ' The print group follows the first field's use of 0 in strExpect.
                Assert.False(main.grpPrint.Visible)
                Assert.Equal("1002", main.txt顧客.Text)
                ' The default is written right-aligned to eight characters: four spaces and then
                ' 1002.
                Assert.Contains("    1002,", File.ReadAllText(strFile))

                ' The array is cleared before reading, so the values checked next can only come
                ' from the file.
                Array.Clear(gudt項目Data, 0, gudt項目Data.Length)
                Ui.Call(main, "subXml_画面定義_Read")
                Assert.Equal(strExpect, {Fields(KeyCtrl.納品書印刷), Fields(KeyCtrl.顧客), Fields(KeyCtrl.備考)})
            Finally
                File.WriteAllBytes(strFile, bytShipped)
                Ui.Call(main, "subXml_画面定義_Read")
                Ui.Press(main, Keys.F3)
            End Try
        End Sub

        <Fact>
        Public Sub TextDefaultForRemarks_LoadsIntoTheDialog_AndF12WritesItBackUnchanged()
            Dim main = MainScreen.NewSlip()
            Dim strFile = Path.Combine(gstrAPL_PATH, "INI", "H0501MH_売上入力.xml")
            Dim bytShipped = File.ReadAllBytes(strFile)
            Try
                ' Puts "abc", right-aligned to eight characters, into the blank default of the
                ' 0007,0001 line, in the same format F12 writes.
                File.WriteAllText(strFile, File.ReadAllText(strFile).Replace("0007,0001,00000,        ,", "0007,0001,00000,     abc,"))
                Ui.Call(main, "subXml_画面定義_Read")
                Dim strShown As String = Nothing
                Ui.Answers.Enqueue(MainScreen.TypePassword("9999"))
                Ui.Answers.Enqueue(Function(f)
                                       Dim frm = TryCast(f, frmH0501MH_設定)
                                       If frm Is Nothing Then Return False
                                       strShown = frm.txtValue7.Text
                                       Press(frm, Keys.F12)
                                       Return True
                                   End Function)
                Ui.Press(main, Keys.F17)
                ' Both answers were taken: the password was asked, then the dialog shown.
                Assert.Empty(Ui.Answers)
                Assert.Equal("abc", strShown)
                ' F12 leaves the text default as it was loaded.
                Assert.Equal("abc", gudt項目Data(KeyCtrl.備考).strNewSet)
                Assert.Contains("0007,0001,00000,     abc,", File.ReadAllText(strFile))
            Finally
                ' Answers left over after a failure would otherwise catch forms opened by later
                ' tests.
                Ui.Answers.Clear()
                File.WriteAllBytes(strFile, bytShipped)
                Ui.Call(main, "subXml_画面定義_Read")
                Ui.Press(main, Keys.F3)
            End Try
        End Sub

    End Class

End Namespace
