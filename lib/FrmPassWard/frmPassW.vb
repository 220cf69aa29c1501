''' <summary>
''' 伝票変更・削除のパスワード。開始設定(clsCommDB の初期設定ファイル)の Xml伝票変更Pass と
''' 一致したときだけ DialogResult.Yes で閉じる。
''' </summary>
Public Class frmPassW
    Inherits Form

    ''' <summary>
    ''' Nine digits at most keep the number under Integer's limit, so CInt cannot overflow:
    ''' 999,999,999 is below 2,147,483,647.
    ''' </summary>
    Friend WithEvents txtPass As New TextBox With {.PasswordChar = "*"c, .MaxLength = 9, .Location = New Point(12, 36), .Width = 196}
    Private mintPass As Integer

    Public Sub New()
        Text = "パスワード"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(220, 72)
        KeyPreview = True
        Controls.Add(New Label With {.Text = "パスワードを入力してください", .Location = New Point(12, 12), .AutoSize = True})
        Controls.Add(txtPass)

        Dim objCommDB As New clsCommDB.mclsCommDB
        objCommDB.mstrPATH = Application.StartupPath
        ' mintPass stays 0 when the settings file under the startup folder cannot be read.
        If objCommDB.pfc共通開始(Nothing) Then mintPass = objCommDB.Xml初期設定.Xml伝票変更Pass
    End Sub

    Private Sub txtPass_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPass.KeyPress
        ' Only digits and control keys such as Backspace are let through.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub frmPassW_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Val then CInt compares the entry as a number, so 007 matches a stored 7.
                If txtPass.Text <> "" AndAlso CInt(Val(txtPass.Text)) = mintPass Then
                    ' Setting DialogResult closes the form when it was shown with ShowDialog.
                    DialogResult = DialogResult.Yes
                Else
                    MessageBox.Show("パスワードが違います。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtPass.SelectAll()
                End If
            Case Keys.Escape
                DialogResult = DialogResult.Cancel
        End Select
    End Sub

End Class
