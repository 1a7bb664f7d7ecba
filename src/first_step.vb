''' <summary>
''' First-run setup form: it collects a user name, an optional password, and a first account with
''' its category and opening amount, then registers them. The two radio handlers and the shared
''' text-changed handler all call validate_input, which keeps the start button enabled only while
''' the required boxes are filled. Load checks rb_no, so the password box starts disabled. On
''' success the form returns DialogResult.OK; on a database error it shows the message and stays
''' open.
''' </summary>
Public Class first_step

    '初回起動用フォーム読み込み
    Private Sub first_step_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        account_add.set_account_category_items(cb_account_category.Items)
        rb_no.Checked = True
    End Sub

    Private Sub rb_no_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_no.CheckedChanged
        tx_password.Enabled = False
        validate_input()
    End Sub

    Private Sub rb_yes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_yes.CheckedChanged
        tx_password.Enabled = True
        validate_input()
    End Sub

    '入力値バリデーション
    Private Sub tx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tx_username.TextChanged, tx_password.TextChanged, tx_account_name.TextChanged
        validate_input()
    End Sub

    Private Sub validate_input()
        ' A password is required only when rb_yes is checked; And evaluates all the comparisons.
        If rb_yes.Checked = True Then
            '名前とパスワードと口座名の入力チェック
            bt_start.Enabled = tx_username.Text <> "" And tx_password.Text <> "" And tx_account_name.Text <> ""
        Else
            '名前と口座名の入力チェック
            bt_start.Enabled = tx_username.Text <> "" And tx_account_name.Text <> ""
        End If
    End Sub

    'ユーザ設定と最初の口座を登録して、家計簿を開始する
    Private Sub bt_start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_start.Click
        Try
            Dim password_text As String = ""
            If rb_yes.Checked = True Then
                password_text = tx_password.Text
            End If
            '月の開始日は1日(月初めの設定で変更できる)
            mainForm.cdc.exec_param_sql("INSERT INTO ユーザ設定 (id,user_name,use_password,pass_word,first_cache,start_month,forgot_password) VALUES (1,?,?,?,0,1,'')", tx_username.Text, rb_yes.Checked, password_text)
            ' The settings row is inserted before the account, so if add_account throws, the
            ' settings row remains.
            account_add.add_account(tx_account_name.Text, cb_account_category, nu_initial_money.Value)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox("初期設定の登録時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub
End Class
