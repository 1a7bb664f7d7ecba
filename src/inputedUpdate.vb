''' <summary>
''' Edits one or several rows of the 収支 table that were selected in the main form's input grid or
''' search grid. On load it fills the category, account and comment combo boxes. With one record it
''' reads that row into the controls; with several it shows a checkbox per field that unlocks that
''' field for a bulk write. The update button picks updateOneRow or one of the two checkbox-driven
''' bulk routines from inputOrSearch and isMultiSelect, and each of these builds UPDATE text for
''' mainForm.cdc with in_out_money signed by category division (negative for '支出'). The caller fills
''' recordIds or recordIdsSearch and inputOrSearch before showing the form, and the outcome goes
''' back through mainForm.updatedTrueFalse.
''' </summary>
Public Class inputedUpdate

#Region "変数"

    '変数宣言
    Dim total_money As Long
    Dim cb_item As String
    ''' <summary>
    ''' Shared loop counter: dataSetting and both bulk routines drive their For loops with this
    ''' field rather than a local.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Holds the item count of whichever combo dataSetting is currently scanning.
    ''' </summary>
    Dim ds_record As Integer
    ''' <summary>
    ''' Overwritten by every query in the form just before it is sent to mainForm.cdc, so no value
    ''' carries over between methods.
    ''' </summary>
    Dim sqlStr As String
    Dim cdc As New cdn_datagrid_class
    Dim ccc As New cdn_compo_class
    Dim ces As New cdn_exec_sql

    ''mainFormの値を受け取るための変数
    'レコードID
    Public recordIds(mainForm.InputControl.dgInputIndex.SelectedRows.Count) As Integer
    'レコードID
    Public recordIdsSearch(mainForm.SearchControl.dgSearchIndex.SelectedRows.Count) As Integer
    '入力画面（１）か検索結果（２）かをあらわす変数
    Public inputOrSearch As Integer
    '複数選択の場合の処理
    Public isMultiSelect As Integer

    'データセット
    Dim ds As DataSet

#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' isMulti is treated as the number of selected records: above 1 switches Load into bulk mode,
    ''' and the bulk category loops run exactly isMulti times.
    ''' </summary>
    Public Sub New(ByVal isMulti As Integer)
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Diagnostic output only; Debug.WriteLine calls are compiled out of builds without the
        ' DEBUG constant.
        Debug.WriteLine("デバッグ・メッセージを出力")
        Debug.WriteLine(mainForm.InputControl.dgInputIndex.SelectedRows.Count)
        Debug.WriteLine(mainForm.SearchControl.dgSearchIndex.SelectedRows.Count)
        Debug.WriteLine(recordIds)

        '複数選択かどうか判定
        isMultiSelect = isMulti

    End Sub

#End Region

#Region "フォームロード時"

    ''' <summary>
    ''' The combos must be filled first, because both the bulk branch (SelectedIndex = 0) and
    ''' dataSetting (matching stored names against Items) need their items to exist.
    ''' </summary>
    Private Sub inputedUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'データの読み込みと設定
        '費目
        cb_category_set()

        '口座
        cb_account_set()

        '備考
        '入力or検索結果
        setComboboxComment()


        '複数選択の場合
        If isMultiSelect > 1 Then

            ' The checkboxes appear only in bulk mode, and each one unlocks one field so that only
            ' ticked fields are written.
            chDate.Visible = True
            chCat.Visible = True
            chAcc.Visible = True
            chMoney.Visible = True
            chCom.Visible = True

            ' Every field and the update button start disabled; swichBtUpdate turns the button
            ' back on once at least one checkbox is ticked.
            cb_date.Enabled = False
            cb_category.Enabled = False
            cb_detail.Enabled = False
            cb_account.Enabled = False
            tx_money.Enabled = False
            cb_comment.Enabled = False
            bt_update.Enabled = False

            ' Setting the category index raises cb_category_SelectedIndexChanged, which loads
            ' cb_detail for the first category so the detail combo has items when chCat is ticked;
            ' an empty combo would make index 0 throw.
            cb_category.SelectedIndex = 0
            cb_account.SelectedIndex = 0

        Else

            ' Single mode: show the values of the row in recordIds(0).
            dataSetting()

        End If

    End Sub

    ''' <summary>
    ''' Cancel closes the form with no database write and reports that through
    ''' mainForm.updatedTrueFalse = False.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_cancel.Click

        mainForm.updatedTrueFalse = False

        Me.Close()

    End Sub

#End Region

#Region "データセットする"

    '変更ボタンをクリック
    Private Sub bt_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_update.Click

        '入力用／検索結果用
        If inputOrSearch = 1 Then

        ' inputOrSearch = 1 means the ids came from the input grid; any other value takes the
        ' search branch below. updateOneRow reads recordIds(0) in both branches.
        If isMultiSelect > 1 Then
            '複数選択の場合
            isCheckedUpdateInput()
        Else
            '単一
            updateOneRow()
        End If
        '検索結果から呼ばれた場合
        Else
            ' Search-grid branch: the bulk path works on recordIdsSearch.
            If isMultiSelect > 1 Then
            isCheckedUpdateSearch()
        Else
            updateOneRow()
        End If

        End If

        ' This runs only if the chosen update path returned normally; an exception from a query
        ' leaves the flag untouched and the form open.
        mainForm.updatedTrueFalse = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' Loads the single selected row and puts its values into the controls, matching category,
    ''' detail and account against the combo items.
    ''' </summary>
    Private Sub dataSetting()

        Dim recordId As String

        ' Relies on the caller having filled recordIds before the form loads.
        recordId = recordIds(0).ToString

        ' The columns are read back by position (Item(0) to Item(5)), so their order here must
        ' stay in step with the indices below.
        sqlStr = "SELECT input_date,category_name,detail_name,account_name,in_out_money,comment_area FROM 収支 O WHERE id = " & recordId
        ds = mainForm.cdc.fill_dataset(sqlStr)
        'データセットからデータテーブルのデータを取り出す
        Dim input_date, category_name, account_name, detail_name, comment_area, in_out_money As Object

        ' If no row has this id, Rows(0) throws.
        input_date = ds.Tables(0).Rows(0).Item(0)
        category_name = ds.Tables(0).Rows(0).Item(1)
        detail_name = ds.Tables(0).Rows(0).Item(2)
        account_name = ds.Tables(0).Rows(0).Item(3)
        in_out_money = ds.Tables(0).Rows(0).Item(4)
        comment_area = ds.Tables(0).Rows(0).Item(5)


        ds.Dispose()


        '費目、口座のコンボボックスの選択したいアイテムを選ぶ
        '"cb_category"から
        ds_record = cb_category.Items.Count
        ' Each non-matching item resets the index to 0 and a match exits the loop. For items A, B,
        ' C and stored C, the steps are 0, 0, then C. If nothing matches, the combo ends on index
        ' 0; if it is empty, the selection is unchanged. Matching the category also fires
        ' cb_detail_set, which is why the category is scanned before the detail.
        For i = 0 To ds_record - 1
            Debug.WriteLine(cb_category.Items(i).ToString)
            Debug.WriteLine(category_name.ToString)
            If cb_category.Items(i).ToString = category_name.ToString Then
                cb_category.SelectedItem = category_name
                Exit For
            Else
                cb_category.SelectedIndex = 0
            End If
        Next i

        '"cb_detail"から
        ds_record = cb_detail.Items.Count
        ' Scans the detail items that the category selection above has just loaded.
        For i = 0 To ds_record - 1
            Debug.WriteLine(cb_detail.Items(i).ToString)
            If cb_detail.Items(i).ToString = detail_name.ToString Then
                cb_detail.SelectedItem = detail_name
                Exit For
            Else
                cb_detail.SelectedIndex = 0
            End If
        Next i

        '"cb_account"から
        ds_record = cb_account.Items.Count
        ' Same matching rule for the account combo.
        For i = 0 To ds_record - 1
            If cb_account.Items(i).ToString = account_name.ToString Then
                cb_account.SelectedItem = account_name
                Exit For
            Else
                cb_account.SelectedIndex = 0
            End If
        Next i

        'マイナス符号を外して表示
        If Convert.ToDecimal(in_out_money) < 0 Then
            ' Amounts are stored signed, and the form shows the magnitude: -1500 becomes 1500.
            ' updateOneRow applies the sign again from the category division.
            in_out_money = Convert.ToDecimal(in_out_money) * -1
        End If


        cb_date.Value = Convert.ToDateTime(input_date)
        cb_detail.Text = detail_name.ToString
        ' Assigning Text raises tx_money_TextChanged_1, which enables the update button when the
        ' amount is non-zero.
        tx_money.Text = in_out_money.ToString
        cb_comment.Text = comment_area.ToString

    End Sub

    ''' <summary>
    ''' The item list comes from mainForm.cct; Load calls this before any selection is made.
    ''' </summary>
    Private Sub cb_category_set()

        mainForm.cct.setCategoryCombo(cb_category)

    End Sub

    Private Sub cb_account_set()

        mainForm.cct.setAccountCombo(cb_account)

    End Sub

    Private Sub setComboboxComment()
        '入力画面のコンボボックス設定用
        mainForm.cb.setInputComment(cb_comment)
    End Sub

#End Region

#Region "費目選択によるデータセット"
    ''' <summary>
    ''' Reloads cb_detail for the selected category and colours the amount by whether that category
    ''' counts as an outgoing one.
    ''' </summary>
    Private Sub cb_detail_set()
        'cb_detailに費目に連なる内訳をセットする
        '選択した内容を取り出す
        Dim sel_category As String
        Dim countCategory As Integer

        ' Needs a selected category; a Nothing SelectedItem would throw here.
        sel_category = cb_category.SelectedItem.ToString

        'cb_detailの値をいったん全部消す
        cb_detail.Items.Clear()
        ' Default text shown while the detail list is being rebuilt.
        cb_detail.Text = "その他"

        mainForm.cct.set_detail_combo(cb_detail, sel_category)

        '現在選択のレコード位置
        countCategory = cb_category.SelectedIndex

        '支出の個数を数え、その個数以下なら赤字にする変数
        sqlStr = "SELECT count(category_division) FROM 費目設定テーブル WHERE category_division = '支出'"
        ' This treats the first outgo_count entries of cb_category as '支出' categories. With 5 such
        ' rows, index 3 gives 5 > 3 and red, while index 5 gives green.
        Dim outgo_count = Convert.ToInt32(mainForm.cdc.get_value(sqlStr))
        If outgo_count > countCategory Then
            tx_money.ForeColor = Color.Red
        Else
            tx_money.ForeColor = Color.Green
        End If

        '修正で費目だけを変えた場合はcb_detailが値を取れないので
        If cb_detail.SelectedItem Is "" Then
            cb_detail.SelectedIndex = 0
        End If

    End Sub
#End Region

#Region "金額が変更された時の処理"
    ''' <summary>
    ''' Every category change, including the ones made by dataSetting's scan and by Load, rebuilds
    ''' the details and selects the first one.
    ''' </summary>
    Private Sub cb_category_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_category.SelectedIndexChanged
        cb_detail_set()
        cb_detail.SelectedIndex = 0
    End Sub

    Private Sub tx_money_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        '=================================================
        '  数字以外を入力出来なくしている
        '=================================================
        If (e.KeyChar < Microsoft.VisualBasic.ChrW(48) _
               Or e.KeyChar > Microsoft.VisualBasic.ChrW(57)) _
               And e.KeyChar <> Microsoft.VisualBasic.vbBack Then
            e.Handled = True
        End If

        '=================================================
        '  文字が入ってない場合とゼロの場合、更新ボタンを使えなくする
        '=================================================

        If Not String.IsNullOrEmpty(tx_money.Text) Then
            If Int64.Parse(tx_money.Text) <> 0 Then
                If tx_money.Text <> "" Then
                    bt_update.Enabled = True
                End If
            Else
                bt_update.Enabled = False
            End If
        End If

    End Sub

    Private Sub tx_money_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '=================================================
        '  文字が入ってない場合とゼロの場合、更新ボタンを使えなくする
        '=================================================

        If Not String.IsNullOrEmpty(tx_money.Text) Then
            If Int64.Parse(tx_money.Text) <> 0 Then
                If tx_money.Text <> "" Then
                    bt_update.Enabled = True
                End If
            Else
                bt_update.Enabled = False
            End If
        End If

    End Sub

#End Region

#Region "データセットしているComboBoxが変更になった時の処理"
    ''' <summary>
    ''' Each field checkbox enables only its own control and then re-evaluates the update button.
    ''' </summary>
    Private Sub chDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chDate.CheckedChanged

        If chDate.Checked = True Then
            cb_date.Enabled = True
        Else
            cb_date.Enabled = False
        End If

        swichBtUpdate()

    End Sub

    ''' <summary>
    ''' Category and detail are unlocked together because the bulk write stores both columns in one
    ''' UPDATE.
    ''' </summary>
    Private Sub chCat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chCat.CheckedChanged

        If chCat.Checked = True Then
            cb_category.Enabled = True
            cb_detail.Enabled = True
        Else
            cb_category.Enabled = False
            cb_detail.Enabled = False
        End If

        swichBtUpdate()

    End Sub

    Private Sub chAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chAcc.CheckedChanged

        If chAcc.Checked = True Then
            cb_account.Enabled = True
        Else
            cb_account.Enabled = False
        End If

        swichBtUpdate()

    End Sub

    Private Sub chCom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chCom.CheckedChanged

        If chCom.Checked = True Then
            cb_comment.Enabled = True
        Else
            cb_comment.Enabled = False
        End If

        swichBtUpdate()

    End Sub

    ''' <summary>
    ''' Ticking resets the amount to "0". That raises TextChanged and disables the button, and
    ''' swichBtUpdate also blocks a ticked amount of 0, so a non-zero figure must be typed before
    ''' updating.
    ''' </summary>
    Private Sub chMoney_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chMoney.CheckedChanged
        If chMoney.Checked = True Then
            tx_money.Enabled = True
            tx_money.Text = "0"
            tx_money.ForeColor = System.Drawing.Color.Black

        Else
            tx_money.Enabled = False
        End If

        swichBtUpdate()

    End Sub

    ''' <summary>
    ''' Update is enabled while at least one field checkbox is ticked, and not while a ticked amount
    ''' is 0.
    ''' </summary>
    Private Sub swichBtUpdate()

        ' In VB, And binds tighter than Or, so this reads as (no box ticked) Or (chMoney ticked
        ' And amount 0). Val("") is 0, so an empty amount also blocks. With only chDate ticked,
        ' both sides are False and the button is enabled.
        If chDate.Checked = False And chCat.Checked = False _
         And chAcc.Checked = False And chMoney.Checked = False _
         And chCom.Checked = False Or chMoney.Checked = True And Val(tx_money.Text) = 0 Then
            bt_update.Enabled = False
        Else
            bt_update.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Makes one pass over the ids per ticked field, in the order date, category, account, comment,
    ''' money. Because the category pass rewrites category_division before the money pass reads it
    ''' back, ticking both signs the new amount by the new category.
    ''' </summary>
    Private Sub isCheckedUpdateInput()

        '選択されたチェックボックスからupdate
        'ProgressBarをセット
        ProgressBar1.Maximum = recordIds.Length
        ' The bar's maximum is the id count; each field pass resets Value to 0 and steps once per
        ' row.
        ProgressBar1.Step = 1

        If chDate.Checked = True Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            Dim myDate As Date = cb_date.Value

            For i = 0 To recordIds.Length - 1
                ' The date goes between # delimiters as an OLE DB Jet date literal, and its text
                ' comes from the Date's default string conversion under the current culture.
                sqlStr = "UPDATE 収支 SET input_date = #" & myDate & "# WHERE id = " & recordIds(i)
                mainForm.cdc.exec_sql(sqlStr)
                ProgressBar1.PerformStep()
            Next
            ProgressBar1.Visible = False

        End If

        If chCat.Checked Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            ' Single quotes are doubled so the names can sit inside single-quoted SQL literals.
            Dim myCatName As String = cb_category.SelectedItem.ToString.Replace("'", "''")
            Dim myDetailName As String = cb_detail.SelectedItem.ToString.Replace("'", "''")
            Dim cmd As System.Data.OleDb.OleDbCommand
            cmd = mainForm.cdc.cn.CreateCommand

            Dim myCatDivision As String
            Dim input_category As String = cb_category.SelectedItem.ToString.Replace("'", "''")

            ' Looks up the new category's division in the settings table.
            sqlStr = "SELECT category_division FROM 費目設定テーブル WHERE category_name = '" & input_category & "'"

            mainForm.cdc.get_value(sqlStr)

            Dim CatDivision As String = mainForm.cdc.get_value(sqlStr)

            ' '支出' is kept, and any other result is written as '収入'.
            If CatDivision = "支出" Then
                myCatDivision = "支出"
            Else : myCatDivision = "収入"
            End If

            ' Runs once per selected row as counted by isMultiSelect, indexing recordIds from 0.
            For i = 0 To isMultiSelect - 1

                Dim my_in_out_money As Decimal
                sqlStr = "select in_out_money from 収支 where id = " & recordIds(i)

                ' The stored amount is read so that its magnitude is kept while its sign follows
                ' the new division. -800 moved to 収入 becomes 800, and 1200 moved to 支出 becomes
                ' -1200; 0 stays 0.
                my_in_out_money = Convert.ToDecimal(mainForm.cdc.get_value(sqlStr))

                '支出にもかかわらず、金額がプラス
                If myCatDivision = "支出" And my_in_out_money >= 0 Then
                    my_in_out_money = my_in_out_money * -1
                    '収入なのにマイナス
                ElseIf myCatDivision = "収入" And my_in_out_money < 0 Then
                    my_in_out_money = my_in_out_money * -1
                End If

                ' Category, detail, division and re-signed amount are written in one statement per
                ' row.
                sqlStr = "UPDATE 収支 SET category_name = '" & myCatName & "',detail_name = '" & myDetailName & "' " _
                    & ",category_division = '" & myCatDivision & "' " _
                    & ",in_out_money = " & my_in_out_money _
                    & " WHERE id = " & recordIds(i)

                mainForm.cdc.exec_sql(sqlStr)
                ProgressBar1.PerformStep()
            Next
            ProgressBar1.Visible = False
        End If

        If chAcc.Checked = True Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            ' The same account name is written to every selected id.
            Dim myAccName As String = cb_account.SelectedItem.ToString.Replace("'", "''")

            For i = 0 To recordIds.Length - 1
                sqlStr = "UPDATE 収支 SET account_name = '" & myAccName & "' WHERE id = " & recordIds(i)
                mainForm.cdc.exec_sql(sqlStr)
                ProgressBar1.PerformStep()
            Next
            ProgressBar1.Visible = False
        End If

        If chCom.Checked = True Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            ' The comment is taken from Text, so typed free text as well as list items is written.
            Dim myComText As String = cb_comment.Text.Replace("'", "''")

            For i = 0 To recordIds.Length - 1
                sqlStr = "UPDATE 収支 SET comment_area = '" & myComText & "' WHERE id = " & recordIds(i)
                mainForm.cdc.exec_sql(sqlStr)
                ProgressBar1.PerformStep()
            Next
            ProgressBar1.Visible = False

        End If

        If chMoney.Checked = True Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            Dim cmd As System.Data.OleDb.OleDbCommand
            cmd = mainForm.cdc.cn.CreateCommand

            For i = 0 To recordIds.Length - 1

                ' Input is parsed on each pass; the KeyPress filter lets only digits in, so the
                ' value starts non-negative.
                Dim myMoneyValue As Decimal = Convert.ToDecimal(tx_money.Text)

                sqlStr = "select category_division from 収支 where id = " & recordIds(i)

                ' The sign comes from each row's own stored division. Typing 3000 gives -3000 on a
                ' '支出' row and 3000 on any other row in the same selection.
                Dim getCategoryTypy As String = mainForm.cdc.get_value(sqlStr)

                '金額設定による処理
                If getCategoryTypy = "支出" Then
                    myMoneyValue = myMoneyValue * -1
                End If

                sqlStr = "UPDATE 収支 SET in_out_money = " & myMoneyValue & " WHERE id = " & recordIds(i)

                mainForm.cdc.exec_sql(sqlStr)
                ProgressBar1.PerformStep()
            Next
            ProgressBar1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same field passes, order and sign rules as isCheckedUpdateInput, but keyed by
    ''' recordIdsSearch for rows chosen in the search grid.
    ''' </summary>
    Private Sub isCheckedUpdateSearch()

        '選択されたチェックボックスからupdate
        'ProgressBarをセット
        ProgressBar1.Maximum = recordIdsSearch.Length
        ProgressBar1.Step = 1

        If chDate.Checked = True Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            Dim myDate As Date = cb_date.Value

            For i = 0 To recordIdsSearch.Length - 1
                sqlStr = "UPDATE 収支 SET input_date = #" & myDate & "# WHERE id = " & recordIdsSearch(i)
                mainForm.cdc.exec_sql(sqlStr)
                ProgressBar1.PerformStep()
            Next
            ProgressBar1.Visible = False

        End If

        If chCat.Checked Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            Dim myCatName As String = cb_category.SelectedItem.ToString.Replace("'", "''")
            Dim myDetailName As String = cb_detail.SelectedItem.ToString.Replace("'", "''")
            Dim cmd As System.Data.OleDb.OleDbCommand
            cmd = mainForm.cdc.cn.CreateCommand

            Dim myCatDivision As String
            Dim input_category As String = cb_category.SelectedItem.ToString.Replace("'", "''")

            sqlStr = "SELECT category_division FROM 費目設定テーブル WHERE category_name = '" & input_category & "'"

            mainForm.cdc.get_value(sqlStr)

            Dim CatDivision As String = mainForm.cdc.get_value(sqlStr)

            If CatDivision = "支出" Then
                myCatDivision = "支出"
            Else : myCatDivision = "収入"
            End If

            ' Runs isMultiSelect times, indexing recordIdsSearch from 0.
            For i = 0 To isMultiSelect - 1

                Dim my_in_out_money As Decimal

                sqlStr = "select in_out_money from 収支 where id = " & recordIdsSearch(i)
                ' Magnitude is kept and the sign follows the new division, as in the input-grid
                ' path.
                my_in_out_money = Convert.ToDecimal(mainForm.cdc.get_value(sqlStr))

                '支出にもかかわらず、金額がプラス
                If myCatDivision = "支出" And my_in_out_money >= 0 Then
                    my_in_out_money = my_in_out_money * -1
                    '収入なのにマイナス
                ElseIf myCatDivision = "収入" And my_in_out_money < 0 Then
                    my_in_out_money = my_in_out_money * -1
                End If

                sqlStr = "UPDATE 収支 SET category_name = '" & myCatName & "',detail_name = '" & myDetailName & "' " _
                    & ",category_division = '" & myCatDivision & "' " _
                    & ",in_out_money = " & my_in_out_money _
                    & " WHERE id = " & recordIdsSearch(i)

                mainForm.cdc.exec_sql(sqlStr)
                ProgressBar1.PerformStep()
            Next
            ProgressBar1.Visible = False
        End If

        If chAcc.Checked = True Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            Dim myAccName As String = cb_account.SelectedItem.ToString.Replace("'", "''")

            For i = 0 To recordIdsSearch.Length - 1
                sqlStr = "UPDATE 収支 SET account_name = '" & myAccName & "' WHERE id = " & recordIdsSearch(i)
                mainForm.cdc.exec_sql(sqlStr)
                ProgressBar1.PerformStep()
            Next
            ProgressBar1.Visible = False
        End If

        If chCom.Checked = True Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            Dim myComText As String = cb_comment.Text.Replace("'", "''")

            For i = 0 To recordIdsSearch.Length - 1
                sqlStr = "UPDATE 収支 SET comment_area = '" & myComText & "' WHERE id = " & recordIdsSearch(i)
                mainForm.cdc.exec_sql(sqlStr)
                ProgressBar1.PerformStep()
            Next
            ProgressBar1.Visible = False

        End If

        If chMoney.Checked = True Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            Dim cmd As System.Data.OleDb.OleDbCommand
            cmd = mainForm.cdc.cn.CreateCommand

            For i = 0 To recordIdsSearch.Length - 1

                Dim myMoneyValue As Decimal = Convert.ToDecimal(tx_money.Text)

                sqlStr = "select category_division from 収支 where id = " & recordIdsSearch(i)

                Dim getCategoryTypy As String = mainForm.cdc.get_value(sqlStr)

                '金額設定による処理
                If getCategoryTypy = "支出" Then
                    myMoneyValue = myMoneyValue * -1
                End If

                ' The re-signed amount is written for each search-grid id.
                sqlStr = "UPDATE 収支 SET in_out_money = " & myMoneyValue & " WHERE id = " & recordIdsSearch(i)

                mainForm.cdc.exec_sql(sqlStr)
                ProgressBar1.PerformStep()
            Next
            ProgressBar1.Visible = False
        End If
    End Sub

#End Region

#Region "一行データの修正"
    ''' <summary>
    ''' Writes every field of the single selected record in one UPDATE, keyed by recordIds(0).
    ''' </summary>
    Private Sub updateOneRow()
        '一行だけの修正

        'input_date,in_out_money,account_name,detail_name,comment_area
        '日付
        Dim myDate As Date
        Dim myCatName As String
        Dim myDetailName As String
        Dim myAccName As String
        Dim myComText As String
        Dim myId As String
        Dim myMoney As Long

        '入力値の処理
        myDate = cb_date.Value
        ' Category, detail and account must each have a selected item, or ToString on Nothing
        ' throws.
        myCatName = cb_category.SelectedItem.ToString.Replace("'", "''")
        myDetailName = cb_detail.SelectedItem.ToString.Replace("'", "''")
        myAccName = cb_account.SelectedItem.ToString.Replace("'", "''")
        'シングルクォテーションはsqlに対応させるため
        myComText = System.Text.RegularExpressions.Regex.Replace(cb_comment.Text, "'", "''")
        myId = recordIds(0).ToString
        ' The amount is entered positive; Int64.Parse throws on text it cannot read, and
        ' TextChanged_1 refills an empty box with "0".
        myMoney = Int64.Parse(tx_money.Text)

        'category_divisionも更新
        Dim cmd As System.Data.OleDb.OleDbCommand
        cmd = mainForm.cdc.cn.CreateCommand

        Dim input_category As String = cb_category.SelectedItem.ToString.Replace("'", "''")

        sqlStr = "SELECT category_division FROM 費目設定テーブル WHERE category_name = '" & input_category & "'"

        mainForm.cdc.get_value(sqlStr)

        Dim test As String = mainForm.cdc.get_value(sqlStr)

        Dim category_division As String

        ' A '支出' category turns 1500 into -1500; any other result keeps it positive and records
        ' '収入'.
        If test = "支出" Then
            myMoney = myMoney * -1
            category_division = "支出"
        Else : category_division = "収入"
        End If

        ' On this path the date is written inside single quotes, using the Date's default string
        ' conversion.
        sqlStr = _
                "UPDATE 収支 SET input_date = '" & myDate _
                & "',in_out_money = " & myMoney _
                & ",account_name = '" & myAccName _
                & "',category_name = '" & myCatName _
                & "',detail_name = '" & myDetailName _
                & "',comment_area = '" & myComText _
                & "',category_division = '" & category_division _
                & "' WHERE id = " & myId

        mainForm.cdc.exec_sql(sqlStr)


    End Sub
#End Region

#Region "備考のコンポ"

    ''' <summary>
    ''' Enables update for a non-zero amount and disables it for zero. Clearing the box sets "0",
    ''' which raises this handler again and then disables the button because the value parses to 0.
    ''' </summary>
    Private Sub tx_money_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tx_money.TextChanged
        '=================================================
        '  文字が入ってない場合とゼロの場合、更新ボタンを使えなくする
        '=================================================

        If Not String.IsNullOrEmpty(tx_money.Text) Then
            ' Text longer than the Int64 range throws OverflowException here.
            If Int64.Parse(tx_money.Text) <> 0 And tx_money.Text <> "" Then
                bt_update.Enabled = True
            Else
                bt_update.Enabled = False
            End If
        End If

        If String.IsNullOrEmpty(tx_money.Text) Then
            tx_money.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' Only '0' to '9' and Backspace get through, so a minus sign cannot be typed and the code adds
    ''' any sign itself.
    ''' </summary>
    Private Sub tx_money_KeyPress_1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tx_money.KeyPress
        '=================================================
        '  数字以外を入力出来なくしている
        '=================================================
        If (e.KeyChar < Microsoft.VisualBasic.ChrW(48) _
               Or e.KeyChar > Microsoft.VisualBasic.ChrW(57)) _
               And e.KeyChar <> Microsoft.VisualBasic.vbBack Then
            e.Handled = True
        End If

    End Sub

#End Region

#Region "ボタンの背景画像設定"
    ''' <summary>
    ''' The pressed image is shown on MouseDown; MouseUp and MouseLeave both restore bt_st.
    ''' </summary>
    Private Sub bt_update_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_update.MouseDown
        bt_update.BackgroundImage = My.Resources.bt_st_on
    End Sub

    Private Sub bt_update_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_update.MouseUp
        bt_update.BackgroundImage = My.Resources.bt_st
    End Sub

    ''' <summary>
    ''' The cancel button uses the half-size image set, with the same pressed, hover and normal
    ''' states.
    ''' </summary>
    Private Sub bt_cancel_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_cancel.MouseDown

    bt_cancel.BackgroundImage = My.Resources.bt_st_half_on
    End Sub

    Private Sub bt_cancel_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_cancel.MouseUp
            bt_cancel.BackgroundImage = My.Resources.bt_st_half
    End Sub

    ''' <summary>
    ''' Hover image; MouseLeave puts back the normal one.
    ''' </summary>
    Private Sub bt_update_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_update.MouseEnter
        bt_update.BackgroundImage = My.Resources.bt_st_hover
    End Sub

    Private Sub bt_update_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_update.MouseLeave
        bt_update.BackgroundImage = My.Resources.bt_st
    End Sub

    Private Sub bt_cancel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_cancel.MouseEnter
        bt_cancel.BackgroundImage = My.Resources.bt_st_half_hover
    End Sub

    Private Sub bt_cancel_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_cancel.MouseLeave
        bt_cancel.BackgroundImage = My.Resources.bt_st_half
    End Sub

#End Region

End Class
