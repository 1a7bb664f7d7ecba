Imports System.Reflection
Imports caldelix

''' <summary>
''' ホームタブ: 概要・収支一覧・口座一覧・グラフ、カレンダーでの日付選択、概要の詳細
''' </summary>
<TestFixture>
Public Class HomeTests

    '家計簿の期間(初日・末日)。今日が必ず期間の途中(初日 < 今日 < 末日)になるように月初めの日を選ぶ
    Private periodStart, periodEnd As Date
    ''' <summary>
    ''' Captured once when the fixture object is made, so every date in a test counts from the same
    ''' day.
    ''' </summary>
    Private ReadOnly T As Date = Date.Today

    <SetUp>
    Public Sub SetUp()
        NewDataFolder()
        ' Day 10 when today is on or after the 15th, else day 20, keeps today strictly inside the
        ' period. For example, on the 17th the period runs from the 10th of this month to the 9th
        ' of next. On the 5th it runs from the 20th of last month to the 19th of this month.
        Dim startDay As Integer = If(T.Day >= 15, 10, 20)
        periodStart = New Date(T.Year, T.Month, startDay)
        If T.Day < startDay Then periodStart = periodStart.AddMonths(-1)
        periodEnd = periodStart.AddMonths(1).AddDays(-1)

        ' start_month takes startDay, the first day of each period.
        Main.cdc.exec_param_sql("INSERT INTO ユーザ設定(id,user_name,use_password,pass_word,first_cache,start_month,forgot_password) VALUES(1,?,?,'',0,?,'')", "テスト", False, startDay)
        ' The initial balances total 110,000, which every total figure below includes.
        Main.cdc.exec_param_sql("INSERT INTO 口座(account_name,account_category,initial_money) VALUES(?,?,?)", "財布", "現金", 10000)
        Main.cdc.exec_param_sql("INSERT INTO 口座(account_name,account_category,initial_money) VALUES(?,?,?)", "銀行", "銀行", 100000)
        Main.cdc.exec_param_sql("INSERT INTO 費目設定テーブル(category_name,category_division) VALUES(?,?)", "給料", "収入")
        Main.cdc.exec_param_sql("INSERT INTO 費目設定テーブル(category_name,category_division) VALUES(?,?)", "食費", "支出")
        Main.cdc.exec_param_sql("INSERT INTO 費目設定テーブル(category_name,category_division) VALUES(?,?)", "日用品", "支出")
    End Sub

    <TearDown>
    Public Sub TearDown()
        CloseMain()
    End Sub

    '前の期間・今期(過去・今日・期末の予定)にまたがる収支、口座間移動、予算
    Private Sub SeedEntries()
        ' The month before periodStart lies in the previous period.
        Dim prev As Date = periodStart.AddMonths(-1)
        Entry(prev, 200000, "銀行", "給料", "収入")
        ' Each transfer writes two rows that cancel out, so totals are unchanged while the grid
        ' lists both rows.
        Transfer(prev, 30000, "銀行", "財布")
        Entry(periodStart, 250000, "銀行", "給料", "収入")
        Entry(periodStart, -800, "財布", "日用品", "支出")
        Entry(T, -1200, "財布", "食費", "支出")
        Transfer(T, 5000, "財布", "銀行")
        Entry(periodEnd, -3000, "銀行", "食費", "支出")
        Entry(periodEnd, 1000, "財布", "給料", "収入")
        ' A 10,000 budget for 食費 with no account. It feeds the budget figure, not the balances.
        Main.cdc.exec_param_sql("INSERT INTO 収支(input_date,in_out_money,comment_area,category_name,category_division) VALUES(now(),?,?,?,?)", 10000, "", "食費", "予算支出")
    End Sub

    <Test>
    Public Sub Dashboard_ShowsThisPeriodsFiguresAndRefreshes()
        SeedEntries()
        '八か月より前の収入は総資産額推移の開始残高に入る
        Entry(T.AddMonths(-9), 1000, "財布", "給料", "収入")
        '九か月前に設定したままの予算は、開始残高にも入らない
        Main.cdc.exec_param_sql("UPDATE 収支 SET input_date = ? WHERE category_division = ?", T.AddMonths(-9), "予算支出")
        ' Income so far is 250,000; periodEnd's 1,000 appears only in the future figure, 251,000.
        ' Spending is -800 - 1,200 = -2,000, or -5,000 with periodEnd's -3,000. The budget is
        ' 10,000 - 1,200 spent on 食費 = 8,800, and 5,800 after periodEnd.
        StartHome()
        Dim h As HomeControl = Main.HomeControl

        Assert.That(Main.Text, [Is].EqualTo("テストさんの家計簿 - シンプルな家計簿（仮）"))
        StringAssert.StartsWith("テストさん ", h.hello_label.Text)

        Assert.That(h.lb_in.Text, [Is].EqualTo("250,000 円"))
        Assert.That(h.lb_in_future.Text, [Is].EqualTo("(251000 円)"))
        Assert.That(h.lb_out.Text, [Is].EqualTo("-2,000 円"))
        Assert.That(h.lb_out_future.Text, [Is].EqualTo("(-5000 円)"))
        Assert.That(h.lb_inout.Text, [Is].EqualTo("248,000 円"))
        Assert.That(h.lb_inout_future.Text, [Is].EqualTo("(246000 円)"))
        Assert.That(h.lb_yosan.Text, [Is].EqualTo("8,800 円"))
        Assert.That(h.lb_yosan_future.Text, [Is].EqualTo("(5800 円)"))
        ' 110,000 + 200,000 + 250,000 - 800 - 1,200 + 1,000 from nine months ago = 559,000;
        ' transfers cancel and the budget row is not counted. Adding periodEnd's -3,000 and +1,000
        ' gives 557,000.
        Assert.That(h.lb_total.Text, [Is].EqualTo("559,000 円"))
        Assert.That(h.lb_total_future.Text, [Is].EqualTo("(557,000 円)"))

        '今期の収支一覧: 新しい順、期末の予定は無効色、口座間移動は移動の色
        Assert.That(h.dg_inout.Rows.Count, [Is].EqualTo(7))
        ' Seven rows: two on periodStart, three today (one entry and both transfer halves) and two
        ' on periodEnd; the previous period's rows are not listed.
        Assert.That(h.dg_inout.Columns(4).HeaderText, [Is].EqualTo("収支"))
        ' Newest first, so row 0 is periodEnd; its amount is drawn in the disabled colour because
        ' the date is after today.
        Assert.That(h.dg_inout.Rows(0).Cells(0).Value, [Is].EqualTo(periodEnd.ToString("yyyy/MM/dd")))
        Assert.That(h.dg_inout.Rows(0).Cells(4).Style.ForeColor, [Is].EqualTo(Main.ccd.table_text_disable))
        Dim move_row As DataGridViewRow = h.dg_inout.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value.ToString = "99 口座間移動")
        Assert.That(move_row.Cells(4).Style.ForeColor, [Is].EqualTo(Main.ccd.table_text_move))

        '口座ごとの今日の残高と月末の残高
        Assert.That(AccountRows(), [Is].EqualTo({"財布 34000 35000", "銀行 525000 522000"}))

        '総資産額推移は前の期間の月(開始残高を含む)から今日の総資産額まで、棒グラフは今期の支出・収入の費目
        Assert.That(Main.line_graph_list.First().total, [Is].EqualTo(311000))
        ' The first point is 110,000 + 1,000 from nine months ago + the previous period's 200,000
        ' = 311,000. The budget moved nine months back adds nothing. The last point is today's
        ' 559,000.
        Assert.That(Main.line_graph_list.Last().total, [Is].EqualTo(559000))
        Assert.That(h.line_graph.Image, [Is].Not.Null)
        ' This period's spending categories up to today come first, then income. Transfers and
        ' future rows are left out.
        Assert.That(BarItems(), [Is].EqualTo({"食費 1200", "日用品 800", "給料 250000"}))
        Assert.That(h.bar_graph.Image, [Is].Not.Null)

        '他で入力された支出が、更新ボタンで反映される。明日の0時の支出は今日までの額に入らない
        Entry(T, -500, "銀行", "日用品", "支出")
        ' Tomorrow's row is kept out of today's figures but still listed in the period's grid,
        ' which brings the grid to nine rows.
        Entry(T.AddDays(1), -700, "財布", "食費", "支出")
        ' Refresh reads the database again, since these rows were inserted after the window
        ' loaded.
        h.home_refresh.PerformClick()
        ' -2,000 - 500 = -2,500. The budget stays 8,800 because the new 食費 row is tomorrow's.
        Assert.That(h.lb_out.Text, [Is].EqualTo("-2,500 円"))
        Assert.That(h.lb_yosan.Text, [Is].EqualTo("8,800 円"))
        Assert.That(h.dg_inout.Rows.Count, [Is].EqualTo(9))
        ' Bank today is 100,000 + 200,000 - 30,000 + 250,000 + 5,000 - 500 = 524,500, and 521,500
        ' after periodEnd's -3,000. Before the refresh the wallet was 34,000 (10,000 + 30,000 -
        ' 800 - 1,200 - 5,000 + 1,000), and 35,000 at period end.
        Assert.That(AccountRows()(1), [Is].EqualTo("銀行 524500 521500"))
        ' 日用品 grows to 800 + 500 = 1,300 and now comes before 食費.
        Assert.That(BarItems(), [Is].EqualTo({"日用品 1300", "食費 1200", "給料 250000"}))
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub Graphs_ScaleBetweenTheLowestAndHighestTotals()
        '総資産額は 111,000 → 0 → 50,000 (口座の開始残高 110,000 を含む)
        Entry(T.AddMonths(-2), 1000, "財布", "給料", "収入")
        Entry(T.AddMonths(-1), -111000, "銀行", "食費", "支出")
        Entry(T, 50000, "財布", "給料", "収入")
        StartHome()
        ' Each point is scaled between the lowest and highest totals: (50,000 - 0) / (111,000 - 0)
        ' × 100 gives 45.
        Assert.That(Main.line_graph_list.Select(Function(p) p.relative), [Is].EqualTo({100, 0, 45}))

        '2千万円を超える額もグラフに描ける
        Entry(T, 30000000, "銀行", "給料", "収入")
        ' After the 30,000,000 income the last point is the highest, so it reaches 100, and 給料
        ' totals 50,000 + 30,000,000 = 30,050,000.
        Main.HomeControl.home_refresh.PerformClick()
        Assert.That(Main.line_graph_list.Last().relative, [Is].EqualTo(100))
        Assert.That(BarItems().First(), [Is].EqualTo("給料 30050000"))
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub CalendarDrag_ShowsOnlyThoseDays()
        SeedEntries()
        StartHome()
        Dim h As HomeControl = Main.HomeControl

        ' The calendar shows the current month, so T is passed as the month in view.
        Drag(T, T, T.AddDays(2))

        Assert.That(h.Cdn_calendar1.SelectionCount(), [Is].EqualTo(3))
        ' Today has three rows (the -1,200 food entry and both halves of the 5,000 transfer), so
        ' the sum is -1,200; the next two days are empty.
        Assert.That(h.lb_input_index.Text, [Is].EqualTo(Ymd(T) & "～" & Ymd(T.AddDays(2)) & "（件数：3件、収支合計：-1200円）"))
        ' The single line-graph point is 110,000 + 200,000 + 250,000 - 800 - 1,200 = 558,000, with
        ' no nine-month-old entry in this test.
        Assert.That(h.dg_inout.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString).Distinct(), [Is].EqualTo({Ymd(T)}))
        '日ごとの残高は今日の1点(口座の開始残高を含む)、棒グラフは今日の支出
        Assert.That(Main.line_graph_list.Select(Function(p) p.total), [Is].EqualTo({558000}))
        Assert.That(BarItems(), [Is].EqualTo({"食費 1200"}))
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub SummaryInfo_ShowsTheSummaryLabels()
        SeedEntries()
        StartHome()
        Dim h As HomeControl = Main.HomeControl
        Dim shown As New List(Of String)
        ' Same seeded data as the dashboard but without the nine-month-old income, so both totals
        ' are 1,000 lower: 558,000 and 556,000.
        OnDialog(Of summary_info)(Sub(f)
                                     shown.AddRange({f.lb_in.Text, f.lb_in_future.Text, f.lb_out.Text, f.lb_out_future.Text, f.lb_inout.Text, f.lb_inout_future.Text, f.lb_yosan.Text, f.lb_yosan_future.Text, f.lb_total.Text, f.lb_total_future.Text})
                                     f.bt_close.PerformClick()
                                 End Sub)

        h.bt_info.PerformClick()

        Assert.That(shown, [Is].EqualTo({"250,000 円", "(251000 円)", "-2,000 円", "(-5000 円)", "248,000 円", "(246000 円)", "8,800 円", "(5800 円)", "558,000 円", "(556,000 円)"}))
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub SummaryInfo_NegativeFiguresStayRed()
        ' The period balance becomes -400,000 and the total 110,000 - 400,000 = -290,000, so both
        ' are negative.
        Entry(T, -400000, "財布", "食費", "支出")
        StartHome()
        Dim colours As New List(Of Color)
        OnDialog(Of summary_info)(Sub(f)
                                     colours.AddRange({f.lb_inout.ForeColor, f.lb_yosan.ForeColor, f.lb_total.ForeColor})
                                     f.bt_close.PerformClick()
                                 End Sub)

        Main.HomeControl.bt_info.PerformClick()

        '予算は未設定なので赤にしない
        Assert.That(colours, [Is].EqualTo({Color.Red, SystemColors.ControlText, Color.Red}))
    End Sub

    <Test>
    Public Sub CalendarDrag_AcrossMonths_ShowsBothMonthsInDateOrder()
        ' Three rows around the month boundary; the earliest, two days before the 1st, lies
        ' outside the drag.
        Dim firstOfMonth As New Date(T.Year, T.Month, 1)
        Entry(firstOfMonth, -300, "財布", "食費", "支出")
        Entry(firstOfMonth.AddDays(-1), -700, "財布", "食費", "支出")
        Entry(firstOfMonth.AddDays(-2), -9000, "財布", "食費", "支出")
        StartHome()
        Dim h As HomeControl = Main.HomeControl

        '前月を表示して、前月の末日から翌月(今月)の1日までをなぞる
        Mouse(h.Cdn_calendar1.lb_prev, "OnClick", EventArgs.Empty)
        ' In last month's view the 1st of this month sits in a trailing cell of the grid, so the
        ' drag crosses into it.
        Drag(firstOfMonth.AddMonths(-1), firstOfMonth.AddDays(-1), firstOfMonth)

        ' The two rows in range, -700 and -300, sum to -1,000; the -9,000 row is outside.
        Assert.That(h.lb_input_index.Text, [Is].EqualTo(Ymd(firstOfMonth.AddDays(-1)) & "～" & Ymd(firstOfMonth) & "（件数：2件、収支合計：-1000円）"))
        ' Here the rows are listed oldest first.
        Assert.That(h.dg_inout.Rows(0).Cells(0).Value, [Is].EqualTo(Ymd(firstOfMonth.AddDays(-1))))
        Assert.That(h.dg_inout.Rows(1).Cells(0).Value, [Is].EqualTo(Ymd(firstOfMonth)))
    End Sub

    <Test>
    Public Sub CalendarDrag_OverDaysWithoutEntries_ShowsZero()
        ' The only entry is yesterday's, outside the dragged range.
        Entry(T.AddDays(-1), -300, "財布", "食費", "支出")
        StartHome()
        Dim h As HomeControl = Main.HomeControl

        Drag(T, T, T.AddDays(2))

        Assert.That(h.lb_input_index.Text, [Is].EqualTo(Ymd(T) & "～" & Ymd(T.AddDays(2)) & "（件数：0件、収支合計：0円）"))
        Assert.That(h.dg_inout.Rows.Count, [Is].EqualTo(0))
        ' An empty range leaves no bar items at all.
        Assert.That(Main.bar_graph_list, [Is].Empty)
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub InoutGrid_WeekendDatesKeepTheirColoursAfterSorting()
        ' The first Saturday on or after periodStart. For a Wednesday start (DayOfWeek 3), (6 - 3
        ' + 7) Mod 7 = 3 days later; the added 7 keeps the value non-negative before Mod.
        Dim sat As Date = periodStart.AddDays((DayOfWeek.Saturday - periodStart.DayOfWeek + 7) Mod 7)
        Entry(sat, -100, "財布", "食費", "支出")
        Entry(sat.AddDays(1), -200, "財布", "食費", "支出")
        Entry(sat.AddDays(2), -300, "財布", "食費", "支出")
        StartHome()
        Dim dg As DataGridView = Main.HomeControl.dg_inout

        ' Ascending by amount puts Monday's -300 first, then Sunday's -200, then Saturday's -100,
        ' so each colour must follow its row's date, not its old position.
        dg.Sort(dg.Columns(4), System.ComponentModel.ListSortDirection.Ascending)

        Dim colours = dg.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString & " " & r.Cells(0).Style.ForeColor.Name)
        Assert.That(colours, [Is].EqualTo({Ymd(sat.AddDays(2)) & " " & Color.Empty.Name, Ymd(sat.AddDays(1)) & " " & Main.ccd.table_text_sunday.Name, Ymd(sat) & " " & Main.ccd.table_text_saturday.Name}))
    End Sub

    '---------------------------------------------------- 補助

    <Test>
    Public Sub BackFromTheInputTab_ShowsTheNewEntry()
        ' A detail under 食費, so the input tab has one to offer for that category.
        Main.cdc.exec_param_sql("INSERT INTO 内訳設定テーブル(detail_name,category_slave) VALUES(?,?)", "外食", "食費")
        StartHome()
        ' Tabs are switched through the form's private mouse-click handlers, invoked by
        ' reflection.
        ClickTab("tab_input_MouseClick", Main.tab_input)
        Dim ic As InputControl = Main.InputControl
        ic.cb_category.SelectedItem = "食費"
        ic.cb_account.SelectedItem = "財布"
        ic.money_field.Text = "700"
        ' The entry is inserted with the input tab's default date. The home grid must show exactly
        ' one -700 row after switching back.
        ic.bt_insert.PerformClick()
        ClickTab("tab_home_MouseClick", Main.tab_home)
        Assert.That(Messages, [Is].Empty)
        Assert.That(Main.HomeControl.dg_inout.Rows.Cast(Of DataGridViewRow).Count(Function(r) CDec(r.Cells(4).Value) = -700D), [Is].EqualTo(1))
    End Sub

    Private Shared Sub ClickTab(ByVal handler As String, ByVal tab As Control)
        ' Invokes the named private handler, passing the tab as sender and a left click at 0,0.
        Main.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {tab, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    '起動してホームタブを表示する。起動時のメッセージは他のタブのものも含むので、ここからの操作で出たものだけを見る
    Private Shared Sub StartHome()
        ' Messages shown during start-up are dropped, so tests see only those caused by their own
        ' actions.
        StartMain()
        Messages.Clear()
    End Sub

    Private Shared Function Ymd(ByVal d As Date) As String
        Return d.ToString("yyyy/MM/dd")
    End Function

    '入力タブと同じ形の INSERT
    Private Shared Sub Entry(ByVal d As Date, ByVal money As Integer, ByVal account As String, ByVal category As String, ByVal division As String, Optional ByVal detail As String = "")
        ' The comment is always empty and the detail defaults to empty.
        Main.cdc.exec_param_sql("INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) VALUES(?,?,?,?,?,?,?)", d, money, account, category, detail, "", division)
    End Sub

    Private Shared Sub Transfer(ByVal d As Date, ByVal money As Integer, ByVal from_account As String, ByVal to_account As String)
        ' The source row is negative and the destination positive, so the pair sums to zero. Both
        ' rows use category 99 口座間移動 and a detail such as 財布から銀行へ.
        Entry(d, -money, from_account, "99 口座間移動", "口座間移動", from_account & "から" & to_account & "へ")
        Entry(d, money, to_account, "99 口座間移動", "口座間移動", from_account & "から" & to_account & "へ")
    End Sub

    Private Shared Function AccountRows() As String()
        ' Each row as account name, balance today and balance at period end, joined by spaces.
        Return Main.HomeControl.dg_account.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value & " " & r.Cells(1).Value & " " & r.Cells(2).Value)).ToArray()
    End Function

    Private Shared Function BarItems() As String()
        Return Main.bar_graph_list.Select(Function(b) b.name_str & " " & b.total).ToArray()
    End Function

    ''' <summary>
    ''' 利用者のように、カレンダー(viewMonth の月を表示中)のセルを fromDate から toDate までマウスでなぞる
    ''' </summary>
    Private Shared Sub Drag(ByVal viewMonth As Date, ByVal fromDate As Date, ByVal toDate As Date)
        ' The events are raised on the calendar's grid itself through its non-public On… methods.
        Dim g As DataGridView = Main.HomeControl.Cdn_calendar1.dg_calendar
        Dim p1 As Point = CellCenter(g, viewMonth, fromDate)
        Dim p2 As Point = CellCenter(g, viewMonth, toDate)
        ' Down on fromDate, move to toDate with the left button held, then up at toDate; DoEvents
        ' lets the resulting handlers finish.
        Mouse(g, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, p1.X, p1.Y, 0))
        Mouse(g, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, p2.X, p2.Y, 0))
        Mouse(g, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, p2.X, p2.Y, 0))
        Application.DoEvents()
    End Sub

    Private Shared Function CellCenter(ByVal g As DataGridView, ByVal viewMonth As Date, ByVal d As Date) As Point
        Dim first As New Date(viewMonth.Year, viewMonth.Month, 1)
        ' n counts days from the Sunday on or before the 1st of viewMonth, which the code takes as
        ' row 0, column 0. If the 1st is a Wednesday (3), the 10th gives n = 9 + 3 = 12, which is
        ' column 5, row 1.
        Dim n As Integer = (d - first.AddDays(-CInt(first.DayOfWeek))).Days
        Dim r As Rectangle = g.GetCellDisplayRectangle(n Mod 7, n \ 7, False)
        Return New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Function

    Private Shared Sub Mouse(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        ' Calls Control's non-public method of that name, so handlers run as they would for real
        ' input.
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

End Class
