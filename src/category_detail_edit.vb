''' <summary>
''' Form for editing expense categories (費目) and their detail items (内訳). The category list box is
''' bound to a DataTable of name and division that leaves out the 口座間移動 division. Selecting a
''' category fills the name box, the in/out radio buttons and the detail list. Each add, rename or
''' delete writes to the settings tables, and for renames also to 収支, then rebuilds the lists from
''' the database and reselects by name. A category is created together with its first detail and its
''' last detail cannot be removed, so every category keeps at least one detail.
''' </summary>
Public Class category_detail_edit

    '費目・内訳編集用フォーム読み込み
    Private Sub category_detail_edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty name means no explicit selection, so the binding's default first row stays
        ' selected.
        set_category_list("")
    End Sub

    ''' <summary>
    ''' 費目の一覧(口座間移動を除く)を読み込み、指定の費目(指定が無い時は先頭)を選択する
    ''' </summary>
    Private Sub set_category_list(ByVal select_name As String)
        ' DisplayMember is set before binding so the items show category_name, and GetItemText
        ' returns that name.
        lb_category.DisplayMember = "category_name"
        ' The list items are DataRowView rows, and set_detail_list reads the division column from
        ' them.
        lb_category.DataSource = mainForm.cdc.fill_dataset("SELECT category_name,category_division FROM 費目設定テーブル WHERE category_division <> '口座間移動' ORDER BY category_name").Tables(0)
        If select_name <> "" Then
            ' A name that is not found gives -1, which clears the selection.
            lb_category.SelectedIndex = lb_category.FindStringExact(select_name)
        End If
        ' Called directly so the inputs and detail list follow the selection even when no
        ' SelectedIndexChanged event is raised.
        set_detail_list()
    End Sub

    '選択した費目の名前・区分と内訳を表示
    Private Sub set_detail_list()
        If lb_category.SelectedIndex >= 0 Then
            tx_category.Text = lb_category.GetItemText(lb_category.SelectedItem)
            ' The division is read by column name from the bound row; any value other than 収入
            ' counts as expense.
            rb_in.Checked = lb_category.SelectedItem("category_division").ToString = "収入"
            rb_out.Checked = Not rb_in.Checked
            ' The category name that was just placed in the text box is passed as the query
            ' parameter.
            account_add.set_list_items(lb_detail.Items, "SELECT detail_name FROM 内訳設定テーブル WHERE category_slave = ? ORDER BY detail_name", tx_category.Text)
        Else
            ' With no category selected the detail list is emptied, so the detail actions find
            ' nothing selected.
            lb_detail.Items.Clear()
        End If
    End Sub

    Private Sub lb_category_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb_category.SelectedIndexChanged
        set_detail_list()
    End Sub

    Private Sub lb_detail_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb_detail.SelectedIndexChanged
        If lb_detail.SelectedIndex >= 0 Then
            tx_detail.Text = lb_detail.SelectedItem.ToString
        End If
    End Sub

    ''' <summary>
    ''' 費目名が空・登録済み(口座間移動を含む)の時はメッセージを表示して False を返す
    ''' </summary>
    Private Function is_new_category() As Boolean
        ' The transfer category is not in the list, so is_new_name cannot see it; this name is
        ' blocked here, and every other name goes on to the list check.
        If tx_category.Text = "99 口座間移動" Then
            MsgBox("同じ費目が既に登録されています")
            Return False
        End If
        Return account_add.is_new_name(lb_category, tx_category.Text, "費目")
    End Function

    '費目の追加(内訳の無い費目は入力タブで選べないため、最初の内訳と一緒に追加する)
    Private Sub bt_category_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_category_add.Click
        Try
            If is_new_category() Then
                ' Without a first detail nothing is inserted, so no category is ever stored
                ' without a detail.
                If tx_detail.Text = "" Then
                    MsgBox("費目の最初の内訳を入力してください")
                Else
                    ' The division defaults to 支出 unless the income radio button is checked.
                    Dim division As String = "支出"
                    If rb_in.Checked Then
                        division = "収入"
                    End If
                    mainForm.cdc.exec_param_sql("INSERT INTO 費目設定テーブル (category_name,category_division) VALUES (?,?)", tx_category.Text, division)
                    ' The detail is tied to the new category through category_slave, which holds
                    ' the category name.
                    mainForm.cdc.exec_param_sql("INSERT INTO 内訳設定テーブル (detail_name,category_slave) VALUES (?,?)", tx_detail.Text, tx_category.Text)
                    ' Reloads the list and reselects the new category by its name.
                    set_category_list(tx_category.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox("費目の追加時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    '費目の名前の変更(内訳と記入済みの収支も新しい名前にする)
    Private Sub bt_category_rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_category_rename.Click
        Try
            If lb_category.SelectedIndex < 0 Then
                MsgBox("変更する費目を選択してください")
            ElseIf is_new_category() Then
                Dim old_name As String = lb_category.GetItemText(lb_category.SelectedItem)
                ' The same old name is replaced in all three tables so that details and recorded
                ' entries stay attached to the category.
                mainForm.cdc.exec_param_sql("UPDATE 費目設定テーブル SET category_name = ? WHERE category_name = ?", tx_category.Text, old_name)
                mainForm.cdc.exec_param_sql("UPDATE 内訳設定テーブル SET category_slave = ? WHERE category_slave = ?", tx_category.Text, old_name)
                mainForm.cdc.exec_param_sql("UPDATE 収支 SET category_name = ? WHERE category_name = ?", tx_category.Text, old_name)
                set_category_list(tx_category.Text)
            End If
        Catch ex As Exception
            MsgBox("費目の変更時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    '費目とその内訳の削除
    Private Sub bt_category_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_category_delete.Click
        Try
            If lb_category.SelectedIndex < 0 Then
                MsgBox("削除する費目を選択してください")
            Else
                Dim name As String = lb_category.GetItemText(lb_category.SelectedItem)
                If MsgBox("費目「" & name & "」とその内訳を削除します。よろしいですか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The category and its details are deleted, but rows already recorded in 収支
                    ' are not changed.
                    mainForm.cdc.exec_param_sql("DELETE FROM 費目設定テーブル WHERE category_name = ?", name)
                    mainForm.cdc.exec_param_sql("DELETE FROM 内訳設定テーブル WHERE category_slave = ?", name)
                    set_category_list("")
                End If
            End If
        Catch ex As Exception
            MsgBox("費目の削除時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    '内訳の追加
    Private Sub bt_detail_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_detail_add.Click
        Try
            If lb_category.SelectedIndex < 0 Then
                MsgBox("内訳を追加する費目を選択してください")
            ElseIf account_add.is_new_name(lb_detail, tx_detail.Text, "内訳") Then
                mainForm.cdc.exec_param_sql("INSERT INTO 内訳設定テーブル (detail_name,category_slave) VALUES (?,?)", tx_detail.Text, lb_category.GetItemText(lb_category.SelectedItem))
                set_detail_list()
            End If
        Catch ex As Exception
            MsgBox("内訳の追加時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    '内訳の名前の変更(記入済みの収支も新しい名前にする)
    Private Sub bt_detail_rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_detail_rename.Click
        Try
            If lb_detail.SelectedIndex < 0 Then
                MsgBox("変更する内訳を選択してください")
            ElseIf account_add.is_new_name(lb_detail, tx_detail.Text, "内訳") Then
                Dim category As String = lb_category.GetItemText(lb_category.SelectedItem)
                Dim old_name As String = lb_detail.SelectedItem.ToString
                ' Both updates are limited to the selected category, because detail names are only
                ' distinct within one category.
                mainForm.cdc.exec_param_sql("UPDATE 内訳設定テーブル SET detail_name = ? WHERE detail_name = ? AND category_slave = ?", tx_detail.Text, old_name, category)
                mainForm.cdc.exec_param_sql("UPDATE 収支 SET detail_name = ? WHERE detail_name = ? AND category_name = ?", tx_detail.Text, old_name, category)
                set_detail_list()
            End If
        Catch ex As Exception
            MsgBox("内訳の変更時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    '内訳の削除
    Private Sub bt_detail_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_detail_delete.Click
        Try
            If lb_detail.SelectedIndex < 0 Then
                MsgBox("削除する内訳を選択してください")
            ElseIf lb_detail.Items.Count = 1 Then
                '内訳の無い費目は入力タブで選べない
                MsgBox("費目には内訳が1つ以上必要です。費目ごと削除する時は費目の削除を使ってください")
            ElseIf MsgBox("内訳「" & lb_detail.SelectedItem.ToString & "」を削除します。よろしいですか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Both the detail name and the category name are needed, since a detail name can
                ' repeat across categories.
                mainForm.cdc.exec_param_sql("DELETE FROM 内訳設定テーブル WHERE detail_name = ? AND category_slave = ?", lb_detail.SelectedItem.ToString, lb_category.GetItemText(lb_category.SelectedItem))
                set_detail_list()
            End If
        Catch ex As Exception
            MsgBox("内訳の削除時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub
End Class
