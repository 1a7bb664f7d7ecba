''' <summary>
''' Form for adding, renaming and deleting account categories, built on account_add's shared
''' helpers. Each action checks the text box with is_new_name where a name is entered, writes to the
''' database, and then rebuilds the list from 口座種別 so the list and the table match. Selecting a list
''' item copies its name into the text box, which then serves as the input for add and rename.
''' </summary>
Public Class account_category_edit

    '口座種別編集用フォーム読み込み
    Private Sub account_category_edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        account_add.set_account_category_items(lb_category.Items)
    End Sub

    '選択した口座種別を入力欄に表示
    Private Sub lb_category_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb_category.SelectedIndexChanged
        ' The index is -1 when nothing is selected, for example after the list has been rebuilt.
        If lb_category.SelectedIndex >= 0 Then
            tx_category.Text = lb_category.SelectedItem.ToString
        End If
    End Sub

    '口座種別の追加
    Private Sub bt_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_add.Click
        Try
            If account_add.is_new_name(lb_category, tx_category.Text, "口座種別") Then
                mainForm.cdc.exec_param_sql("INSERT INTO 口座種別 (account_category) VALUES (?)", tx_category.Text)
                account_add.set_account_category_items(lb_category.Items)
            End If
        Catch ex As Exception
            MsgBox("口座種別の追加時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    '口座種別の名前の変更(その種別の口座も変更する)
    Private Sub bt_rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_rename.Click
        Try
            If lb_category.SelectedIndex < 0 Then
                MsgBox("変更する口座種別を選択してください")
            ElseIf account_add.is_new_name(lb_category, tx_category.Text, "口座種別") Then
                ' The old name is read before the updates and the reload, because the reload
                ' replaces the list items.
                Dim old_name As String = lb_category.SelectedItem.ToString
                mainForm.cdc.exec_param_sql("UPDATE 口座種別 SET account_category = ? WHERE account_category = ?", tx_category.Text, old_name)
                ' Accounts store the category name as text, so they are renamed too, to keep
                ' matching the category row.
                mainForm.cdc.exec_param_sql("UPDATE 口座 SET account_category = ? WHERE account_category = ?", tx_category.Text, old_name)
                account_add.set_account_category_items(lb_category.Items)
            End If
        Catch ex As Exception
            MsgBox("口座種別の変更時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    '口座種別の削除
    Private Sub bt_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_delete.Click
        Try
            If lb_category.SelectedIndex < 0 Then
                MsgBox("削除する口座種別を選択してください")
            ElseIf MsgBox("口座種別「" & lb_category.SelectedItem.ToString & "」を削除します。よろしいですか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Only the category row is deleted; accounts in 口座 keep the old category text.
                mainForm.cdc.exec_param_sql("DELETE FROM 口座種別 WHERE account_category = ?", lb_category.SelectedItem.ToString)
                account_add.set_account_category_items(lb_category.Items)
            End If
        Catch ex As Exception
            MsgBox("口座種別の削除時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub
End Class
