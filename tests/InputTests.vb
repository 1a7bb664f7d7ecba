Imports System.Reflection

''' <summary>
''' 入力タブ: 記入(ボタンとEnter)、口座間移動、電卓、一覧、修正、一括修正、削除
''' </summary>
<TestFixture>
Public Class InputTests

    ''' <summary>
    ''' The input tab's control, read once the tab has been opened in SetUp; the tests drive its
    ''' public controls directly instead of going through the screen.
    ''' </summary>
    Private ic As caldelix.InputControl

    ''' <summary>
    ''' Each test starts from an empty data folder seeded before StartMain: two accounts, two
    ''' expense categories and one income category, and four details tied to a category by its full
    ''' prefixed name. These rows are what the combo, amount-sign and colour assertions below depend
    ''' on.
    ''' </summary>
    <SetUp>
    Public Sub SetUp()
        NewDataFolder()
        ' The settings file is written before StartMain so that it already exists when Main
        ' starts.
        File.WriteAllText("data/cdn_setting.ini", "[system]" & vbCrLf & "update_confirm=0" & vbCrLf)
        ' The seven values match the seven listed columns by position; the user row has id 1.
        Main.cdc.exec_param_sql("INSERT INTO ユーザ設定(id,user_name,use_password,pass_word,first_cache,start_month,forgot_password) VALUES(?,?,?,?,?,?,?)", 1, "テスト", False, "", 0, 1, "")
        Main.cdc.exec_param_sql("INSERT INTO 口座(account_name,account_category,initial_money) VALUES(?,?,?)", "銀行", "普通預金", 10000)
        Main.cdc.exec_param_sql("INSERT INTO 口座(account_name,account_category,initial_money) VALUES(?,?,?)", "財布", "現金", 5000)
        ' The transfer category "99 口座間移動" is not seeded here, yet CombosListTheSettings expects
        ' it in the category combo after these three.
        For Each c As String() In {New String() {"01 食費", "支出"}, New String() {"02 日用品", "支出"}, New String() {"50 給与", "収入"}}
            Main.cdc.exec_param_sql("INSERT INTO 費目設定テーブル(category_name,category_division) VALUES(?,?)", c(0), c(1))
        Next
        For Each d As String() In {New String() {"外食", "01 食費"}, New String() {"食料品", "01 食費"}, New String() {"消耗品", "02 日用品"}, New String() {"給料", "50 給与"}}
            Main.cdc.exec_param_sql("INSERT INTO 内訳設定テーブル(detail_name,category_slave) VALUES(?,?)", d(0), d(1))
        Next
        StartMain()
        ' 入力タブを開く(ユーザがタブをクリックしたときと同じ処理)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main.tab_input, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        ' Taken after the simulated tab click so that ic is the control as it stands once the tab
        ' has been opened.
        ic = Main.InputControl
    End Sub

    <TearDown>
    Public Sub TearDown()
        ' Closing Main after every test keeps one test's window and data from reaching the next,
        ' because SetUp builds both again.
        CloseMain()
    End Sub

    ''' <summary>収支の全行 (id順): 口座, 費目, 内訳, 金額, 区分, 備考</summary>
    Private Function Rows() As List(Of String)
        ' Ordered by id, which is insertion order, while the grid lists the newest first, so
        ' assertions on Rows() and on grid indexes use opposite orders.
        Dim ds As DataSet = Main.cdc.fill_dataset("SELECT account_name,category_name,detail_name,in_out_money,category_division,comment_area FROM 収支 ORDER BY id")
        ' Each row is joined with '|' in the column order of the SELECT, and an empty comment
        ' shows as a trailing '|'.
        Return ds.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(o) o.ToString()))).ToList()
    End Function

    ''' <summary>入力欄を選んで家計簿へ記入ボタンを押す</summary>
    Private Sub Record(ByVal category As String, ByVal detail As String, ByVal account As String, ByVal money As String, Optional ByVal comment As String = "")
        ' The category is set first because choosing it refills cb_detail (see
        ' RecordExpenseWithButton), so the detail can only be chosen afterwards.
        ic.cb_category.SelectedItem = category
        ic.cb_detail.SelectedItem = detail
        ic.cb_account.SelectedItem = account
        ic.money_field.Text = money
        ic.cb_comment.Text = comment
        ic.bt_insert.PerformClick()
    End Sub

    ''' <summary>
    ''' The selection is cleared first so that only the given rows are selected; the indexes are
    ''' grid positions, newest row at 0.
    ''' </summary>
    Private Sub SelectGridRows(ByVal ParamArray indexes() As Integer)
        ic.dgInputIndex.ClearSelection()
        For Each n As Integer In indexes
            ic.dgInputIndex.Rows(n).Selected = True
        Next
    End Sub

    Private Function AmountColor(ByVal row As Integer) As Color
        ' Cell 4 is the amount column, whose header RecordExpenseWithButton checks as "収支".
        Return ic.dgInputIndex.Rows(row).Cells(4).Style.ForeColor
    End Function

    '--------------------------------------------------------------- 各ジョブ

    <Test>
    Public Sub RecordExpenseWithButton()
        ic.cb_category.SelectedItem = "01 食費"
        ' Choosing the category alone limits the details to that category's own details, in the
        ' order they were seeded.
        Assert.That(ic.cb_detail.Items.Cast(Of String)(), [Is].EqualTo({"外食", "食料品"}))
        Record("01 食費", "食料品", "財布", "1200", "スーパー")

        ' Amounts are typed as positive numbers; an expense category stores the sign, so "1200"
        ' becomes -1200 with the division 支出.
        Assert.That(Rows(), [Is].EqualTo({"財布|01 食費|食料品|-1200|支出|スーパー"}))
        Assert.That(ic.dgInputIndex.Rows(0).Cells(4).Value.ToString, [Is].EqualTo("-1200"))
        Assert.That(AmountColor(0), [Is].EqualTo(Main.ccd.table_text_out))
        Assert.That(ic.dgInputIndex.Columns(4).HeaderText, [Is].EqualTo("収支"))
        Assert.That(ic.dgInputIndex.Columns(6).Visible, [Is].False)
        ' After a successful entry the amount field goes back to "0" and the comment is added to
        ' the combo's history.
        Assert.That(ic.money_field.Text, [Is].EqualTo("0"))
        Assert.That(ic.cb_comment.Items.Contains("スーパー"), [Is].True)
        Assert.That(Main.home_need_refresh And Main.yosan_need_refresh, [Is].True)
    End Sub

    <Test>
    Public Sub RecordIncomeWithEnter()
        ic.cb_category.SelectedItem = "50 給与"
        ic.cb_account.SelectedItem = "銀行"
        ic.money_field.Text = "300000"
        ' The protected OnKeyPress is called by reflection because nothing public raises KeyPress;
        ' ChrW(13) is the Enter character that records the entry.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ic.money_field, {New KeyPressEventArgs(ChrW(13))})

        ' cb_detail was never set, yet 給料, the only detail of 50 給与, is stored, so a detail is
        ' chosen when the category changes; income keeps a positive sign.
        Assert.That(Rows(), [Is].EqualTo({"銀行|50 給与|給料|300000|収入|"}))
        Assert.That(AmountColor(0), [Is].EqualTo(Main.ccd.table_text_in))
        Assert.That(ic.money_field.Text, [Is].EqualTo("0"))
    End Sub

    <Test>
    Public Sub RecordTransfer()
        ic.cb_category.SelectedItem = "99 口座間移動"
        ' For a transfer the detail combo lists accounts instead of details and its label becomes
        ' 移動先 (the destination).
        Assert.That(ic.cb_detail.Items.Cast(Of String)(), [Is].EqualTo({"財布", "銀行"}))
        Assert.That(ic.lb_detail.Text, [Is].EqualTo("移動先"))
        ' The account combo is the source account (銀行) and the detail combo is the destination
        ' (財布), which gives one negative and one positive row.
        Record("99 口座間移動", "財布", "銀行", "5000")

        ' 移動元はマイナス、移動先はプラスで、合計はゼロ
        Assert.That(Rows(), [Is].EqualTo({"銀行|99 口座間移動|銀行から財布へ|-5000|口座間移動|", "財布|99 口座間移動|銀行から財布へ|5000|口座間移動|"}))
        ' Both halves of a transfer get the move colour whatever their sign.
        Assert.That(AmountColor(0), [Is].EqualTo(Main.ccd.table_text_move))
        Assert.That(AmountColor(1), [Is].EqualTo(Main.ccd.table_text_move))
    End Sub

    <Test>
    Public Sub KeypadAndCalculator()
        ic.bt_1.PerformClick()
        ic.bt_2.PerformClick()
        ' Keypad buttons append digits and bt_00 appends two zeros: 1, 2, 00 gives "1200".
        ic.bt_00.PerformClick()
        Assert.That(ic.money_field.Text, [Is].EqualTo("1200"))
        ic.bt_c.PerformClick()
        Assert.That(ic.money_field.Text, [Is].EqualTo("0"))

        ' Operator buttons stay disabled until ch_dt_option is checked.
        Assert.That(ic.bt_multi.Enabled, [Is].False)
        ic.ch_dt_option.Checked = True
        ic.bt_3.PerformClick()
        ic.bt_multi.PerformClick()
        ic.bt_4.PerformClick()
        ic.bt_equal.PerformClick()
        Assert.That(ic.money_field.Text, [Is].EqualTo("12"))
        ' Pressing = again repeats the last operation with the same operand: 3×4=12, then 12×4=48.
        ic.bt_equal.PerformClick()
        Assert.That(ic.money_field.Text, [Is].EqualTo("48"))

        ic.bt_c.PerformClick()
        ic.bt_1.PerformClick() : ic.bt_0.PerformClick() : ic.bt_0.PerformClick()
        ic.bt_plus.PerformClick()
        ic.bt_5.PerformClick() : ic.bt_0.PerformClick()
        ic.bt_equal.PerformClick()
        Assert.That(ic.money_field.Text, [Is].EqualTo("150"))
        ' The same rule holds for addition: 100+50=150, then 150+50=200.
        ic.bt_equal.PerformClick()
        Assert.That(ic.money_field.Text, [Is].EqualTo("200"))
    End Sub

    <Test>
    Public Sub LatestAndAllEntries()
        Record("01 食費", "外食", "財布", "800")
        ' 来月末より後の予定は最新100件に出ず、全件に出る(未来の行は無効色)
        ic.DateTime1.Value = Date.Today.AddMonths(2)
        ' This entry is dated two months from today, after the end of next month, so the
        ' latest-100 view hides it.
        Record("02 日用品", "消耗品", "財布", "300")
        Assert.That(Rows().Count, [Is].EqualTo(2))
        Assert.That(ic.dgInputIndex.Rows.Count, [Is].EqualTo(1))

        ic.rb_all_records.Checked = True
        Assert.That(ic.dgInputIndex.Rows.Count, [Is].EqualTo(2))
        ' In the all-records view the future row comes first and uses the disabled colour, while
        ' the past expense keeps the expense colour.
        Assert.That(ic.dgInputIndex.Rows(0).Cells(1).Value.ToString, [Is].EqualTo("02 日用品"))
        Assert.That(AmountColor(0), [Is].EqualTo(Main.ccd.table_text_disable))
        Assert.That(AmountColor(1), [Is].EqualTo(Main.ccd.table_text_out))

        ic.rb_latest_100.Checked = True
        Assert.That(ic.dgInputIndex.Rows.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub EditOneEntry()
        Record("01 食費", "外食", "財布", "800")
        Record("01 食費", "食料品", "財布", "900")
        ' 一覧は新しい順: 0 が食料品、1 が外食
        SelectGridRows(1)
        ' Only messages raised after this count are checked, so messages from the entries recorded
        ' earlier don't count.
        Dim shown As Integer = Messages.Count
        ' The handler is registered before the menu click that opens the inputedUpdate dialog, and
        ' it fills and submits the form.
        OnDialog(Of caldelix.inputedUpdate)(
            Sub(f)
                Assert.That(f.tx_money.Text, [Is].EqualTo("800"))
                Assert.That(f.cb_detail.SelectedItem, [Is].EqualTo("外食"))
                ' chCat is hidden when one row is being edited; with two rows BulkEditTwoEntries
                ' finds it visible.
                Assert.That(f.chCat.Visible, [Is].False)
                f.cb_category.SelectedItem = "50 給与"
                f.cb_account.SelectedItem = "銀行"
                f.tx_money.Text = "750"
                f.cb_comment.Text = "返金"
                f.bt_update.PerformClick()
            End Sub)
        ic.修正ToolStripMenuItem.PerformClick()

        ' Moving the row to the income category flips its sign to +750 and swaps the detail to 給料
        ' although no detail was chosen; the other row is unchanged.
        Assert.That(Rows(), [Is].EqualTo({"銀行|50 給与|給料|750|収入|返金", "財布|01 食費|食料品|-900|支出|"}))
        Assert.That(Messages.Skip(shown), [Is].Empty)
    End Sub

    <Test>
    Public Sub BulkEditTwoEntries()
        Record("01 食費", "外食", "財布", "800")
        Record("50 給与", "給料", "銀行", "1000")
        Record("01 食費", "食料品", "財布", "900")
        ' 新しい順: 0 食料品, 1 給料, 2 外食。 食料品と給料を一括修正
        SelectGridRows(0, 1)
        Dim shown As Integer = Messages.Count
        OnDialog(Of caldelix.inputedUpdate)(
            Sub(f)
                ' With several rows selected every field has a check box, and update stays
                ' disabled until at least one is checked.
                Assert.That(f.chCat.Visible And Not f.bt_update.Enabled, [Is].True)
                f.chCat.Checked = True
                f.cb_category.SelectedItem = "02 日用品"
                f.chAcc.Checked = True
                f.cb_account.SelectedItem = "銀行"
                f.chCom.Checked = True
                f.cb_comment.Text = "まとめて"
                f.bt_update.PerformClick()
            End Sub)
        ic.修正ToolStripMenuItem.PerformClick()

        ' 収入だった給料は支出の費目に移ってマイナスになる
        Assert.That(Rows(), [Is].EqualTo({"財布|01 食費|外食|-800|支出|",
                                        "銀行|02 日用品|消耗品|-1000|支出|まとめて",
                                        "銀行|02 日用品|消耗品|-900|支出|まとめて"}))

        ' 金額の一括修正は行ごとの区分で符号を決める
        SelectGridRows(0, 2)
        ' Grid rows 0 and 2 are now ids 3 and 1 (食料品 after the first bulk edit, and 外食); both are
        ' expenses.
        OnDialog(Of caldelix.inputedUpdate)(
            Sub(f)
                ' 金額が 0 のままなら、他の欄を選んでも更新できない
                f.chMoney.Checked = True
                f.chCom.Checked = True
                ' A checked amount that is still 0 keeps update disabled even with another field
                ' checked.
                Assert.That(f.bt_update.Enabled, [Is].False)
                f.chCom.Checked = False
                f.tx_money.Text = "500"
                f.bt_update.PerformClick()
            End Sub)
        ic.修正ToolStripMenuItem.PerformClick()
        ' "500" is given each row's own sign: ids 1 and 3 become -500 and id 2 keeps -1000.
        Assert.That(Rows().Select(Function(r) r.Split("|"c)(3)), [Is].EqualTo({"-500", "-1000", "-500"}))
        Assert.That(Messages.Skip(shown), [Is].Empty)
    End Sub

    <Test>
    Public Sub DeleteSelectedEntries()
        Record("01 食費", "外食", "財布", "800")
        Record("01 食費", "食料品", "財布", "900")
        Record("02 日用品", "消耗品", "銀行", "300")
        ' Grid rows 0 and 2 are 消耗品 and 外食, the newest and oldest entries.
        SelectGridRows(0, 2)

        ' キャンセルでは何も消さない
        OnMessage(DialogResult.Cancel)
        ic.削除ToolStripMenuItem.PerformClick()
        Assert.That(Rows().Count, [Is].EqualTo(3))

        ' The selection is set again before the confirmed attempt.
        SelectGridRows(0, 2)
        ic.削除ToolStripMenuItem.PerformClick()
        ' The confirmation text states the number of selected rows, 2 here.
        Assert.That(Messages.Last(), [Is].EqualTo("2件のレコードを削除します。よろしいですか？"))
        Assert.That(Rows(), [Is].EqualTo({"財布|01 食費|食料品|-900|支出|"}))
        Assert.That(ic.dgInputIndex.Rows.Count, [Is].EqualTo(1))
    End Sub

    '--------------------------------------------------------------- 規則

    <Test>
    Public Sub CombosListTheSettings()
        ' The transfer category is listed after the seeded categories although it is not in
        ' 費目設定テーブル.
        Assert.That(ic.cb_category.Items.Cast(Of String)(), [Is].EqualTo({"01 食費", "02 日用品", "50 給与", "99 口座間移動"}))
        ' Accounts come out as 財布, 銀行, not in insertion order (銀行 was inserted first).
        Assert.That(ic.cb_account.Items.Cast(Of String)(), [Is].EqualTo({"財布", "銀行"}))
        ' 予算タブの費目は支出の費目だけ
        Assert.That(Main.YosanControl.cb_yosan_cat.Items.Cast(Of String)(), [Is].EqualTo({"01 食費", "02 日用品"}))
    End Sub

    <Test>
    Public Sub EmptyOrZeroAmountIsNotRecorded()
        ic.money_field.Text = "5"
        Assert.That(ic.bt_insert.Enabled, [Is].True)
        ' 空欄は 0 に戻り、記入ボタンは使えなくなる
        ic.money_field.Text = ""
        Assert.That(ic.money_field.Text, [Is].EqualTo("0"))
        Assert.That(ic.bt_insert.Enabled, [Is].False)
        ic.bt_insert.PerformClick()
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ic.money_field, {New KeyPressEventArgs(ChrW(13))})
        Assert.That(Rows(), [Is].Empty)
    End Sub

    <Test>
    Public Sub TransferToTheSameAccountIsRefused()
        ' A transfer whose source and destination are the same account is refused with a message
        ' and writes no rows.
        Record("99 口座間移動", "銀行", "銀行", "5000")
        Assert.That(Messages.Last(), Does.StartWith("口座間移動の対象口座が同一になっています。"))
        Assert.That(Rows(), [Is].Empty)
    End Sub

    <Test>
    Public Sub TransferRowsCannotBeEditedButCanBeDeleted()
        Record("99 口座間移動", "財布", "銀行", "5000")
        Record("01 食費", "外食", "財布", "800")
        ' Grid row 0 is the 外食 expense and rows 1 and 2 are the two halves of the transfer.
        SelectGridRows(0)
        ' The menu is shown before its items are read so that their Enabled state matches the
        ' current selection.
        ic.ContextMenuStrip1.Show(ic.dgInputIndex, New Point(10, 10))
        Assert.That(ic.修正ToolStripMenuItem.Enabled And ic.削除ToolStripMenuItem.Enabled, [Is].True)
        ic.ContextMenuStrip1.Close()
        SelectGridRows(0, 1)
        ic.ContextMenuStrip1.Show(ic.dgInputIndex, New Point(10, 10))
        ' Once a transfer row is in the selection, edit is disabled and delete stays enabled.
        Assert.That(ic.修正ToolStripMenuItem.Enabled, [Is].False)
        Assert.That(ic.削除ToolStripMenuItem.Enabled, [Is].True)
        ic.ContextMenuStrip1.Close()
    End Sub

    <Test>
    Public Sub CommentHistoryIsKeptBetweenRuns()
        Record("01 食費", "外食", "財布", "800", "ランチ")
        Record("01 食費", "外食", "財布", "600", "朝食")
        ' The live combo keeps an empty first item and then the comments, newest first.
        Assert.That(ic.cb_comment.Items.Cast(Of String)(), [Is].EqualTo({"", "朝食", "ランチ"}))
        CloseMain()
        StartMain()
        ' Read through Main.InputControl rather than ic after the restart; the reloaded history
        ' has the two comments without the empty item.
        Assert.That(Main.InputControl.cb_comment.Items.Cast(Of String)(), [Is].EqualTo({"朝食", "ランチ"}))
    End Sub

End Class
