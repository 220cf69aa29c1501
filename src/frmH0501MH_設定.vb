''' <summary>
''' A modal dialog that lets a password holder edit the per-item settings held in gudt項目Data. Load
''' collects the numbered controls into arrays indexed from 1 and fills them from the global data.
''' Shown sets up the header and the F1/F3/F12 function-key bar, then asks for the password and
''' closes the form if it does not match. Key presses reach CntFP_cntFkey_Down: F1 cancels, F3
''' reloads the stored values, and F12 confirms, writes the controls back into gudt項目Data and
''' returns DialogResult.Yes.
''' </summary>
Public Class frmH0501MH_設定
    ''' <summary>
    ''' Copy of which function keys CntFP reports as enabled, taken in Shown after the bar is
    ''' configured.
    ''' </summary>
    Private Fkey(C_MAX_Fkey) As Boolean
    Private mrbn(C_MAX_項目) As System.Windows.Forms.RadioButton
    Private mcboUse(C_MAX_項目) As System.Windows.Forms.ComboBox
    Private mcboInit(C_MAX_項目) As System.Windows.Forms.ComboBox
    Private mtxtValue(C_MAX_項目) As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Function-key numbers as produced by the KeyDown mapping, so 1 is F1, 3 is F3 and 12 is F12.
    ''' </summary>
    Private Const F終了 As Integer = 1
    Private Const F中止 As Integer = 3
    Private Const F実行 As Integer = 12

    Private Sub frmH0501MH_設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only indices 1 to 10 are wired here, while the loops below run from 1 to C_MAX_項目, so
        ' every index those loops touch must be assigned in this block.
        mrbn(1) = rbn1
        mrbn(2) = rbn2
        mrbn(3) = rbn3
        mrbn(4) = rbn4
        mrbn(5) = rbn5
        mrbn(6) = rbn6
        mrbn(7) = rbn7
        mrbn(8) = rbn8
        mrbn(9) = rbn9
        mrbn(10) = rbn10

        mcboUse(1) = cmbUse1
        mcboUse(2) = cmbUse2
        mcboUse(3) = cmbUse3
        mcboUse(4) = cmbUse4
        mcboUse(5) = cmbUse5
        mcboUse(6) = cmbUse6
        mcboUse(7) = cmbUse7
        mcboUse(8) = cmbUse8
        mcboUse(9) = cmbUse9
        mcboUse(10) = cmbUse10

        mcboInit(1) = cmbInit1
        mcboInit(2) = cmbInit2
        mcboInit(3) = cmbInit3
        mcboInit(4) = cmbInit4
        mcboInit(5) = cmbInit5
        mcboInit(6) = cmbInit6
        mcboInit(7) = cmbInit7
        mcboInit(8) = cmbInit8
        mcboInit(9) = cmbInit9
        mcboInit(10) = cmbInit10

        mtxtValue(1) = txtValue1
        mtxtValue(2) = txtValue2
        mtxtValue(3) = txtValue3
        mtxtValue(4) = txtValue4
        mtxtValue(5) = txtValue5
        mtxtValue(6) = txtValue6
        mtxtValue(7) = txtValue7
        mtxtValue(8) = txtValue8
        mtxtValue(9) = txtValue9
        mtxtValue(10) = txtValue10

        With Me
            .MaximizeBox = False
            .MinimizeBox = False
            .ControlBox = False
            .StartPosition = FormStartPosition.CenterScreen
            .KeyPreview = True
        End With
        ' Fills the controls before the form is first shown, so the dialog opens with the stored
        ' values.
        Call subLoad設定()
    End Sub
    Private Sub frmH0501MH_設定_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        CntHP.mcntHP_Init()
        CntFP.mcntFP_Init()

        CntHP.mcntHP_NAME(0) = "売上伝票入力 メンテナンス"
        CntHP.mcntHP_Disp()
        CntFP.mcntFPintF_FUNC(0) = True
        CntFP.mcntFPintF_FUNC(F終了) = True

        CntFP.mcntFPstrL_NAME(F終了) = "F1"
        CntFP.mcntFPstrB_NAME(F終了) = "終了"
        CntFP.mcntFPcolBColor(F終了) = Color.LightCoral
        CntFP.mcntFPcolFColor(F終了) = Color.Black
        CntFP.mcntFPintF_FUNC(F中止) = True
        CntFP.mcntFPstrL_NAME(F中止) = "F3"
        CntFP.mcntFPstrB_NAME(F中止) = "中止"
        CntFP.mcntFPcolBColor(F中止) = Color.LightPink
        CntFP.mcntFPcolFColor(F中止) = Color.Red


        CntFP.mcntFPintF_FUNC(F実行) = True
        CntFP.mcntFPstrL_NAME(F実行) = "F12"
        CntFP.mcntFPstrB_NAME(F実行) = "実行"
        CntFP.mcntFPcolBColor(F実行) = Color.WhiteSmoke
        CntFP.mcntFPcolFColor(F実行) = Color.DarkGreen

        ' Runs after the three keys are enabled, so Fkey captures the final state.
        For i As Integer = 1 To C_MAX_Fkey
            Fkey(i) = CntFP.mcntFPintF_FUNC(i)
        Next
        CntFP.cntsubFP_Disp(1)


        ' The password check comes last, after the form and key bar are visible; a wrong password
        ' closes the dialog without a DialogResult being set here.
        Call sub処理開始()
    End Sub

    Private Sub frmH0501MH_設定_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '＜クラスを呼ばないための処理＞
        If e.KeyCode >= System.Windows.Forms.Keys.F1 And e.KeyCode <= System.Windows.Forms.Keys.F12 Then
            ' Keys.F1 has the value 112, so subtracting 111 maps F1 to F12 onto 1 to 12; for
            ' example, F12 (123) becomes 12, which is F実行.
            CntFP.cntFkey_Down_Chk(e.KeyCode - 111)
        End If
    End Sub

    Private Sub frmH0501MH_設定_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
    End Sub

    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        If e = F終了 Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        ElseIf e = F中止 Then
            ' Only F12 writes gudt項目Data, so reloading from it discards every unsaved edit in the
            ' controls.
            Call subLoad設定()
        ElseIf e = F実行 Then
            ' Yes is returned only when the user confirmed and the data was written; answering No
            ' still closes the dialog, with Cancel.
            If fnc設定実行() = True Then
                Me.DialogResult = DialogResult.Yes
            Else
                Me.DialogResult = DialogResult.Cancel
            End If
            Me.Close()
        End If
    End Sub

    Private Sub sub処理開始()
        gobjPassWord.ShowDialog()
        ' The entered value is compared with gintIniSuperPassWord.
        If gobjPassWord.mintPassWord <> gintIniSuperPassWord Then
            Dim strMsg As String = "パスワードが違います。処理を終了します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End If
    End Sub

    Private Sub subLoad設定()

        For i As Integer = 1 To C_MAX_項目
            Call subSetComboBox(mcboUse(i), gudt項目Data(i).intLevel)
            Call subSetComboBox(mcboInit(i), gudt項目Data(i).intInit)

            Select Case i
                ' Fields 1, 2 and 9 are 0/1 flags, so any nonzero stored value is shown as "1".
                ' Only they are read as a number; the other fields keep their text.
                Case KeyCtrl.区分, KeyCtrl.納品書印刷, KeyCtrl.売上日付
                    If fncCheck_CInt(gudt項目Data(i).strNewSet.Trim) = 0 Then
                        mtxtValue(i).Text = "0"
                    Else
                        mtxtValue(i).Text = "1"
                    End If
                Case Else
                    mtxtValue(i).Text = gudt項目Data(i).strNewSet
            End Select

            ' A zero value leaves the radio button's current state untouched rather than
            ' unchecking it.
            If gudt項目Data(i).intFocus > 0 Then mrbn(i).Checked = True
        Next
    End Sub

    Private Sub subSetComboBox(ByVal cmb As System.Windows.Forms.ComboBox, ByVal intValue As Integer)

        ' The Integer is tested as a Boolean: any nonzero value selects index 0, and zero selects
        ' index 1. For example, intLevel 2 gives index 0.
        If intValue Then        '０以外
            cmb.SelectedIndex = 0
        Else
            cmb.SelectedIndex = 1
        End If
    End Sub

    Private Function fnc設定実行() As Boolean
        Dim strMsg As String = ""

        strMsg = "この設定に更新してもよろしいですか？　"
        ' Any answer other than Yes leaves gudt項目Data unchanged.
        If DialogResult.Yes <> MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
            Return False
        End If

        For i As Integer = 1 To C_MAX_項目
            ' Xor 1 reverses subSetComboBox: index 0 stores 1 and index 1 stores 0, so a stored 2
            ' comes back as 1 after a load and save.
            gudt項目Data(i).intLevel = mcboUse(i).SelectedIndex Xor 1
            gudt項目Data(i).intInit = mcboInit(i).SelectedIndex Xor 1
            gudt項目Data(i).intFocus = IIf(mrbn(i).Checked = True, 1, 0)
            ' The text is saved unchanged; the 0/1 normalisation of fields 1, 2 and 9 happens only
            ' when loading.
            gudt項目Data(i).strNewSet = mtxtValue(i).Text
        Next
        Return True
    End Function
End Class
