Imports System.Reflection
Imports caldelix

''' <summary>
''' 予算タブ: 予算の設定、予算設定一覧、月間支出一覧(一覧・グラフ)、年間支出一覧(一覧・グラフ)、[Ex]年間の収入・支出・収支のツリー
''' </summary>
<TestFixture>
Public Class BudgetTests

    '収支を入れる二つの月(同じ年)。今月はそのどちらか
    Private m1, m2 As Date
    ''' <summary>
    ''' Read once when the fixture object is made; every expected month, year and period below is
    ''' derived from it.
    ''' </summary>
    Private ReadOnly T As Date = Date.Today

    <SetUp>
    Public Sub SetUp()
        NewDataFolder()
        File.WriteAllText("data/cdn_setting.ini", "[system]" & vbCrLf & "update_confirm=0" & vbCrLf)
        ' m1 is the 1st of last month, or of January when today is in January, and m2 is the month
        ' after, so both lie in T's year and one of them is today's month. In March they are
        ' February and March; in January they are January and February.
        m1 = New Date(T.Year, If(T.Month = 1, 1, T.Month - 1), 1)
        m2 = m1.AddMonths(1)
        ' Each array holds the category name, its division, then its detail names, which Skip(2)
        ' picks out. 02 日用品 gets no budget, so it shows how categories without a budget are
        ' listed.
        For Each c As String() In {({"01 食費", "支出", "外食", "自炊"}), ({"02 日用品", "支出", "洗剤"}), ({"10 給料", "収入", "本給"})}
            Main.cdc.exec_param_sql("INSERT INTO 費目設定テーブル(category_name,category_division) VALUES(?,?)", c(0), c(1))
            For Each d As String In c.Skip(2)
                Main.cdc.exec_param_sql("INSERT INTO 内訳設定テーブル(detail_name,category_slave) VALUES(?,?)", d, c(0))
            Next
        Next
    End Sub

    <TearDown>
    Public Sub TearDown()
        Try
            ' Any message box text left in Messages fails the test, and Finally still runs
            ' CloseMain when that assertion throws.
            Assert.That(Messages, [Is].Empty)
        Finally
            CloseMain()
        End Try
    End Sub

    '二つの月と翌年の1月1日の収支と食費の予算を入れ、初めての起動(first_step)から予算タブを開く
    Private Sub Open()
        ' m1 holds food -3000 on the 5th and -2000 on the 20th, goods -800 on the 10th and pay
        ' 200000 on the 25th; m2 holds food -1500 on the 3rd and pay 210000 on the 25th. The -5000
        ' 口座間移動 on the 7th appears in no expected total, so the screens must leave account
        ' transfers out.
        Entry(m1.AddDays(4), -3000, "01 食費", "外食")
        Entry(m1.AddDays(19), -2000, "01 食費", "自炊")
        Entry(m1.AddDays(9), -800, "02 日用品", "洗剤")
        Entry(m1.AddDays(24), 200000, "10 給料", "本給", "収入")
        Entry(m1.AddDays(6), -5000, "99 口座間移動", "", "口座間移動")
        Entry(m2.AddDays(2), -1500, "01 食費", "外食")
        Entry(m2.AddDays(24), 210000, "10 給料", "本給", "収入")
        '翌年の1月1日0時: 月初めが1日なら今年の12月の列には入らない
        Entry(New Date(T.Year + 1, 1, 1), -400, "01 食費", "外食")
        Entry(New Date(T.Year + 1, 1, 1), 1000, "10 給料", "本給", "収入")
        ' The food budget is itself a 収支 row with division 予算支出 dated now(), and Budgets() reads
        ' these rows back ordered by category.
        Main.cdc.exec_param_sql("INSERT INTO 収支(input_date,in_out_money,comment_area,category_name,category_division) VALUES(now(),?,?,?,?)", 10000, "外食込み", "01 食費", "予算支出")
        StartupTests.FirstStart()
        OpenTab()
    End Sub

    '---------------------------------------------------- 仕事ごと

    <Test>
    Public Sub SetBudget_WithKeypad_WritesAndThenUpdatesTheCategorysBudgetRow()
        Open()
        Dim y As YosanControl = Main.YosanControl
        y.rb_yosan_set.Checked = True
        y.cb_yosan_cat.SelectedItem = "02 日用品"
        ' Keypad 3 then 00 builds 300. The list shows it times 1, 3, 6 and 12 (300 900 1800 3600),
        ' and the total row adds food's 10000 column by column (10300 30900 61800 123600).
        y.bt_y_3.PerformClick()
        y.bt_y_00.PerformClick()
        y.tx_yosan_comment.Text = "まとめ買い"
        Assert.That(y.bt_yosan_set.Enabled, [Is].True)
        y.bt_yosan_set.PerformClick()

        Assert.That(Budgets(), [Is].EqualTo({"01 食費 10000 外食込み", "02 日用品 300 まとめ買い"}))
        Assert.That(y.tb_yosan.Text, [Is].EqualTo("0"))
        Assert.That(y.bt_yosan_set.Enabled, [Is].False)
        Assert.That(Rows(y.dgYosanA), [Is].EqualTo({"01 食費 10000 30000 60000 120000 外食込み", "02 日用品 300 900 1800 3600 まとめ買い"}))
        Assert.That(Headers(y.dgYosanA)(1), [Is].EqualTo("月額"))
        Assert.That(Rows(y.dgYosanB), [Is].EqualTo({"予算計 10300 30900 61800 123600"}))

        '同じ費目にもう一度設定すると行は増えず、金額と備考が替わる
        y.cb_yosan_cat.SelectedItem = "02 日用品"
        ' Keypad 5, 0, 0 gives 500, and the emptied comment leaves a trailing space in the joined
        ' row.
        y.bt_y_5.PerformClick()
        y.bt_y_0.PerformClick()
        y.bt_y_0.PerformClick()
        y.tx_yosan_comment.Text = ""
        y.bt_yosan_set.PerformClick()
        Assert.That(Budgets(), [Is].EqualTo({"01 食費 10000 外食込み", "02 日用品 500 "}))
        Assert.That(Main.home_need_refresh, [Is].True)
    End Sub

    <Test>
    Public Sub BudgetList_ShowsEachBudgetForOneThreeSixAndTwelveMonthsWithTheTotal()
        Open()
        Dim y As YosanControl = Main.YosanControl
        y.rb_yosan_set.Checked = True

        Assert.That(y.lb_yosan_index.Text, [Is].EqualTo("予算設定一覧"))
        ' The list has six columns, so a category without a budget joins as its name followed by
        ' five spaces of empty cells.
        Assert.That(Headers(y.dgYosanA), [Is].EqualTo({"費目", "月額", "3ヶ月", "6ヶ月", "12ヶ月", "備考"}))
        '予算のない費目も並ぶ
        Assert.That(Rows(y.dgYosanA), [Is].EqualTo({"01 食費 10000 30000 60000 120000 外食込み", "02 日用品     "}))
        Assert.That(Rows(y.dgYosanB), [Is].EqualTo({"予算計 10000 30000 60000 120000"}))

        '比較に戻すと月間支出一覧に戻る
        y.rb_yosan_hikaku.Checked = True
        Assert.That(y.dgYosanA.Columns(2).HeaderText, [Is].EqualTo("実績"))
        Assert.That(y.tb_yosan.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub MonthlyComparison_ShowsBudgetSpendingRemainderAndTotals_PerMonth_AsListOrGraph()
        ' cur is whichever of m1 and m2 is today's month and other is the remaining one, so the
        ' navigation below runs in either direction.
        Dim cur As Date = If(T.Month = m1.Month, m1, m2)
        Dim other As Date = If(cur = m1, m2, m1)
        '今月の期間の末日の夜の支出も今月に数える
        Entry(cur.AddMonths(1).AddDays(-1).AddHours(20), -700, "02 日用品", "洗剤")
        Open()
        Dim y As YosanControl = Main.YosanControl
        Dim goods As New Dictionary(Of Date, Integer) From {{m1, -800}, {m2, 0}}
        goods(cur) -= 700
        '合計の実績は予算のない費目の支出も数え、残額は予算のある費目だけを数える
        Dim total = Function(food As Integer, d As Date) "合計 10000 " & (food + goods(d)) & " " & (10000 + food) & " " & (-(food + goods(d)) \ 100) & "%"
        Dim expect As New Dictionary(Of Date, String()) From {
            {m1, {"01 食費 10000 -5000 5000 50%", "02 日用品 0 " & goods(m1) & " 0 ", total(-5000, m1)}},
            {m2, {"01 食費 10000 -1500 8500 15%", "02 日用品 0 " & goods(m2) & " 0 ", total(-1500, m2)}}}

        'タブを開くと今月の一覧。予算のない費目は残額 0
        Assert.That(Headers(y.dgYosanA), [Is].EqualTo({"費目", "予算", "実績", "残額", "消化率", "備考"}))
        Assert.That(Monthly(), [Is].EqualTo(expect(cur)))
        Assert.That(y.lb_yosan_index.Text, [Is].EqualTo(Period(cur)))

        'もう一方の月へ移って、戻る
        If cur = m2 Then y.bt_yosan_preview.PerformClick() Else y.bt_yosan_next.PerformClick()
        ' The other month lies before cur when cur is m2, so preview reaches it then and next does
        ' otherwise; the mirrored click that follows returns to cur.
        Assert.That(Monthly(), [Is].EqualTo(expect(other)))
        Assert.That(y.lb_yosan_index.Text, [Is].EqualTo(Period(other)))
        If cur = m2 Then y.bt_yosan_next.PerformClick() Else y.bt_yosan_preview.PerformClick()
        Assert.That(Monthly(), [Is].EqualTo(expect(cur)))

        'グラフ: 費目ごとの予算と実績
        y.rb_yosan_graph.Checked = True
        Assert.That(y.yosanMonthGraph.Visible And Not y.dgYosanA.Visible, [Is].True)
        ' 日用品 has no budget, so its budget cell is empty and two spaces follow the name.
        Assert.That(Graph(y.yosanMonthGraph), [Is].EqualTo({"01 食費 10000 " & If(cur = m1, -5000, -1500), "02 日用品  " & goods(cur)}))
        If cur = m2 Then y.bt_yosan_preview.PerformClick() Else y.bt_yosan_next.PerformClick()
        Assert.That(Graph(y.yosanMonthGraph), [Is].EqualTo({"01 食費 10000 " & If(other = m1, -5000, -1500), "02 日用品  " & goods(other)}))
        Assert.That(Monthly(), [Is].EqualTo(expect(other)))
    End Sub

    <Test>
    Public Sub YearlyList_ShowsEachMonthsSpendingPerCategoryAndTotals_PerYear_AsListOrGraph()
        Open()
        Dim y As YosanControl = Main.YosanControl
        ' Index 1 of cb_yosan_view is the yearly list; indexes 2, 3 and 4 in the tree test are the
        ' [Extra] income, spending and balance trees.
        y.cb_yosan_view.SelectedIndex = 1
        y.bt_yosan_view.PerformClick()

        Assert.That(Headers(y.dgYosanA).Take(3), [Is].EqualTo({"費目", "予算", "1月"}))
        ' Year puts the m1 and m2 amounts into their month columns and adds the yearly sum.
        ' Income, the transfer and next January's -400 appear nowhere, so the list holds only this
        ' year's spending.
        Assert.That(Rows(y.dgYosanA), [Is].EqualTo({Year("01 食費 10000", -5000, -1500), Year("02 日用品 0", -800, 0)}))
        Assert.That(Rows(y.dgYosanB), [Is].EqualTo({Year("合計 10000", -5800, -1500)}))
        Assert.That(y.lb_yosan_index.Text, [Is].EqualTo("予算と実績一覧（ 表示期間：" & T.Year & "年 ）"))

        y.bt_yosan_preview.PerformClick()
        Assert.That(y.lb_yosan_index.Text, [Is].EqualTo("予算と実績一覧（ 表示期間：" & T.Year - 1 & "年 ）"))
        ' The previous year has no entries, yet the total row keeps the 10000 budget with all
        ' months at zero.
        Assert.That(Rows(y.dgYosanB), [Is].EqualTo({Year("合計 10000", 0, 0)}))
        y.bt_yosan_next.PerformClick()
        Assert.That(Rows(y.dgYosanB), [Is].EqualTo({Year("合計 10000", -5800, -1500)}))

        'グラフ: 月間予算と各月の支出
        y.rb_yosan_graph.Checked = True
        Assert.That(y.yosanYearGraph.Visible And Not y.dgYosanA.Visible, [Is].True)
        Dim months As String() = Graph(y.yosanYearGraph)
        ' Row 0 holds the monthly budget as a negative amount, so row i holds month i. Each
        ' month's label starts with the letter i places after a, such as d for March.
        Assert.That(months(0), [Is].EqualTo("a 月間予算 -10000"))
        Assert.That(months(m1.Month), [Is].EqualTo(ChrW(AscW("a"c) + m1.Month) & " " & m1.Month & "月 -5800"))
        Assert.That(months(m2.Month), [Is].EqualTo(ChrW(AscW("a"c) + m2.Month) & " " & m2.Month & "月 -1500"))
    End Sub

    <Test>
    Public Sub ExTreeViews_ShowCategoriesByMonthWithTheirDetails_PerYear()
        Open()
        Dim y As YosanControl = Main.YosanControl
        Dim tree As AdvancedDataGridView.TreeGridView = y.TreeGridView1
        Dim food As String() = {Year("01 食費", -5000, -1500), Year("  外食", -3000, -1500), Year("  自炊", -2000, 0)}
        Dim goods As String() = {Year("02 日用品", -800, 0), Year("  洗剤", -800, 0)}
        Dim pay As String() = {Year("10 給料", 200000, 210000), Year("  本給", 200000, 210000)}

        '年間収入一覧
        y.cb_yosan_view.SelectedIndex = 2
        y.bt_yosan_view.PerformClick()
        Assert.That(tree.Visible And Not y.dgYosanA.Visible, [Is].True)
        Assert.That(y.lb_yosan_index.Text, [Is].EqualTo("[Extra] - 年間収入一覧（ 表示期間：" & T.Year & "年 ）"))
        Assert.That(NodeRows(tree), [Is].EqualTo(pay))
        Assert.That(Rows(y.dgYosanB), [Is].EqualTo({Year("合計", 200000, 210000)}))

        '年間支出一覧: 費目の下に内訳
        y.cb_yosan_view.SelectedIndex = 3
        y.bt_yosan_view.PerformClick()
        Assert.That(NodeRows(tree), [Is].EqualTo(food.Concat(goods)))
        Assert.That(Rows(y.dgYosanB), [Is].EqualTo({Year("合計", -5800, -1500)}))

        '年間収支一覧と前年・翌年
        y.cb_yosan_view.SelectedIndex = 4
        y.bt_yosan_view.PerformClick()
        Assert.That(NodeRows(tree), [Is].EqualTo(food.Concat(goods).Concat(pay)))
        ' The balance adds income to spending month by month: 200000 - 5800 = 194200 and 210000 -
        ' 1500 = 208500.
        Assert.That(Rows(y.dgYosanB), [Is].EqualTo({Year("合計", 194200, 208500)}))
        y.bt_yosan_preview.PerformClick()
        Assert.That(y.lb_yosan_index.Text, [Is].EqualTo("[Extra] - 年間収支一覧（ 表示期間：" & T.Year - 1 & "年 ）"))
        ' The empty previous year still lists every category and detail, all with zeros.
        Assert.That(NodeRows(tree), [Is].EqualTo({"01 食費", "  外食", "  自炊", "02 日用品", "  洗剤", "10 給料", "  本給"}.Select(Function(h) Year(h, 0, 0))))
        Assert.That(tree.Visible And Not y.dgYosanA.Visible, [Is].True)
        y.bt_yosan_next.PerformClick()
        Assert.That(Rows(y.dgYosanB), [Is].EqualTo({Year("合計", 194200, 208500)}))
        Assert.That(tree.Visible And Not y.dgYosanA.Visible, [Is].True)
    End Sub

    '---------------------------------------------------- 規則

    <Test>
    Public Sub MonthStartDay_PutsEntriesBeforeItIntoThePreviousMonthsColumn()
        '25日締め: m1 の 5・10・20日の支出は前の月の列に、m2 の 3日と翌年1月1日の支出は m1 と12月の列に入る(費目の行も内訳の行も)
        Open()
        ' The handler for the month-start form is set up before the menu click that brings the
        ' form up; it enters 25 and presses the update button.
        StartupTests.OnDialogLater(Of set_month_start)(
            Sub(f)
                f.nu_start_month.Value = 25
                f.bt_update.PerformClick()
            End Sub)
        Main.月初めの設定ToolStripMenuItem.PerformClick()
        ' The success message is checked and then cleared, so TearDown's empty-Messages check
        ' still passes.
        Assert.That(Messages, [Is].EqualTo({"月初めの日を変更しました"}))
        Messages.Clear()
        Dim y As YosanControl = Main.YosanControl
        y.cb_yosan_view.SelectedIndex = 1
        y.bt_yosan_view.PerformClick()
        ' When m1 is January, the first pair names month 0, which YearOf drops, because those
        ' entries belong to the previous year's December.
        Assert.That(Rows(y.dgYosanB), [Is].EqualTo({YearOf("合計 10000", {m1.Month - 1, -5800}, {m1.Month, -1500}, {12, -400})}))
        y.cb_yosan_view.SelectedIndex = 3
        y.bt_yosan_view.PerformClick()
        Assert.That(NodeRows(y.TreeGridView1)(1), [Is].EqualTo(YearOf("  外食", {m1.Month - 1, -3000}, {m1.Month, -1500}, {12, -400})))
    End Sub

    '---------------------------------------------------- 補助

    '利用者が予算タブを開く
    Private Shared Sub OpenTab()
        ' OnMouseClick is protected, so reflection calls it on tab_yosan with a left click at
        ' (5,5). DoEvents then processes pending window messages before the test goes on.
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main.tab_yosan, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Application.DoEvents()
    End Sub

    Private Function Period(ByVal d As Date) As String
        ' This is the expected label for month start day 1: it runs from d to the day before the
        ' same date next month, such as the 1st through the 31st for March.
        Return "予算と実績一覧（ 表示期間：" & d.ToString("yyyy/MM/dd") & " ～" & d.AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "  ）"
    End Function

    '名前、1～12月(m1 と m2 の月だけ値がある)、年間計
    Private Function Year(ByVal head As String, ByVal v1 As Integer, ByVal v2 As Integer) As String
        ' Puts v1 under m1's month and v2 under m2's month.
        Return YearOf(head, {m1.Month, v1}, {m2.Month, v2})
    End Function

    ''' <summary>
    ''' Each pair is {month, amount}. Amounts for the same month add up, months below 1 are dropped,
    ''' and the year's sum ends the string: YearOf("x", {3,-5}, {3,-2}) gives x, then -7 in the
    ''' third of twelve columns, then -7.
    ''' </summary>
    Private Shared Function YearOf(ByVal head As String, ParamArray monthValues As Integer()()) As String
        Dim v(11) As Integer
        For Each mv As Integer() In monthValues
            If mv(0) >= 1 Then v(mv(0) - 1) += mv(1)
        Next
        Return head & " " & String.Join(" ", v) & " " & v.Sum()
    End Function

    Private Function Monthly() As String()
        ' Cuts each dgYosanA row at its last space to drop the 備考 cell, then appends the dgYosanB
        ' total rows.
        Return Rows(Main.YosanControl.dgYosanA).Select(Function(r) r.Substring(0, r.LastIndexOf(" "c))).Concat(Rows(Main.YosanControl.dgYosanB)).ToArray()
    End Function

    Private Shared Function Headers(ByVal g As DataGridView) As String()
        Return g.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray()
    End Function

    Private Shared Function Rows(ByVal g As DataGridView) As String()
        Return g.Rows.Cast(Of DataGridViewRow).Select(AddressOf Values).ToArray()
    End Function

    'プログラムが木に入れたノード: 費目の行、その下に字下げした内訳の行
    Private Shared Function NodeRows(ByVal view As AdvancedDataGridView.TreeGridView) As String()
        ' Only top nodes and their direct children are read, the children with two leading spaces.
        ' Rows come from the node collections, so collapsed, hidden child rows still count.
        Return view.Nodes.SelectMany(Function(n) {Values(n)}.Concat(n.Nodes.Select(Function(c) "  " & Values(c)))).ToArray()
    End Function

    Private Shared Function Values(ByVal r As DataGridViewRow) As String
        ' A Nothing cell value joins as an empty string, which is where the blank cells in the
        ' expected rows come from.
        Return String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))
    End Function

    Private Shared Function Graph(ByVal viewer As Microsoft.Reporting.WinForms.ReportViewer) As String()
        ' Reads the table handed to the viewer's first data source rather than any drawn chart.
        Dim table As DataTable = viewer.LocalReport.DataSources(0).Value
        Return table.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray()
    End Function

    Private Shared Function Budgets() As String()
        Return Main.cdc.fill_dataset("select category_name,in_out_money,comment_area from 収支 where category_division = '予算支出' order by category_name").Tables(0).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray()
    End Function


    Private Shared Sub Entry(ByVal d As Date, ByVal money As Integer, ByVal category As String, ByVal detail As String, Optional ByVal division As String = "支出")
        ' The date goes in as a Date parameter, while the account 財布 and an empty comment are
        ' fixed for every entry.
        Main.cdc.exec_param_sql("INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) VALUES(?,?,?,?,?,?,?)", d, money, "財布", category, detail, "", division)
    End Sub

End Class
