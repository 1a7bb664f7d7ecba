Imports System.Data.OleDb

''' <summary>
''' Editing form for the single settings row with id 1 in the ユーザ設定 table. It loads that row, shows
''' it in the controls and writes edits back through the shared connection mainForm.cdc.cn.
''' </summary>
Public Class user_edit

    'ユーザー情報取得用
    Dim da As OleDbDataAdapter
    ''' <summary>
    ''' Load fills ds, but only row 0 of its first table is ever read.
    ''' </summary>
    Dim ds As DataSet
    Dim sqlstr As String
    'ユーザー情報格納用
    Dim user_name As String
    ''' <summary>
    ''' These copies of the row's values are overwritten from the controls in bt_update_Click before
    ''' they are saved.
    ''' </summary>
    Dim password_use As Boolean
    Dim password_text As String

    '閉じる
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    'ユーザー設定用フォーム読み込み
    Private Sub user_edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'データセットの作成
        ds = New DataSet("ユーザ設定")

        'SQL文の発行
        sqlstr = "SELECT user_name,use_password,pass_word FROM ユーザ設定 WHERE id = 1"

        'データアダプターの作成
        da = New OleDbDataAdapter(sqlstr, mainForm.cdc.cn)

        'データセットの取得
        da.Fill(ds, "ユーザ設定")

        '取得データの数
        Dim cached As Integer = ds.Tables(0).Rows.Count

        '名前&パスワード指定有無&パスワードテキストの読み込み
        user_name = ds.Tables(0).Rows(0).Item(0).ToString
        ' Load assumes the row with id 1 exists. If the query returns zero rows, Rows(0) raises an
        ' exception before any control is filled.
        password_use = Convert.ToBoolean(ds.Tables(0).Rows(0).Item(1))
        password_text = ds.Tables(0).Rows(0).Item(2).ToString


        tx_username.Text = user_name
        ' Setting Checked raises the radio button's CheckedChanged handler, which sets
        ' tx_password.Enabled and runs validate_input. The password text is assigned afterwards,
        ' so its TextChanged runs validation once more with the loaded password in place.
        If password_use = True Then
            rb_yes.Checked = True
            tx_password.Text = password_text
        Else
            rb_no.Checked = True
        End If

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_no.CheckedChanged
        tx_password.Enabled = False
        validate_input()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_yes.CheckedChanged
        tx_password.Enabled = True
        validate_input()
    End Sub

    'データベースへの更新処理
    Private Sub bt_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_update.Click

        '値の解釈
        user_name = tx_username.Text

        ' Choosing no password stores an empty string, so the previously saved password does not
        ' survive the update.
        If rb_yes.Checked = True Then
            password_use = True
            password_text = tx_password.Text
        Else
            password_use = False
            password_text = ""
        End If

        'Updateクエリの発行
        Dim s As String
        Dim d As OleDbCommand
        d = mainForm.cdc.cn.CreateCommand
        ' OleDb binds ? placeholders by position, not by the names given to AddWithValue. The
        ' three parameters below must stay in the same order as the question marks. Each save also
        ' resets first_cache to 0.
        s = "UPDATE ユーザ設定 SET user_name = ?,use_password = ?,pass_word = ?,first_cache = 0 WHERE id = 1"
        d.CommandText = s
        d.Parameters.AddWithValue("@user_name", user_name)
        d.Parameters.AddWithValue("@use_password", password_use)
        d.Parameters.AddWithValue("@pass_word", password_text)

        'データベースにアクセス
        mainForm.cdc.cn.Open()

        ' The Finally closes the connection even when ExecuteNonQuery throws. That exception then
        ' propagates, so the message and Close below run only after a successful update.
        Try
            'クエリの実行
            d.ExecuteNonQuery()
        Finally
            'データベースへアクセスを終了
            mainForm.cdc.cn.Close()
            d.Dispose()
        End Try

        MsgBox("ユーザ情報を変更しました")
        Me.Close()

    End Sub

    '入力値バリデーション
    Private Sub tx_username_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tx_username.TextChanged
        ' Runs on every keystroke, so the update button tracks the current text.
        validate_input()
    End Sub
    Private Sub tx_firstcahce_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        validate_input()
    End Sub
    Private Sub tx_firstcahce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enables bt_update only when the required fields are non-empty. For example, with rb_yes
    ''' checked, name "a" and an empty password, the button stays disabled. Checking rb_no instead
    ''' enables it, because only the name is tested then.
    ''' </summary>
    Private Sub validate_input()
        Dim validation_check As Boolean

        If rb_yes.Checked = True Then
            '名前とパスワードの入力チェック
            validation_check = tx_username.Text <> "" And tx_password.Text <> ""

            If validation_check = True Then
                bt_update.Enabled = True
            Else
                bt_update.Enabled = False
            End If

        Else
            '名前の入力チェック
            validation_check = tx_username.Text <> ""

            If validation_check = True Then
                bt_update.Enabled = True
            Else
                bt_update.Enabled = False
            End If

        End If
    End Sub

    Private Sub tx_password_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tx_password.TextChanged
        validate_input()
    End Sub

    ''' <summary>
    ''' These mouse handlers swap the button's background image: pressed on MouseDown, hover on
    ''' MouseEnter, and normal on MouseUp and MouseLeave. MouseUp shows the normal image even while
    ''' the cursor is still over the button.
    ''' </summary>
    Private Sub bt_update_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_update.MouseDown
        bt_update.BackgroundImage = My.Resources.bt_st_half_on

    End Sub

    Private Sub bt_update_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_update.MouseUp
        bt_update.BackgroundImage = My.Resources.bt_st_half

    End Sub

    ''' <summary>
    ''' Button2 uses the same three images as bt_update, so both buttons look alike in every state.
    ''' </summary>
    Private Sub Button2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseDown
        Button2.BackgroundImage = My.Resources.bt_st_half_on

    End Sub

    Private Sub Button2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseUp
        Button2.BackgroundImage = My.Resources.bt_st_half

    End Sub


    ''' <summary>
    ''' The hover image stays in place until a MouseDown or MouseLeave replaces it.
    ''' </summary>
    Private Sub bt_update_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_update.MouseEnter
        bt_update.BackgroundImage = My.Resources.bt_st_half_hover
    End Sub

    Private Sub bt_update_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_update.MouseLeave
        bt_update.BackgroundImage = My.Resources.bt_st_half

    End Sub


    Private Sub Button2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.MouseEnter
        Button2.BackgroundImage = My.Resources.bt_st_half_hover
    End Sub

    Private Sub Button2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave
        Button2.BackgroundImage = My.Resources.bt_st_half
    End Sub
End Class
