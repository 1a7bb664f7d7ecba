Imports System.Reflection

''' <summary>
''' Search tab: ranges, keyword and grouping, previous/next, graph view, edit/delete from the result,
''' print preview. Entries are laid on the bounds of today's day, week (Monday start), month and year.
''' </summary>
<TestFixture>
Public Class SearchTests

    ''' <summary>
    ''' In-memory copy of each seeded 収支 row. AssertShows filters and sums these to get the rows and
    ''' total the grid must show, so tests that edit or delete through the program must update this
    ''' list the same way.
    ''' </summary>
    Private Class Entry
        Public D As Date, Cat As String, Det As String, Acc As String, Money As Decimal, Com As String, Div As String
        ''' <summary>
        ''' Joins category, detail, account and comment with "|" so a keyword check can test all
        ''' four text columns with one Contains; a keyword without "|" can't match across two
        ''' fields.
        ''' </summary>
        Public ReadOnly Property Texts As String
            Get
                Return Cat & "|" & Det & "|" & Acc & "|" & Com
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Date.Today has no time part, so T is today's midnight and every seeded date is laid relative
    ''' to it.
    ''' </summary>
    Private ReadOnly T As Date = Date.Today
    ''' <summary>
    ''' Days since Monday: DayOfWeek counts Sunday as 0, so (d + 6) Mod 7 turns Wednesday (3) into 2
    ''' and Sunday (0) into 6, going back to the Monday before.
    ''' </summary>
    Private ReadOnly WeekStart As Date = T.AddDays(-((CInt(T.DayOfWeek) + 6) Mod 7))
    Private ReadOnly MonthStart As Date = New Date(T.Year, T.Month, 1)
    ''' <summary>
    ''' Rebuilt by each Seed call; tests then change it to mirror edits and deletes.
    ''' </summary>
    Private entries As List(Of Entry)
    Private sc As caldelix.SearchControl

    ''' <summary>
    ''' Division defaults from the sign: a negative amount is 支出, zero or positive is 収入. The
    ''' transfer rows pass their own division.
    ''' </summary>
    Private Sub Add(d As Date, cat As String, det As String, acc As String, money As Decimal, Optional com As String = "", Optional div As String = "")
        If div = "" Then div = If(money < 0, "支出", "収入")
        entries.Add(New Entry With {.D = d, .Cat = cat, .Det = det, .Acc = acc, .Money = money, .Com = com, .Div = div})
    End Sub

    ''' <summary>Settings row, accounts, categories and the entries, written before the program starts.</summary>
    Private Sub Seed(Optional startMonth As Integer = 1)
        ' Most boundaries get one entry exactly on them and one a second before, so each range
        ' check proves the start is included and the earlier moment left out.
        entries = New List(Of Entry)
        Add(T.AddHours(12), "食費", "昼食", "財布", -1000, "ランチ")
        ' The two transfer rows are -3000 and +3000 under one category, so grouping by category
        ' sums them to 0.
        Add(T.AddHours(9), "99 口座間移動", "銀行から財布へ", "銀行", -3000, "", "口座間移動")
        Add(T.AddHours(9), "99 口座間移動", "銀行から財布へ", "財布", 3000, "", "口座間移動")
        ' This comment holds a single quote for the keyword search, which must not break the query
        ' text.
        Add(T.AddDays(-1).AddHours(20), "食費", "夕食", "財布", -2000, "O'Neil")
        Add(WeekStart, "日用品", "洗剤", "銀行", -300)
        Add(WeekStart.AddSeconds(-1), "食費", "昼食", "銀行", -400)
        ' Last second of the week: inside 今週, while WeekStart plus seven days would be outside.
        Add(WeekStart.AddDays(7).AddSeconds(-1), "日用品", "洗剤", "財布", -500, "まとめ買い")
        Add(MonthStart, "給料", "本給", "銀行", 200000)
        Add(MonthStart.AddMonths(-1), "日用品", "洗剤", "銀行", -600)
        Add(MonthStart.AddSeconds(-1), "食費", "夕食", "財布", -700, "前月末")
        ' Last second of this month (inside 今月) and then the first moment of next month (outside).
        Add(MonthStart.AddMonths(1).AddSeconds(-1), "食費", "昼食", "財布", -800)
        Add(MonthStart.AddMonths(1), "食費", "昼食", "財布", -900)
        ' First moment of this year and the last second of last year, for the 今年 range.
        Add(New Date(T.Year, 1, 1), "給料", "賞与", "銀行", 50000)
        Add(New Date(T.Year, 1, 1).AddSeconds(-1), "食費", "夕食", "銀行", -1100)
        Dim db As New caldelix.cdn_db_connection
        ' Each ? is filled in order from the arguments after the SQL; startMonth lands in
        ' start_month, which the month range follows.
        db.exec_param_sql("INSERT INTO ユーザ設定(id,user_name,use_password,pass_word,first_cache,start_month,forgot_password) VALUES(1,'テスト',False,'',0,?,'')", startMonth)
        For Each a As String In {"財布", "銀行"}
            db.exec_param_sql("INSERT INTO 口座(account_name,account_category,initial_money) VALUES(?,'現金',0)", a)
        Next
        ' Each array holds category name, division, then its details from index 2 on, which
        ' Skip(2) takes.
        For Each c As String() In {New String() {"食費", "支出", "昼食", "夕食"}, New String() {"日用品", "支出", "洗剤"}, New String() {"給料", "収入", "本給", "賞与"}}
            db.exec_param_sql("INSERT INTO 費目設定テーブル(category_name,category_division) VALUES(?,?)", c(0), c(1))
            For Each d As String In c.Skip(2)
                db.exec_param_sql("INSERT INTO 内訳設定テーブル(detail_name,category_slave) VALUES(?,?)", d, c(0))
            Next
        Next
        ' Written with the same values the oracle holds, so expectations come straight from
        ' entries.
        For Each e As Entry In entries
            db.exec_param_sql("INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) VALUES(?,?,?,?,?,?,?)",
                              e.D, e.Money, e.Acc, e.Cat, e.Det, e.Com, e.Div)
        Next
        '予算の行は抽出に出ない
        db.exec_param_sql("INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) VALUES(?,-99999,'','食費','','','予算支出')", T)
    End Sub

    ''' <summary>
    ''' Order matters: a fresh folder, then the rows, then the program, which reads them at start.
    ''' </summary>
    Private Sub Start(Optional startMonth As Integer = 1)
        NewDataFolder()
        Seed(startMonth)
        StartMain()
        ' Cached only after StartMain, since Main's controls exist from then on.
        sc = Main.SearchControl
        '検索タブを開く(タブのクリック)
        Main.GetType().GetMethod("tab_search_MouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {Main.tab_search, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        '起動時の表示(更新の確認など)は検索の対象外
        Messages.Clear()
    End Sub

    ''' <summary>
    ''' Closing after each test lets the next Start begin on a new data folder.
    ''' </summary>
    <TearDown>
    Public Sub TearDown()
        CloseMain()
    End Sub

    ''' <summary>Rows and total shown must be those of the entries whose date passes the filter.</summary>
    Private Sub AssertShows(filter As Func(Of Entry, Boolean), what As String)
        ' Evaluated at call time, so changes made to entries before the call are part of the
        ' expectation.
        Dim want = entries.Where(filter).ToList()
        Assert.That(sc.dgSearchIndex.Rows.Count, [Is].EqualTo(want.Count), what & ": rows")
        ' With no rows the sum cell is DBNull; it is compared as 0, which is also Sum over an
        ' empty list.
        Dim total As Object = sc.dgSearchSum.Rows(0).Cells(1).Value
        Assert.That(If(IsDBNull(total), 0D, CDec(total)), [Is].EqualTo(want.Sum(Function(e) e.Money)), what & ": total")
        ' Any message box raised by the search fails the check.
        Assert.That(Messages, [Is].Empty, what)
    End Sub

    ''' <summary>
    ''' Half-open range: InRange(T, T.AddDays(1)) takes today's 9:00 and 12:00 rows but not
    ''' yesterday 20:00 nor tomorrow's midnight.
    ''' </summary>
    Private Function InRange(from As Date, upTo As Date) As Func(Of Entry, Boolean)
        Return Function(e) e.D >= from AndAlso e.D < upTo
    End Function

    ''' <summary>
    ''' The range is read when the button is clicked, so the radio must be checked first.
    ''' </summary>
    Private Sub Search(range As RadioButton)
        range.Checked = True
        sc.bt_search.PerformClick()
    End Sub

    <Test>
    Public Sub EachRangeGivesItsRowsAndTotal()
        Start()
        Search(sc.rb_today)
        AssertShows(InRange(T, T.AddDays(1)), "今日")
        ' Today gives three rows: lunch -1000 and the transfer pair, total -1000.
        StringAssert.Contains("抽出件数： 3件、 抽出期間：" & T.ToString("yyyy/MM/dd"), sc.lb_search_result.Text)
        Search(sc.rb_week)
        AssertShows(InRange(WeekStart, WeekStart.AddDays(7)), "今週")
        Search(sc.rb_month)
        AssertShows(InRange(MonthStart, MonthStart.AddMonths(1)), "今月")
        Search(sc.rb_year)
        AssertShows(InRange(New Date(T.Year, 1, 1), New Date(T.Year + 1, 1, 1)), "今年")
        Search(sc.all_range)
        AssertShows(Function(e) True, "全期間")
        ' Both picker days are included whole, so this is the half-open span from MonthStart minus
        ' one day to MonthStart plus one day, taking the 前月末 row and the salary row.
        sc.DateTimePicker1.Value = MonthStart.AddDays(-1)
        sc.DateTimePicker2.Value = MonthStart
        Search(sc.rb_custom)
        AssertShows(InRange(MonthStart.AddDays(-1), MonthStart.AddDays(1)), "期間指定 (両端の日を含む)")
        '明細の列：日付・費目・内訳・口座・収支・備考(idは隠れている)
        Assert.That(sc.dgSearchIndex.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText), [Is].EqualTo({"日付", "費目", "内訳", "口座", "収支", "備考"}))
    End Sub

    <Test>
    Public Sub KeywordAndItsExclusionSearchTheTextColumns()
        Start()
        ' Options on and the range off: the keyword search then covers all dates.
        sc.ch_option.Checked = True
        sc.ch_range.Checked = False
        ' 財布 is an account and also part of the detail 銀行から財布へ, so both transfer rows match even
        ' though one is on the 銀行 account.
        sc.cb_search_keyword.Text = "財布"
        sc.bt_search.PerformClick()
        AssertShows(Function(e) e.Texts.Contains("財布"), "キーワード(期間なしは全期間)")
        StringAssert.EndsWith("(キーワード：財布)", sc.lb_search_result.Text)
        ' Exclusion must give exactly the rows the keyword did not match.
        sc.ch_remove.Checked = True
        sc.bt_search.PerformClick()
        AssertShows(Function(e) Not e.Texts.Contains("財布"), "除外")
        'シングルクォートを含むキーワード
        sc.ch_remove.Checked = False
        sc.cb_search_keyword.Text = "O'Neil"
        sc.bt_search.PerformClick()
        AssertShows(Function(e) e.Com = "O'Neil", "O'Neil")
    End Sub

    <Test>
    Public Sub EachGroupingGivesItsSums()
        Start()
        sc.all_range.Checked = True
        sc.ch_option.Checked = True
        sc.rb_group.Checked = True
        ' Each grouping radio is paired with the key the oracle groups by, with dates formatted as
        ' the grid's first column shows them.
        Dim groups As New List(Of KeyValuePair(Of RadioButton, Func(Of Entry, String))) From {
            New KeyValuePair(Of RadioButton, Func(Of Entry, String))(sc.rb_cat, Function(e) e.Cat),
            New KeyValuePair(Of RadioButton, Func(Of Entry, String))(sc.rb_det, Function(e) e.Det),
            New KeyValuePair(Of RadioButton, Func(Of Entry, String))(sc.rb_acc, Function(e) e.Acc),
            New KeyValuePair(Of RadioButton, Func(Of Entry, String))(sc.rb_date_group, Function(e) e.D.ToString("yyyy/MM/dd")),
            New KeyValuePair(Of RadioButton, Func(Of Entry, String))(sc.rb_month_group, Function(e) e.D.ToString("yyyy/MM")),
            New KeyValuePair(Of RadioButton, Func(Of Entry, String))(sc.rb_year_group, Function(e) e.D.ToString("yyyy"))}
        For Each g In groups
            g.Key.Checked = True
            sc.bt_search.PerformClick()
            Dim want = entries.GroupBy(g.Value).ToDictionary(Function(x) x.Key, Function(x) x.Sum(Function(e) e.Money))
            ' Dictionaries make the comparison ignore row order.
            Dim shown = sc.dgSearchIndex.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) r.Cells(0).Value.ToString, Function(r) CDec(r.Cells(1).Value))
            Assert.That(shown, [Is].EquivalentTo(want), g.Key.Text)
            ' Whatever the grouping, the sum grid holds the total of every entry, with the budget
            ' row left out.
            Assert.That(CDec(sc.dgSearchSum.Rows(0).Cells(1).Value), [Is].EqualTo(entries.Sum(Function(e) e.Money)), g.Key.Text)
            ' Date groupings use the fixed headers 日付, 月 and 年; the others take the radio's own
            ' text.
            Assert.That(sc.dgSearchIndex.Columns(0).HeaderText, [Is].EqualTo(If(g.Key Is sc.rb_date_group, "日付", If(g.Key Is sc.rb_month_group, "月", If(g.Key Is sc.rb_year_group, "年", g.Key.Text)))))
        Next
        Assert.That(Messages, [Is].Empty)
        '口座間移動は費目では打ち消し合う
        sc.rb_cat.Checked = True
        sc.bt_search.PerformClick()
        Assert.That(CDec(sc.dgSearchIndex.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString = "99 口座間移動").Cells(1).Value), [Is].EqualTo(0D))
    End Sub

    <Test>
    Public Sub PreviousAndNextMoveOnePeriod()
        Start()
        ' Each function maps a period offset n to its half-open range, so -1 is the period before
        ' the current one and 1 the one after.
        Dim ranges As New List(Of Tuple(Of RadioButton, Func(Of Integer, Func(Of Entry, Boolean)))) From {
            Tuple.Create(sc.rb_today, New Func(Of Integer, Func(Of Entry, Boolean))(Function(n) InRange(T.AddDays(n), T.AddDays(n + 1)))),
            Tuple.Create(sc.rb_week, New Func(Of Integer, Func(Of Entry, Boolean))(Function(n) InRange(WeekStart.AddDays(7 * n), WeekStart.AddDays(7 * n + 7)))),
            Tuple.Create(sc.rb_month, New Func(Of Integer, Func(Of Entry, Boolean))(Function(n) InRange(MonthStart.AddMonths(n), MonthStart.AddMonths(n + 1)))),
            Tuple.Create(sc.rb_year, New Func(Of Integer, Func(Of Entry, Boolean))(Function(n) InRange(New Date(T.Year + n, 1, 1), New Date(T.Year + n + 1, 1, 1))))}
        For Each r In ranges
            Search(r.Item1)
            Assert.That(sc.bt_preview.Enabled And sc.bt_next.Enabled, r.Item1.Text)
            ' One step back gives offset -1; two steps forward pass offset 0 and land on 1.
            sc.bt_preview.PerformClick()
            AssertShows(r.Item2(-1), r.Item1.Text & " 前")
            sc.bt_next.PerformClick()
            sc.bt_next.PerformClick()
            AssertShows(r.Item2(1), r.Item1.Text & " 次")
        Next
        ' With no period there is nothing to step, so both buttons are off.
        Search(sc.all_range)
        Assert.That(sc.bt_preview.Enabled Or sc.bt_next.Enabled, [Is].False, "全期間では前後に移れない")
    End Sub

    <Test>
    Public Sub MonthRangeFollowsTheMonthStartDay()
        Start(25)
        ' With periods starting on the 25th, today the 10th falls in the one that began on the
        ' previous month's 25th; the 25th or later starts this month.
        Dim s As Date = If(T.Day >= 25, New Date(T.Year, T.Month, 25), New Date(T.Year, T.Month, 25).AddMonths(-1))
        Search(sc.rb_month)
        AssertShows(InRange(s, s.AddMonths(1)), "25日始まりの今月")
        ' Next moves a whole month from the 25th, not to a calendar month.
        sc.bt_next.PerformClick()
        AssertShows(InRange(s.AddMonths(1), s.AddMonths(2)), "25日始まりの翌月")
    End Sub

    <Test>
    Public Sub GraphViewShowsTheResult()
        Start()
        sc.all_range.Checked = True
        sc.ch_option.Checked = True
        sc.rb_group.Checked = True
        ' Each grouping has its own report viewer.
        For Each g In {Tuple.Create(sc.rb_cat, sc.ReportViewer1), Tuple.Create(sc.rb_det, sc.ReportViewer2), Tuple.Create(sc.rb_acc, sc.ReportViewer3)}
            g.Item1.Checked = True
            sc.bt_search.PerformClick()
            sc.rb_graph.Checked = True
            Assert.That(g.Item2.Visible And Not sc.dgSearchIndex.Visible, g.Item1.Text)
            ' The report is bound to the same table as the grid, not a separate query.
            Assert.That(g.Item2.LocalReport.DataSources(0).Value, [Is].SameAs(sc.dgSearchIndex.DataSource), g.Item1.Text)
            sc.rb_dggrid.Checked = True
            Assert.That(sc.dgSearchIndex.Visible And Not g.Item2.Visible, g.Item1.Text)
        Next
        Assert.That(Messages, [Is].Empty)
    End Sub

    ''' <summary>
    ''' The seeded comments used here are unique, so the first match is the intended row.
    ''' </summary>
    Private Function RowOf(com As String) As DataGridViewRow
        Return sc.dgSearchIndex.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(5).Value.ToString = com)
    End Function

    <Test>
    Public Sub EditAndDeleteFromTheResultSearchAgain()
        Start()
        Search(sc.all_range)
        sc.dgSearchIndex.ClearSelection()
        RowOf("ランチ").Selected = True
        ' Registered before the menu click that opens the dialog.
        OnDialog(Of caldelix.inputedUpdate)(Sub(f)
                                                f.tx_money.Text = "1500"
                                                f.bt_update.PerformClick()
                                            End Sub)
        sc.修正ToolStripMenuItem.PerformClick()
        ' The amount is typed as 1500 and the row ends up at -1500, so the oracle takes the signed
        ' value.
        entries.First(Function(e) e.Com = "ランチ").Money = -1500
        AssertShows(Function(e) True, "修正後")
        Assert.That(CDec(RowOf("ランチ").Cells(4).Value), [Is].EqualTo(-1500D))

        sc.dgSearchIndex.ClearSelection()
        RowOf("まとめ買い").Selected = True
        ' Answers the delete confirmation with OK; its text is kept in Messages.
        OnMessage(DialogResult.OK)
        sc.削除ToolStripMenuItem.PerformClick()
        StringAssert.Contains("1件のレコードを削除します", Messages.Single())
        Messages.Clear()
        entries.RemoveAll(Function(e) e.Com = "まとめ買い")
        AssertShows(Function(e) True, "削除後")
        ' Checks the database directly as well as the redisplayed grid.
        Assert.That(Main.cdc.get_value("SELECT count(*) FROM 収支 WHERE comment_area = 'まとめ買い'"), [Is].EqualTo("0"))

        '前の期間へ移ってから消すと、移った先の期間を出し直す
        Search(sc.rb_month)
        ' After a step back, the deletion must redisplay that previous month, not the current one.
        sc.bt_preview.PerformClick()
        sc.dgSearchIndex.ClearSelection()
        RowOf("前月末").Selected = True
        OnMessage(DialogResult.OK)
        sc.削除ToolStripMenuItem.PerformClick()
        Messages.Clear()
        entries.RemoveAll(Function(e) e.Com = "前月末")
        AssertShows(InRange(MonthStart.AddMonths(-1), MonthStart), "前の期間で削除後")
    End Sub

    <Test>
    Public Sub BulkEditFromTheResultChangesThoseRows()
        Start()
        Search(sc.all_range)
        sc.dgSearchIndex.ClearSelection()
        RowOf("ランチ").Selected = True
        RowOf("まとめ買い").Selected = True
        OnDialog(Of caldelix.inputedUpdate)(Sub(f)
                                                f.chCat.Checked = True
                                                f.cb_category.SelectedItem = "給料"
                                                f.bt_update.PerformClick()
                                            End Sub)
        sc.修正ToolStripMenuItem.PerformClick()
        Assert.That(Messages, [Is].Empty)
        ' Both rows move to the income category 給料, so their amounts are checked to be positive.
        Assert.That(Main.cdc.get_value("SELECT count(*) FROM 収支 WHERE category_name = '給料' AND in_out_money > 0 AND comment_area IN ('ランチ','まとめ買い')"), [Is].EqualTo("2"))
    End Sub

    <Test>
    Public Sub PrintPreviewShowsTheResult()
        Start()
        Search(sc.rb_month)
        Dim source As Object = Nothing
        ' Captures the print form's report source, then closes the form so the menu click returns.
        OnDialog(Of caldelix.cdn_print)(Sub(f)
                                            source = f.ReportViewer1.LocalReport.DataSources(0).Value
                                            f.Close()
                                        End Sub)
        Main.印刷プレビューToolStripMenuItem.PerformClick()
        Assert.That(source, [Is].SameAs(sc.dgSearchIndex.DataSource))
        ' This month has at least the salary row, so an empty table would fail here.
        Assert.That(DirectCast(source, DataTable).Rows.Count, [Is].GreaterThan(0))
    End Sub

    <Test>
    Public Sub EmptyResultShowsNoRowsAndNoError()
        Start()
        ' No seeded entry lies in these two days of 2000.
        sc.DateTimePicker1.Value = New Date(2000, 1, 1)
        sc.DateTimePicker2.Value = New Date(2000, 1, 2)
        Search(sc.rb_custom)
        AssertShows(Function(e) False, "0件")
        StringAssert.Contains("抽出件数： 0件", sc.lb_search_result.Text)
    End Sub

End Class
