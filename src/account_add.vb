''' <summary>
''' Form for registering and deleting accounts, which also holds shared helpers that the other edit
''' forms reuse. On load it fills the account list box and the account-category combo from the
''' database. Adding an account checks the typed name against the list box with is_new_name, writes
''' it through add_account and then reloads the list. set_list_items is the common way any list is
''' rebuilt from the first column of a query. Deleting an account always leaves at least one.
''' </summary>
Public Class account_add

    '口座登録・削除用フォーム読み込み
    Private Sub account_add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        set_account_items()
        set_account_category_items(cb_account_category.Items)
    End Sub

    '登録済みの口座の一覧を読み込む
    Private Sub set_account_items()
        set_list_items(lb_account.Items, "SELECT account_name FROM 口座 ORDER BY account_name")
    End Sub

    '口座の登録
    Private Sub bt_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_add.Click
        Try
            ' The duplicate check looks only at the list box, so the list has to match the table;
            ' that is why it is reloaded after each add.
            If is_new_name(lb_account, tx_account_name.Text, "口座名") Then
                ' The combo itself is passed so that a newly typed category can be added to its
                ' items as well.
                add_account(tx_account_name.Text, cb_account_category, nu_initial_money.Value)
                set_account_items()
                tx_account_name.Text = ""
                nu_initial_money.Value = 0
            End If
        Catch ex As Exception
            MsgBox("口座の登録時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    '口座の削除
    Private Sub bt_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_delete.Click
        Try
            If lb_account.SelectedIndex < 0 Then
                MsgBox("削除する口座を選択してください")
            ElseIf lb_account.Items.Count = 1 Then
                '入力タブの口座コンボは先頭の口座を選択するため、口座は1つ以上必要
                MsgBox("口座が1つも無いと家計簿を付けられないため、最後の口座は削除できません")
            ElseIf MsgBox("口座「" & lb_account.SelectedItem.ToString & "」を削除します。よろしいですか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The row is removed from the table first. The list item is then removed directly,
                ' which keeps the sorted order without a reload.
                mainForm.cdc.exec_param_sql("DELETE FROM 口座 WHERE account_name = ?", lb_account.SelectedItem.ToString)
                lb_account.Items.RemoveAt(lb_account.SelectedIndex)
            End If
        Catch ex As Exception
            MsgBox("口座の削除時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 口座を登録する。口座種別の一覧に無い種別が入力された時は、一覧(口座種別)にも追加する
    ''' </summary>
    Public Shared Sub add_account(ByVal name As String, ByVal cb_category As ComboBox, ByVal initial_money As Decimal)
        ' A non-empty category that was typed in but is not in the combo's items (FindStringExact
        ' gives -1) is inserted into 口座種別 before the account, so the category list gains it.
        If cb_category.Text <> "" And cb_category.FindStringExact(cb_category.Text) < 0 Then
            mainForm.cdc.exec_param_sql("INSERT INTO 口座種別 (account_category) VALUES (?)", cb_category.Text)
            cb_category.Items.Add(cb_category.Text)
        End If
        ' Decimal.ToInt32 truncates toward zero, so 1234.9 becomes 1234. A value outside the Int32
        ' range throws OverflowException, which the caller's Try reports.
        mainForm.cdc.exec_param_sql("INSERT INTO 口座 (account_name,account_category,initial_money) VALUES (?,?,?)", name, cb_category.Text, Decimal.ToInt32(initial_money))
    End Sub

    ''' <summary>
    ''' 口座種別の一覧を読み込む
    ''' </summary>
    Public Shared Sub set_account_category_items(ByVal items As IList)
        set_list_items(items, "SELECT account_category FROM 口座種別 ORDER BY account_category")
    End Sub

    ''' <summary>
    ''' SQL文の結果の1列目で一覧(リストボックス・コンボボックスの Items)を作り直す
    ''' </summary>
    Public Shared Sub set_list_items(ByVal items As IList, ByVal sqlstr As String, ByVal ParamArray values() As Object)
        Dim ds As DataSet = mainForm.cdc.fill_param_dataset(sqlstr, values)
        ' The items are cleared only after the query returns, so a failing query leaves the old
        ' items in place.
        items.Clear()
        For Each row As DataRow In ds.Tables(0).Rows
            ' Only column 0 is used, and a DBNull value becomes an empty-string item.
            items.Add(row.Item(0).ToString)
        Next
    End Sub

    ''' <summary>
    ''' 名前が空の時、一覧に同じ名前がある時はメッセージを表示して False を返す
    ''' </summary>
    Public Shared Function is_new_name(ByVal lb As ListBox, ByVal name As String, ByVal title As String) As Boolean
        If name = "" Then
            MsgBox(title & "を入力してください")
            Return False
        ElseIf lb.FindStringExact(name) >= 0 Then
            MsgBox("同じ" & title & "が既に登録されています")
            Return False
        End If
        Return True
    End Function
End Class
