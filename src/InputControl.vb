' Records household-ledger entries: a ten-key pad and a small plus/multiply calculator build an
' amount in money_field, and the insert button or the Enter key turns the chosen date, category,
' detail, account and comment into rows of the 収支 table. The category's division is looked up in
' 費目設定テーブル. 支出 (expense) is stored negative, 収入 (income) positive, and any other value is treated
' as a transfer, which writes two rows. After each insert, delete or edit, refresh_input_grid
' reloads the grid and flags on mainForm are raised. The four public calculator fields are shared
' state that the operator handlers read and write, and they are reset on clear and after a button
' insert. The many small handlers at the end only swap button images.
Imports System.Text.RegularExpressions

Public Class InputControl

    ''' <summary>
    ''' Pending calculator operator, one of "none", "plus" or "multi". The "=" handler multiplies
    ''' only for "multi" and adds for every other value.
    ''' </summary>
    Public isMultiPlus As String = "none"
    ''' <summary>
    ''' Calculator accumulator. It is the running sum or the first factor while an operation is
    ''' pending, and it holds the shown result right after "=".
    ''' </summary>
    Public onetimeDentakuPlace As Decimal = 0
    ''' <summary>
    ''' Second operand for "=". It is captured only when no result is showing, so a repeated "="
    ''' applies the same operand again.
    ''' </summary>
    Public onetimeDentakuPlace2 As Decimal = 0
    ''' <summary>
    ''' Raised by the operator buttons and lowered by clear and by a button insert.
    ''' </summary>
    Public useOptionDentaku As Boolean = False
    ''' <summary>
    ''' True right after "=" shows a result. It makes "+" restart its sum and makes "=" keep its
    ''' previous operand.
    ''' </summary>
    Public isViewResult As Boolean = False
    ''' <summary>
    ''' Loop counter shared by the delete, edit and context-menu loops.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Helper that fills the category, detail and account combo boxes used throughout this class.
    ''' </summary>
    Public cct As New cdn_combo_tool

    ''' <summary>
    ''' Scratch SQL text that every query in this class overwrites before use.
    ''' </summary>
    Dim sqlStr As String

    Private Sub bt_insert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_insert.Click
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()

        ' With Maximum 100 and Step 33, the three PerformStep calls (after the lookup, after the
        ' insert, at the end) bring the bar to 99.
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100
        mainForm.progressBar.Step = 33

        Try
            Dim d As Date
            Dim categoryName As String
            Dim detailName As String
            Dim accountName As String
            Dim commentStr As String
            Dim in_out_money As Long
            Dim sql_insert_value As Decimal
            Dim category_div As String
            Dim tmp_updw As Long
            Dim kou_detail_str As String
            Dim resultCategoryDiv As String

            ' For a transfer the detail combo names the destination account, so identical source
            ' and destination are rejected before anything is written. This test matches the
            ' literal item text, while the branch below goes by the division that the lookup
            ' returns.
            If cb_category.SelectedItem.ToString = "99 口座間移動" And cb_detail.SelectedItem.ToString = cb_account.SelectedItem.ToString Then
                MsgBox("口座間移動の対象口座が同一になっています。移動元と移動先の口座を別々にしてください。")
            Else
                d = DateTime1.Value
                ' Each single quote is doubled so the text can sit inside a SQL string literal;
                ' a'b becomes a''b.
                categoryName = Regex.Replace(cb_category.SelectedItem.ToString, "'", "''")
                detailName = Regex.Replace(cb_detail.SelectedItem.ToString, "'", "''")
                accountName = Regex.Replace(cb_account.SelectedItem.ToString, "'", "''")
                commentStr = Regex.Replace(cb_comment.Text, "'", "''")
                ' Int64.Parse throws on text that is not a whole number within Int64 range, for
                ' example a calculator result such as "12.5". That exception lands in the Catch
                ' and no row is written.
                in_out_money = Int64.Parse(money_field.Text)
                tmp_updw = cb_category.SelectedIndex

                sqlStr = "SELECT category_division FROM 費目設定テーブル WHERE category_name = '" & categoryName & "'"
                resultCategoryDiv = mainForm.cdc.get_value(sqlStr)

                mainForm.progressBar.PerformStep()

                ' Expense amounts are negated, so 1500 is stored as -1500. Income is stored as
                ' entered, and any other returned value falls through to the transfer case.
                If resultCategoryDiv = "支出" Then
                    sql_insert_value = in_out_money * -1
                    category_div = "支出"
                ElseIf resultCategoryDiv = "収入" Then
                    sql_insert_value = in_out_money
                    category_div = "収入"
                Else
                    sql_insert_value = in_out_money
                    category_div = "口座間移動"
                End If

                ' A transfer writes two rows with the same detail text "source から destination へ"
                ' (from … to). Moving 5000 from account A to account B stores -5000 on A
                ' (cb_account) and +5000 on B (cb_detail), so the pair nets to zero.
                If category_div = "口座間移動" Then
                    ' Built from names whose quotes are already doubled, so it stays valid inside
                    ' the literal.
                    kou_detail_str = accountName & "から" & detailName & "へ"
                    ' The Date is concatenated with its default string conversion, so the stored
                    ' text follows the current culture's date format.
                    sqlStr = "INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) " _
                                & "VALUES('" & d & "'," _
                                & sql_insert_value * -1 & ",'" _
                                & accountName & "','" _
                                & categoryName & "','" _
                                & kou_detail_str & "','" _
                                & commentStr & "','" _
                                & category_div & "')"
                    ' Each insert is its own call, and nothing here undoes the first row if the
                    ' second call throws.
                    mainForm.cdc.exec_sql(sqlStr)
                    sqlStr = "INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) " _
                                & "VALUES('" & d & "'," _
                                & sql_insert_value & ",'" _
                                & detailName & "','" _
                                & categoryName & "','" _
                                & kou_detail_str & "','" _
                                & commentStr & "','" _
                                & category_div & "')"
                    mainForm.cdc.exec_sql(sqlStr)
                Else
                    ' A plain income or expense entry writes one row with the signed amount and
                    ' the account and detail as chosen.
                    sqlStr = "INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) " _
                                & "VALUES('" & d & "'," _
                                & sql_insert_value & ",'" _
                                & accountName & "','" _
                                & categoryName & "','" _
                                & detailName & "','" _
                                & commentStr & "','" _
                                & category_div & "')"

                    mainForm.cdc.exec_sql(sqlStr)
                End If
                mainForm.progressBar.PerformStep()

                ' Setting the text to "0" also fires money_field_TextChanged, which disables
                ' bt_insert until a nonzero amount is entered. The calculator fields are then
                ' cleared so the next entry starts fresh.
                money_field.Text = "0"

                useOptionDentaku = False
                isMultiPlus = "none"
                onetimeDentakuPlace = 0
                onetimeDentakuPlace2 = 0
                isViewResult = False

                mainForm.cb.saveComboKeywordInput()
                mainForm.cb.setInputComment(cb_comment)
                ' Clears the comment box after its text has been used.
                cb_comment.SelectedItem = ""
                ' Reloads the grid so the new row or rows appear at the top.
                refresh_input_grid()
            End If

        Catch ex As Exception
            ' Any failure ends up here and is shown with its message: a parse error, a combo with
            ' no selection, or a database error. Rows written before the failure stay in place.
            MsgBox("家計簿の入力実行時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
        ' These flags are raised on every path, including the same-account rejection and the error
        ' case.
        mainForm.home_need_refresh = True
        mainForm.yosan_need_refresh = True

        mainForm.progressBar.PerformStep()

        mainForm.progressBar.Visible = False
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Each digit key passes its digit as the second argument to mainForm.cden.calc_num with 0 as
    ''' the first argument; the other nine digit handlers follow the same pattern.
    ''' </summary>
    Private Sub bt_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_1.Click
        mainForm.cden.calc_num(0, 1)
    End Sub

    Private Sub bt_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_2.Click
        mainForm.cden.calc_num(0, 2)
    End Sub

    Private Sub bt_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_3.Click
        mainForm.cden.calc_num(0, 3)
    End Sub

    Private Sub bt_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_4.Click
        mainForm.cden.calc_num(0, 4)
    End Sub

    Private Sub bt_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_5.Click
        mainForm.cden.calc_num(0, 5)
    End Sub

    Private Sub bt_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_6.Click
        mainForm.cden.calc_num(0, 6)
    End Sub

    Private Sub bt_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_7.Click
        mainForm.cden.calc_num(0, 7)
    End Sub

    Private Sub bt_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_8.Click
        mainForm.cden.calc_num(0, 8)
    End Sub

    Private Sub bt_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_9.Click
        mainForm.cden.calc_num(0, 9)
    End Sub

    Private Sub bt_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_0.Click
        mainForm.cden.calc_num(0, 0)
    End Sub

    ''' <summary>
    ''' Appends "00" by multiplying by 100, but only while the value is below 999999999, so 25
    ''' becomes 2500 and larger values are left as they are. A zero stays "0" rather than growing
    ''' leading zeros.
    ''' </summary>
    Private Sub bt_00_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_00.Click
        If Int64.Parse(money_field.Text) < 999999999 Then
            If Int64.Parse(money_field.Text) = 0 Then
                money_field.Text = "0"
            Else
                money_field.Text = (Int64.Parse(money_field.Text) * 100).ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clear empties the amount and resets every calculator field, as a button insert does.
    ''' </summary>
    Private Sub bt_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_c.Click
        money_field.Text = "0"

        useOptionDentaku = False
        isMultiPlus = "none"
        onetimeDentakuPlace = 0
        onetimeDentakuPlace2 = 0
        isViewResult = False

    End Sub

    ''' <summary>
    ''' "×" stores the current field value as the first factor and marks multiply as pending. The
    ''' field itself is left unchanged.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_multi.Click


        If isViewResult = True Then
            onetimeDentakuPlace = 0
        End If
        ' This replaces the accumulator rather than combining it with a pending operation. After 2
        ' "+" and then 3 "×", the accumulator is 3 and the earlier 2 does not carry into the
        ' product.
        onetimeDentakuPlace = Convert.ToDecimal(money_field.Text)
        isMultiPlus = "multi"
        useOptionDentaku = True
        isViewResult = False
    End Sub

    ''' <summary>
    ''' "+" keeps a running sum in onetimeDentakuPlace and shows it at once. When a result is on
    ''' display, the sum restarts from 0 and then adds the displayed result, so that result carries
    ''' on as the first term. A pending "*" is carried out first.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_plus.Click
        If isViewResult = True Then
            onetimeDentakuPlace = 0
        End If
        ' A pending multiply is carried out before the new sum begins. With 4 "×", then 5 "+", the
        ' accumulator becomes 20 and 20 is shown. After "=", the isViewResult test sends control
        ' to the add branch instead.
        If isMultiPlus = "multi" And isViewResult = False Then
            onetimeDentakuPlace = onetimeDentakuPlace * Convert.ToDecimal(money_field.Text)
        Else
            onetimeDentakuPlace = onetimeDentakuPlace + Convert.ToDecimal(money_field.Text)
        End If
        ' The running total is shown at once, so the user sees 20 before typing the next term.
        money_field.Text = onetimeDentakuPlace.ToString
        useOptionDentaku = True
        isMultiPlus = "plus"
        isViewResult = False
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_equal.Click

        Try
            ' The operand is read from the field only when no result is displayed. With 3 "+" and
            ' then 4 in the field, "=" shows 7, and a second "=" adds the kept 4 again to show 11.
            If isViewResult = False Then
                onetimeDentakuPlace2 = Convert.ToDecimal(money_field.Text)
            End If
            ' Every operator other than "multi", including "none", adds. With nothing pending the
            ' accumulator is 0, so "=" simply shows the field value.
            If isMultiPlus = "multi" Then
                money_field.Text = (onetimeDentakuPlace * onetimeDentakuPlace2).ToString
            Else

                money_field.Text = (onetimeDentakuPlace + onetimeDentakuPlace2).ToString
            End If
            ' The shown result becomes the new accumulator, so chained operators and repeated "="
            ' continue from it.
            onetimeDentakuPlace = Convert.ToDecimal(money_field.Text)
            isViewResult = True
        Catch ex As Exception
            MsgBox("金額入力時にエラーが発生しました。" & vbCrLf & _
                    "金額欄に入力された数値が大きすぎます。")
            money_field.Text = "0"
        End Try


    End Sub

    ''' <summary>
    ''' Reloads the grid, then the category and account combos, turning each section label orange
    ''' while it works. Application.DoEvents lets the status text and label colours repaint between
    ''' the synchronous steps.
    ''' </summary>
    Private Sub input_refresh_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles input_refresh.Click
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()

        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100
        mainForm.progressBar.Step = 33

        mainForm.status_bar.Text = "収支一覧更新中"
        mainForm.InputControl.lb_input_index.ForeColor = Color.Orange
        Application.DoEvents()
        refresh_input_grid()
        mainForm.status_bar.Text = "収支一覧更新完了"
        mainForm.InputControl.lb_input_index.ForeColor = Color.Black
        Application.DoEvents()

        mainForm.progressBar.PerformStep()

        mainForm.status_bar.Text = "費目更新中"
        mainForm.InputControl.lb_category.ForeColor = Color.Orange
        Application.DoEvents()
        cct.setCategoryCombo(cb_category)
        mainForm.status_bar.Text = "費目更新完了"
        mainForm.InputControl.lb_category.ForeColor = Color.Black
        Application.DoEvents()

        mainForm.status_bar.Text = "口座更新中"
        mainForm.InputControl.lb_account.ForeColor = Color.Orange
        Application.DoEvents()
        cct.setAccountCombo(cb_account)
        mainForm.status_bar.Text = "口座更新完了"
        mainForm.InputControl.lb_account.ForeColor = Color.Black
        Application.DoEvents()

        mainForm.progressBar.PerformStep()

        ' Widths are set only when rows exist. Columns 0 and 4 are the date and amount columns in
        ' the SELECT order of refresh_input_grid.
        If dgInputIndex.Rows.Count > 0 Then
            dgInputIndex.Columns(0).Width = 80
            dgInputIndex.Columns(4).Width = 80
        End If
        ' Both combos need at least one item here. When the category index changes,
        ' cb_category_SelectedIndexChanged reloads the detail list and the colours.
        cb_category.SelectedIndex = 0
        cb_account.SelectedIndex = 0

        mainForm.status_bar.Text = "選択ボックス更新完了"
        Application.DoEvents()

        mainForm.progressBar.PerformStep()

        mainForm.progressBar.Visible = False
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True
        dgInputIndex.ClearSelection()

    End Sub

    ''' <summary>
    ''' Reloads the detail list for the new category, selects the first detail, then recolours and
    ''' relabels through incomeOrOutgo. If the detail list is empty or no category is selected, the
    ''' resulting exception is caught and shown.
    ''' </summary>
    Private Sub cb_category_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_category.SelectedIndexChanged
        Try
            Dim tmp_combo_value As String = cb_category.SelectedItem.ToString
            cct.set_detail_combo(cb_detail, tmp_combo_value)
            Debug.WriteLine(cb_detail.Items.Count)
            cb_detail.SelectedIndex = 0
            incomeOrOutgo()
        Catch sysEx As System.Exception
            MsgBox("コンボボックスの選択時にエラーが発生しました" & vbCrLf & "エラー内容：" & sysEx.Message)
        End Try

    End Sub
    ''' <summary>
    ''' bt_insert is enabled only for text that parses to a nonzero Decimal.
    ''' </summary>
    Private Sub money_field_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles money_field.TextChanged
        Try
            ' For empty text the enable state is not touched in this pass. The assignment of "0"
            ' below raises TextChanged again, and that second pass disables the button.
            If String.IsNullOrEmpty(money_field.Text) = False Then
                If Decimal.Parse(money_field.Text) <> 0 And money_field.Text <> "" Then
                    bt_insert.Enabled = True
                Else
                    bt_insert.Enabled = False
                End If
            End If
            If String.IsNullOrEmpty(money_field.Text) = True Then
                money_field.Text = "0"
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & _
                    "金額入力時にエラーが発生しました。入力された金額が大きすぎます。")
            money_field.Text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' Selecting all text on click and on focus lets a typed amount replace the current one instead
    ''' of appending to it.
    ''' </summary>
    Private Sub money_field_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles money_field.Click
        money_field.SelectAll()
    End Sub

    Private Sub money_field_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles money_field.Enter
        money_field.SelectAll()
    End Sub

    ''' <summary>
    ''' The progress bar and status text are shown and hidden again on every keystroke, not only on
    ''' Enter.
    ''' </summary>
    Private Sub money_field_KeyPress_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles money_field.KeyPress
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()

        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100
        mainForm.progressBar.Step = 33

        ' Only digits and backspace reach the text box. Enter is also marked handled, so it never
        ' edits the text, but it still drives the insert below.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And _
        e.KeyChar <> vbBack Then
            e.Handled = True
        End If

        Try
            ' VB's And evaluates every operand, so Convert.ToInt64 runs on every key press against
            ' the text as it was before the key. Text that is not a whole number therefore shows
            ' the error box even for a digit key. Enter with a nonzero amount repeats the insert
            ' logic of bt_insert_Click.
            If e.KeyChar = Chr(13) And Convert.ToInt64(money_field.Text) <> 0 And money_field.Text <> "" Then

                Dim d As Date
                Dim categoryName As String
                Dim detailName As String
                Dim accountName As String
                Dim commentStr As String
                Dim in_out_money As Long
                Dim sql_insert_value As Decimal
                Dim category_div As String
                Dim tmp_updw As Long
                Dim kou_detail_str As String
                Dim resultCategoryDiv As String

                If cb_category.SelectedItem.ToString = "99 口座間移動" And cb_detail.SelectedItem.ToString = cb_account.SelectedItem.ToString Then
                    MsgBox("口座間移動の対象口座が同一になっています。預け入れと引き出しの口座を別々にしてください。")
                Else
                    d = DateTime1.Value
                    categoryName = Regex.Replace(cb_category.SelectedItem.ToString, "'", "''")
                    detailName = Regex.Replace(cb_detail.SelectedItem.ToString, "'", "''")
                    accountName = Regex.Replace(cb_account.SelectedItem.ToString, "'", "''")
                    commentStr = Regex.Replace(cb_comment.Text.ToString, "'", "''")
                    in_out_money = Int64.Parse(money_field.Text)
                    tmp_updw = cb_category.SelectedIndex

                    sqlStr = "SELECT category_division FROM 費目設定テーブル WHERE category_name = '" & categoryName & "'"
                    resultCategoryDiv = mainForm.cdc.get_value(sqlStr)

                    mainForm.progressBar.PerformStep()

                    If resultCategoryDiv = "支出" Then
                        sql_insert_value = in_out_money * -1
                        category_div = "支出"
                    ElseIf resultCategoryDiv = "収入" Then
                        sql_insert_value = in_out_money
                        category_div = "収入"
                    Else
                        sql_insert_value = in_out_money
                        category_div = "口座間移動"
                    End If

                    ' The same two-row transfer as the button path: the negative amount goes to
                    ' the source account (cb_account) and the positive amount to the destination
                    ' (cb_detail).
                    If category_div = "口座間移動" Then
                        kou_detail_str = accountName & "から" & detailName & "へ"
                        sqlStr = "INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) " _
                                    & "VALUES('" & d & "'," _
                                    & sql_insert_value * -1 & ",'" _
                                    & accountName & "','" _
                                    & categoryName & "','" _
                                    & kou_detail_str & "','" _
                                    & commentStr & "','" _
                                    & category_div & "')"
                        mainForm.cdc.exec_sql(sqlStr)
                        sqlStr = "INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) " _
                                    & "VALUES('" & d & "'," _
                                    & sql_insert_value & ",'" _
                                    & detailName & "','" _
                                    & categoryName & "','" _
                                    & kou_detail_str & "','" _
                                    & commentStr & "','" _
                                    & category_div & "')"
                        mainForm.cdc.exec_sql(sqlStr)
                    Else
                        sqlStr = "INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) " _
                                    & "VALUES('" & d & "'," _
                                    & sql_insert_value & ",'" _
                                    & accountName & "','" _
                                    & categoryName & "','" _
                                    & detailName & "','" _
                                    & commentStr & "','" _
                                    & category_div & "')"
                        mainForm.cdc.exec_sql(sqlStr)
                    End If

                    mainForm.progressBar.PerformStep()

                    ' Unlike the button path, the calculator fields are not reset here and the
                    ' comment-list calls are not made. Only the selected comment text is cleared.
                    cb_comment.SelectedText = ""
                    money_field.Text = "0"
                    ' Selecting the new "0" lets the next digits overwrite it.
                    money_field.SelectAll()
                    mainForm.InputControl.refresh_input_grid()
                End If

            End If
        Catch ex As Exception
            MsgBox("家計簿入力のエンターキー実行時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
        ' These flags are raised after every key press, whether or not a row was written.
        mainForm.home_need_refresh = True
        mainForm.yosan_need_refresh = True

        mainForm.progressBar.PerformStep()

        mainForm.progressBar.Visible = False
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' The "×", "+" and "=" buttons work only while this option is checked. The digit keys are
    ''' unaffected.
    ''' </summary>
    Private Sub ch_dt_option_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ch_dt_option.CheckedChanged
        If ch_dt_option.Checked = True Then
            bt_multi.Enabled = True
            bt_plus.Enabled = True
            bt_equal.Enabled = True
        Else
            bt_multi.Enabled = False
            bt_plus.Enabled = False
            bt_equal.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Switching between the latest-100 view and the all-records view reloads the grid and restores
    ''' the column widths that the reload may reset.
    ''' </summary>
    Private Sub rb_all_records_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_all_records.CheckedChanged
        mainForm.InputControl.refresh_input_grid()
        If dgInputIndex.Rows.Count > 0 Then
            dgInputIndex.Columns(0).Width = 80
            dgInputIndex.Columns(4).Width = 80
        End If
    End Sub


    ''' <summary>
    ''' Runs again, after each user sort, the two calls that follow set_datagrid in
    ''' refresh_input_grid.
    ''' </summary>
    Private Sub datagrid_input_index_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgInputIndex.Sorted
        mainForm.dc.dg_input_inout_color()
        mainForm.dc.dg_sunday_saturday(dgInputIndex)

    End Sub
    ''' <summary>
    ''' The combos are filled before SelectedIndex is set to 0 because that index needs items.
    ''' Selecting the first category also loads its detail list through the category change handler,
    ''' and the grid load then clears mainForm.input_need_refresh.
    ''' </summary>
    Public Sub setInputTab()

        cct.setCategoryCombo(cb_category)
        cct.setAccountCombo(cb_account)
        mainForm.cb.setInputComment(cb_comment)
        cb_category.SelectedIndex = 0
        cb_account.SelectedIndex = 0
        refresh_input_grid()
        mainForm.input_need_refresh = False

    End Sub

    Public Sub refresh_input_grid()

        ' Latest-100 mode returns the newest 100 rows dated up to 23:59:59 on
        ' mainForm.monthEndDay, using a #…# date literal. All-records mode has no date bound. Both
        ' keep only rows whose division is income, expense or transfer, and order by date and then
        ' id, newest first. mid(…,1,10) keeps the first 10 characters of the stored date. Other
        ' handlers read Cells(1) category, Cells(3) account, Cells(4) amount and Cells(6) id by
        ' position, so the column order here must stay.
        If rb_latest_100.Checked = True Then
            sqlStr = "SELECT TOP 100 mid(input_date,1,10),category_name,detail_name,account_name,in_out_money,comment_area,id FROM 収支 where (category_division = '収入' or category_division = '支出' or category_division = '口座間移動') and input_date <= #" & mainForm.monthEndDay & " 23:59:59# ORDER BY input_date DESC,id DESC"
        Else
            sqlStr = "SELECT mid(input_date,1,10),category_name,detail_name,account_name,in_out_money,comment_area,id FROM 収支 where (category_division = '収入' or category_division = '支出' or category_division = '口座間移動') ORDER BY input_date DESC,id DESC"
        End If

        mainForm.dc.set_datagrid(sqlStr, dgInputIndex)
        mainForm.dc.dg_input_inout_design()
        mainForm.dc.dg_input_inout_color()
        mainForm.dc.dg_sunday_saturday(dgInputIndex)
        dgInputIndex.ClearSelection()
    End Sub

    ''' <summary>
    ''' Uses the same division lookup as the insert, so the colour matches the sign rule: red for
    ''' expense, green for income, orange for a transfer. For a transfer the detail and account
    ''' labels become destination (移動先) and source (移動元), and Label2 is shown.
    ''' </summary>
    Public Sub incomeOrOutgo()

        Dim tmp_combo_value As String = cb_category.SelectedItem.ToString
        Dim resultCategoryDiv As String
        sqlStr = "SELECT category_division FROM 費目設定テーブル WHERE category_name = '" & Regex.Replace(tmp_combo_value, "'", "''") & "'"
        resultCategoryDiv = mainForm.cdc.get_value(sqlStr)
        Dim tmp_updw As Integer = cb_category.SelectedIndex

        If resultCategoryDiv = "支出" Then
            money_field.ForeColor = Color.Red
            lb_detail.Text = "内訳"
            lb_account.Text = "口座"
            Label2.Visible = False
        ElseIf resultCategoryDiv = "収入" Then
            money_field.ForeColor = Color.Green
            lb_detail.Text = "内訳"
            lb_account.Text = "口座"
            Label2.Visible = False
        Else
            money_field.ForeColor = Color.Orange
            lb_detail.Text = "移動先"
            lb_account.Text = "移動元"
            Label2.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Deletes every selected grid row by its id after one confirmation. The two halves of a
    ''' transfer are separate rows, so only the rows actually selected are removed.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Try
            ' The array's upper bound is Count, so it has Count+1 slots; the loop fills indexes 0
            ' to Count-1.
            Dim ids(dgInputIndex.SelectedRows.Count) As String

            mainForm.status_bar.Text = "実行中"

            mainForm.progressBar.Value = 0
            mainForm.progressBar.Visible = True
            ' One step per deleted row. The two extra PerformStep calls after the loop stop at
            ' Maximum, since a ProgressBar never steps beyond it.
            mainForm.progressBar.Maximum = dgInputIndex.SelectedRows.Count
            mainForm.progressBar.Step = 1

            ' On Cancel nothing is deleted and the flag is left as it was.
            If MsgBox(dgInputIndex.SelectedRows.Count & "件のレコードを削除します。よろしいですか？", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                For i = 0 To dgInputIndex.SelectedRows.Count - 1
                    ids(i) = dgInputIndex.SelectedRows(i).Cells(6).Value.ToString
                    ' The id from column 6 is placed unquoted, as a numeric value.
                    sqlStr = "DELETE FROM 収支 WHERE id = " & ids(i)
                    mainForm.cdc.exec_sql(sqlStr)
                    mainForm.progressBar.PerformStep()
                    ' The flag is raised for each deleted row, so the refresh block below runs
                    ' after any deletion and then lowers the flag.
                    mainForm.updatedTrueFalse = True
                Next
            End If
            If mainForm.updatedTrueFalse = True Then
                refresh_input_grid()
                mainForm.cb.setInputComment(cb_comment)
                mainForm.progressBar.PerformStep()
                mainForm.home_need_refresh = True
                mainForm.yosan_need_refresh = True
                mainForm.updatedTrueFalse = False

                mainForm.progressBar.PerformStep()
            End If
            mainForm.progressBar.Visible = False
            mainForm.status_bar.Text = "完了"
            mainForm.Timer1.Enabled = True

        Catch ex As Exception
            MsgBox("レコード削除時にエラーが発生しました" & vbCrLf & _
            "エラー内容：" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens caldelix.inputedUpdate as a modal dialog for the selected rows, passing their ids from
    ''' column 6 and inputOrSearch = 1. Only a single-row selection shows the progress display.
    ''' </summary>
    Private Sub 修正ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修正ToolStripMenuItem.Click

        Try
            If dgInputIndex.SelectedRows.Count = 1 Then

                mainForm.status_bar.Text = "処理中"
                mainForm.StatusStrip1.Update()

                mainForm.progressBar.Value = 0
                mainForm.progressBar.Visible = True
                mainForm.progressBar.Maximum = 100
                mainForm.progressBar.Step = 33

                ' The dialog is constructed with the selection count, and recordIds is filled by
                ' index from 0.
                Dim form = New caldelix.inputedUpdate(dgInputIndex.SelectedRows.Count)
                Dim tmp_id As String = dgInputIndex.SelectedRows(0).Cells(6).Value.ToString
                Dim tmp_price As String = dgInputIndex.SelectedRows(0).Cells(4).Value.ToString
                Dim tmp_accountName As String = dgInputIndex.SelectedRows(0).Cells(3).Value.ToString

                form.recordIds(0) = Convert.ToInt32(tmp_id)

                form.inputOrSearch = 1

                ' ShowDialog blocks until the dialog closes; Dispose then releases it before the
                ' grid is reloaded.
                form.ShowDialog()
                form.Dispose()

                mainForm.progressBar.PerformStep()

                mainForm.progressBar.Visible = False
                mainForm.status_bar.Text = "完了"
            Else
                Dim form = New caldelix.inputedUpdate(dgInputIndex.SelectedRows.Count)
                form.inputOrSearch = 1

                For i = 0 To dgInputIndex.SelectedRows.Count - 1
                    form.recordIds(i) = Convert.ToInt32(dgInputIndex.SelectedRows(i).Cells(6).Value)
                Next

                form.ShowDialog()
                form.Dispose()
            End If

            ' The grid, comment list and refresh flags are updated after the dialog closes,
            ' whether or not anything was changed in it.
            refresh_input_grid()
            mainForm.cb.setInputComment(cb_comment)
            mainForm.home_need_refresh = True
            mainForm.yosan_need_refresh = True

            mainForm.progressBar.PerformStep()

            mainForm.progressBar.Visible = False
            mainForm.status_bar.Text = "完了"
            mainForm.Timer1.Enabled = True

        Catch ex As Exception
            MsgBox("レコード修正時にエラーが発生しました" & vbCrLf & _
                "エラー内容：" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Menu items 0 and 2 are enabled only when rows are selected. Item 0 is also disabled as soon
    ''' as any selected row's category column reads "99 口座間移動", and Exit Sub stops the scan at that
    ''' first match.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If dgInputIndex.SelectedRows.Count = 0 Then
            ContextMenuStrip1.Items(0).Enabled = False
            ContextMenuStrip1.Items(2).Enabled = False
        Else
            ContextMenuStrip1.Items(0).Enabled = True
            ContextMenuStrip1.Items(2).Enabled = True
            For i = 0 To dgInputIndex.SelectedRows.Count - 1
                If dgInputIndex.SelectedRows(i).Cells(1).Value.ToString = "99 口座間移動" Then
                    ContextMenuStrip1.Items(0).Enabled = False
                    Exit Sub
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Each button swaps images by mouse state: pressed image on MouseDown, normal image on MouseUp
    ''' and MouseLeave, hover image on MouseEnter. After a release the normal image shows even while
    ''' the pointer is still over the button. Every handler below follows this pattern.
    ''' </summary>
    Private Sub bt_insert_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_insert.MouseDown
        bt_insert.BackgroundImage = My.Resources.Resources.bt_st_on
    End Sub

    Private Sub bt_insert_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_insert.MouseUp
        bt_insert.BackgroundImage = My.Resources.Resources.bt_st
    End Sub

    Private Sub Button2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles input_refresh.MouseDown
        input_refresh.BackgroundImage = My.Resources.Resources.bt_refresh_on
    End Sub

    Private Sub Button2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles input_refresh.MouseUp
        input_refresh.BackgroundImage = My.Resources.Resources.bt_refresh
    End Sub

    Private Sub bt_multi_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_multi.MouseDown
        bt_multi.BackgroundImage = My.Resources.Resources.bt_calc_op_on
    End Sub

    Private Sub bt_multi_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_multi.MouseUp
        bt_multi.BackgroundImage = My.Resources.Resources.bt_calc_op
    End Sub

    Private Sub bt_plus_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_plus.MouseDown
        bt_plus.BackgroundImage = My.Resources.Resources.bt_calc_op_on
    End Sub

    Private Sub bt_plus_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_plus.MouseUp
        bt_plus.BackgroundImage = My.Resources.Resources.bt_calc_op
    End Sub

    Private Sub bt_equal_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_equal.MouseDown
        bt_equal.BackgroundImage = My.Resources.Resources.bt_calc_op_on
    End Sub

    Private Sub bt_equal_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_equal.MouseUp
        bt_equal.BackgroundImage = My.Resources.Resources.bt_calc_op
    End Sub

    Private Sub bt_7_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_7.MouseDown
        bt_7.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_7_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_7.MouseUp
        bt_7.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_8_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_8.MouseDown
        bt_8.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_8_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_8.MouseUp
        bt_8.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_9_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_9.MouseDown
        bt_9.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_9_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_9.MouseUp
        bt_9.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_1.MouseDown
        bt_1.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_1.MouseUp
        bt_1.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_2.MouseDown
        bt_2.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_2.MouseUp
        bt_2.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_3.MouseDown
        bt_3.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_3.MouseUp
        bt_3.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_4.MouseDown
        bt_4.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_4_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_4.MouseUp
        bt_4.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_5.MouseDown
        bt_5.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_5_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_5.MouseUp
        bt_5.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_6.MouseDown
        bt_6.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_6_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_6.MouseUp
        bt_6.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_0_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_0.MouseDown
        bt_0.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_0_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_0.MouseUp
        bt_0.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_00_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_00.MouseDown
        bt_00.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_00_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_00.MouseUp
        bt_00.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_c_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_c.MouseDown
        bt_c.BackgroundImage = My.Resources.Resources.bt_calc_on
    End Sub

    Private Sub bt_c_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_c.MouseUp
        bt_c.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_1.MouseEnter
        bt_1.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_1.MouseLeave
        bt_1.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_2.MouseEnter
        bt_2.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_2.MouseLeave
        bt_2.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_3.MouseEnter
        bt_3.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_3.MouseLeave
        bt_3.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_4.MouseEnter
        bt_4.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_4.MouseLeave
        bt_4.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_5.MouseEnter
        bt_5.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_5.MouseLeave
        bt_5.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_6.MouseEnter
        bt_6.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_6.MouseLeave
        bt_6.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_7.MouseEnter
        bt_7.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_7.MouseLeave
        bt_7.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_8.MouseEnter
        bt_8.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_8.MouseLeave
        bt_8.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_9.MouseEnter
        bt_9.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_9.MouseLeave
        bt_9.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_0_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_0.MouseEnter
        bt_0.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_0_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_0.MouseLeave
        bt_0.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_00_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_00.MouseEnter
        bt_00.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_00_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_00.MouseLeave
        bt_00.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_c_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_c.MouseEnter
        bt_c.BackgroundImage = My.Resources.Resources.bt_calc_hover
    End Sub

    Private Sub bt_c_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_c.MouseLeave
        bt_c.BackgroundImage = My.Resources.Resources.bt_calc
    End Sub

    Private Sub bt_insert_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_insert.MouseEnter
        bt_insert.BackgroundImage = My.Resources.Resources.bt_st_hover
    End Sub

    Private Sub bt_insert_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_insert.MouseLeave
        bt_insert.BackgroundImage = My.Resources.Resources.bt_st
    End Sub

    Private Sub Button2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles input_refresh.MouseEnter
        input_refresh.BackgroundImage = My.Resources.Resources.bt_refresh_hover
    End Sub

    Private Sub Button2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles input_refresh.MouseLeave
        input_refresh.BackgroundImage = My.Resources.Resources.bt_refresh
    End Sub

    Private Sub bt_multi_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_multi.MouseEnter
        bt_multi.BackgroundImage = My.Resources.Resources.bt_calc_op_hover
    End Sub

    Private Sub bt_multi_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_multi.MouseLeave
        bt_multi.BackgroundImage = My.Resources.Resources.bt_calc_op
    End Sub

    Private Sub bt_plus_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_plus.MouseEnter
        bt_plus.BackgroundImage = My.Resources.Resources.bt_calc_op_hover
    End Sub

    Private Sub bt_plus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_plus.MouseLeave
        bt_plus.BackgroundImage = My.Resources.Resources.bt_calc_op
    End Sub

    Private Sub bt_equal_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_equal.MouseEnter
        bt_equal.BackgroundImage = My.Resources.Resources.bt_calc_op_hover
    End Sub

    Private Sub bt_equal_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_equal.MouseLeave
        bt_equal.BackgroundImage = My.Resources.Resources.bt_calc_op
    End Sub

    ''' <summary>
    ''' Load does no work; the combos and grid are filled by setInputTab.
    ''' </summary>
    Private Sub InputControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
