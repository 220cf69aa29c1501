''' <summary>
''' 数字のパスワードを入力する小さなダイアログ。mintPassWord に入力値(取消は 0)。
''' </summary>
Public Class mFrmPassWord
    Inherits Form

    Public mintPassWord As Integer
    ''' <summary>
    ''' MaxLength 9 keeps any all-digit entry below the Integer limit, so CInt in the Enter branch
    ''' cannot overflow.
    ''' </summary>
    Friend WithEvents txtPass As New TextBox With {.PasswordChar = "*"c, .MaxLength = 9, .Location = New Point(12, 36), .Width = 196}

    Public Sub New()
        Text = "パスワード"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(220, 72)
        ' KeyPreview lets the form's KeyDown see Enter and Escape while the text box has focus.
        KeyPreview = True
        Controls.Add(New Label With {.Text = "パスワードを入力してください", .Location = New Point(12, 12), .AutoSize = True})
        Controls.Add(txtPass)
    End Sub

    Private Sub mFrmPassWord_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Cleared on every Shown, so a reused dialog starts blank each time.
        mintPassWord = 0
        txtPass.Text = ""
        txtPass.Focus()
    End Sub

    Private Sub txtPass_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPass.KeyPress
        ' Control characters pass so that Backspace still works, and every other non-digit is
        ' dropped.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub mFrmPassWord_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Val of empty text is 0, so Enter with nothing typed returns the same 0 as a
                ' cancel.
                mintPassWord = CInt(Val(txtPass.Text))
                DialogResult = DialogResult.OK
            Case Keys.Escape
                mintPassWord = 0
                DialogResult = DialogResult.Cancel
        End Select
    End Sub

End Class
