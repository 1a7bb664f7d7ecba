''' <summary>
''' Checks a typed password against the one stored for user id 1. A match keeps the password on
''' mainForm and closes the dialog with OK. A mismatch clears the box for another try.
''' </summary>
Public Class LoginForm1

    'ログインフォーム読み込み
    Private Sub LoginForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UsernameTextBox.Text = mainForm.cic.setUserName()
    End Sub

    'パスワードの確認
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Try
            ' A failing query goes to the Catch, and the dialog stays open because DialogResult is
            ' never set.
            If PasswordTextBox.Text = mainForm.cdc.get_value("SELECT pass_word FROM ユーザ設定 WHERE id = 1") Then
                mainForm.user_pass = PasswordTextBox.Text
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                MsgBox("パスワードが違います")
                PasswordTextBox.Text = ""
                PasswordTextBox.Focus()
            End If
        Catch ex As Exception
            MsgBox("ログイン時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub
End Class
