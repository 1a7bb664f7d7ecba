''' <summary>
''' Fills the main form's tabs with data and theme colours, working entirely through mainForm and
''' its helper objects. set_home_tab_basic_info stores the user name, the month bounds, the window
''' title and the greeting, and it must run before set_home_tab, which builds SQL from monthStartDay
''' and passes both month bounds to setTotal. set_home_tab refreshes the home tab in sections:
''' calendar, running-balance line graph, category bar graph, account grid and summary. Each section
''' turns its label orange, calls DoEvents so the change is painted, then turns the label black
''' again. All queries share sqlStr and mainForm.ds, and each new query overwrites them. The
''' remaining subs load combos, grids and colours for the input, search, budget and memo tabs.
''' </summary>
Public Class cdn_set_tab

    ''' <summary>
    ''' Holds the SQL for each query in turn; it is reassigned before every fill.
    ''' </summary>
    Dim sqlStr As String
    ''' <summary>
    ''' Shared loop counter for the For loops in set_home_tab.
    ''' </summary>
    Dim i As Integer

    Public Sub set_home_tab_basic_info()
        '#ホームタブ
        '更新完
        '年初　月初　月末
        mainForm.title_user = mainForm.cic.setUserName
        ' The start month is parsed to DateTime and converted back with the current culture's
        ' default format, which includes a time part. That string is later placed between #
        ' delimiters in SQL, so the database engine must be able to parse it.
        Dim mnt As String = Convert.ToDateTime(mainForm.cic.setStartMonth()).ToString
        Dim mnm As String = mainForm.cic.setEndMonth

        ' Stored on the form for set_home_tab, which uses monthStartDay in its category queries
        ' and both values in setTotal.
        mainForm.monthStartDay = mnt
        mainForm.monthEndDay = mnm


        mainForm.Text = mainForm.title_user + "さんの家計簿 - シンプルな家計簿（仮）"
        '挨拶
        Select Case Date.Now.Hour
            Case 5 To 11
                mainForm.HomeControl.hello_label.Text = mainForm.title_user + "さん おはよう！"
            Case 12 To 17
                mainForm.HomeControl.hello_label.Text = mainForm.title_user + "さん こんにちは！"
            Case Else
                mainForm.HomeControl.hello_label.Text = mainForm.title_user + "さん こんばんは！"
        End Select

        '今日の日付文字列
        'ページ初期表示時設定（アプリ実行時1回）

        Dim tdy As Date = Date.Today.Date

        Dim todayStr As String = mainForm.cic.getGengoYear(tdy) + mainForm.cic.getTodayData(tdy)

    End Sub

    Public Sub set_home_tab()

        mainForm.status_bar.Text = "カレンダー更新中"
        mainForm.HomeControl.hello_label.ForeColor = Color.Orange
        ' DoEvents lets the status text and the orange label paint before the blocking work that
        ' follows.
        Application.DoEvents()
        '更新完
        'カレンダー
        mainForm.HomeControl.Cdn_calendar1.CalendarInitial()
        mainForm.HomeControl.Cdn_calendar1.ForeColor = mainForm.ccd.table_text
        mainForm.HomeControl.Cdn_calendar1.today = mainForm.cic.getTodayData(Today.Date)
        mainForm.HomeControl.Cdn_calendar1.ButtonForeColor = Color.Black
        mainForm.HomeControl.Cdn_calendar1.sunday_color = mainForm.ccd.table_text_sunday
        mainForm.HomeControl.Cdn_calendar1.saturday_color = mainForm.ccd.table_text_saturday
        mainForm.HomeControl.Cdn_calendar1.disable_color = mainForm.ccd.table_text_disable

        ' The main progress bar and cdnspl's ProgressBar1 always advance together; this sub steps
        ' them in four places.
        mainForm.progressBar.PerformStep()
        mainForm.cdnspl.ProgressBar1.PerformStep()
        mainForm.HomeControl.hello_label.ForeColor = Color.Black
        mainForm.cic.setStartMonth()


        mainForm.status_bar.Text = "カレンダー更新完了"
        Application.DoEvents()


        mainForm.HomeControl.lb_total_graph.ForeColor = Color.Orange
        Application.DoEvents()

        '更新完
        'グラフ
        Dim total_start_money As Integer = 0

        '開始残高設定
        sqlStr = "select IIf(IsNull(sum(in_out_money)),0,sum(in_out_money)) from 収支 where input_date < DateAdd('m',-8,Date()) and account_name <> ''"

        ' The opening balance is the sum of every movement dated before eight months ago. Rows
        ' with an empty account_name are left out. IIf/IsNull turns an empty result into 0, so
        ' get_value still receives a number.
        total_start_money = mainForm.cdc.get_value(sqlStr)

        '月別収支集計
        sqlStr = "select year(input_date),month(input_date),sum(in_out_money) " _
        + "from 収支 where input_date >= DateAdd('m',-8,Date()) and input_date < date() + 1 and account_name <> '' group by year(input_date),month(input_date)"

        ' Returns year, month and net sum per month, from eight months ago up to the end of today.
        ' Using date() + 1 keeps all of today's entries and drops later ones.
        mainForm.ds = mainForm.cdc.fill_dataset(sqlStr)

        '口座開始金額集計
        mainForm.account_initial_money_total = 0
        ' The accounts' starting balances are added to every graph point, so each point shows
        ' money held rather than only net movement.
        For i = 0 To mainForm.account_list.Count - 1
            mainForm.account_initial_money_total += mainForm.account_list.Item(i).account_initial
        Next

        Dim money_total As Integer = 0
        money_total = total_start_money

        mainForm.line_graph_list = New List(Of cdn_draw_line_graph.line_p)

        ' Each month's net amount is added to a running total. For example, an opening of 10000,
        ' monthly nets of +2000 and -500, and initial balances of 50000 give points of 62000 and
        ' 61500.
        For i = 0 To mainForm.ds.Tables(0).Rows.Count - 1
            money_total += mainForm.ds.Tables(0).Rows(i).Item(2)
            Dim lp As New cdn_draw_line_graph.line_p
            lp.total = money_total + mainForm.account_initial_money_total
            ' The label is built as year, "/", month, with no zero padding on the month.
            lp.date_str = mainForm.ds.Tables(0).Rows(i).Item(0) & "/" & mainForm.ds.Tables(0).Rows(i).Item(1)
            mainForm.line_graph_list.Add(lp)
        Next

        mainForm.cdlg.draw_line_graph(mainForm.line_graph_list, 15)
        mainForm.HomeControl.lb_total_graph.ForeColor = Color.Black
        Application.DoEvents()


        mainForm.status_bar.Text = "収支一覧更新中"
        '更新完
        mainForm.HomeControl.lb_input_index.ForeColor = Color.Orange

        Application.DoEvents()
        '入出力一覧
        mainForm.HomeControl.set_home_inout_grid()
        mainForm.progressBar.PerformStep()
        mainForm.cdnspl.ProgressBar1.PerformStep()
        mainForm.HomeControl.lb_input_index.ForeColor = Color.Black
        mainForm.cic.setStartMonth()

        mainForm.status_bar.Text = "収支一覧更新完了"
        Application.DoEvents()

        mainForm.bar_graph_list = New List(Of cdn_draw_bar_graph.bar_p)

        ' Expense categories for the current month: only negative amounts in the 支出 division
        ' count. Ascending order puts the largest spending first, because the sums are negative.
        sqlStr = "select category_name,sum(in_out_money),category_division from 収支 where in_out_money < 0 and " _
            + "category_division = '支出' and input_date >= #" + mainForm.monthStartDay _
            + "# AND input_date < date() + 1 group by category_name,category_division order by sum(in_out_money) asc"

        mainForm.ds = mainForm.cdc.fill_dataset(sqlStr)

        For i = 0 To mainForm.ds.Tables(0).Rows.Count - 1
            Dim bp As New cdn_draw_bar_graph.bar_p
            bp.name_str = mainForm.ds.Tables(0).Rows(i).Item(0)
            ' The sign is flipped so expense bars are positive; a sum of -30000 becomes 30000.
            bp.total = mainForm.ds.Tables(0).Rows(i).Item(1) * -1
            bp.division = mainForm.ds.Tables(0).Rows(i).Item(2)
            mainForm.bar_graph_list.Add(bp)
        Next

        '更新完
        'グラフ

        sqlStr = "select category_name,sum(in_out_money),category_division from 収支 where in_out_money > 0 and " _
            + "category_division = '収入' and input_date >= #" + mainForm.monthStartDay _
            + "# AND input_date < date() + 1 group by category_name,category_division order by sum(in_out_money) desc"

        mainForm.ds = mainForm.cdc.fill_dataset(sqlStr)

        ' Income rows are added after the expense rows in the same list, largest first, keeping
        ' their positive sign. draw_bar_graph therefore receives expenses followed by incomes.
        For i = 0 To mainForm.ds.Tables(0).Rows.Count - 1
            Dim bp As New cdn_draw_bar_graph.bar_p
            bp.name_str = mainForm.ds.Tables(0).Rows(i).Item(0)
            bp.total = mainForm.ds.Tables(0).Rows(i).Item(1)
            bp.division = mainForm.ds.Tables(0).Rows(i).Item(2)
            mainForm.bar_graph_list.Add(bp)
        Next

        mainForm.cdbg.draw_bar_graph(mainForm.bar_graph_list)

        '更新完
        '口座一覧
        mainForm.status_bar.Text = "口座一覧更新中"
        mainForm.HomeControl.lb_account.ForeColor = Color.Orange
        Application.DoEvents()
        ' The account list is reloaded before the grid is built from it.
        mainForm.cic.set_account_list()
        mainForm.dc.set_account_grid(mainForm.account_list, mainForm.HomeControl.dg_account)
        mainForm.dc.dg_design_account()
        mainForm.HomeControl.lb_account.ForeColor = Color.Black
        mainForm.status_bar.Text = "口座一覧更新完了"
        Application.DoEvents()

        '概要
        mainForm.progressBar.PerformStep()
        mainForm.cdnspl.ProgressBar1.PerformStep()

        mainForm.status_bar.Text = "概要更新中"
        Application.DoEvents()
        mainForm.HomeControl.lb_summary.ForeColor = Color.Orange
        Application.DoEvents()

        ' Title and value labels take the theme's table colours. Income and expense values get
        ' their own colours, and the future-period labels use the disabled colour.
        mainForm.HomeControl.pl_summary.BackColor = mainForm.ccd.table_row
        mainForm.HomeControl.lb_in_title.ForeColor = mainForm.ccd.table_text
        mainForm.HomeControl.lb_out_title.ForeColor = mainForm.ccd.table_text
        mainForm.HomeControl.lb_inout_title.ForeColor = mainForm.ccd.table_text
        mainForm.HomeControl.lb_yosan_title.ForeColor = mainForm.ccd.table_text
        mainForm.HomeControl.lb_total_title.ForeColor = mainForm.ccd.table_text
        mainForm.HomeControl.lb_in.ForeColor = mainForm.ccd.table_text_in
        mainForm.HomeControl.lb_out.ForeColor = mainForm.ccd.table_text_out
        mainForm.HomeControl.lb_inout.ForeColor = mainForm.ccd.table_text
        mainForm.HomeControl.lb_yosan.ForeColor = mainForm.ccd.table_text
        mainForm.HomeControl.lb_total.ForeColor = mainForm.ccd.table_text

        mainForm.HomeControl.lb_in_future.ForeColor = mainForm.ccd.table_text_disable
        mainForm.HomeControl.lb_out_future.ForeColor = mainForm.ccd.table_text_disable
        mainForm.HomeControl.lb_inout_future.ForeColor = mainForm.ccd.table_text_disable
        mainForm.HomeControl.lb_yosan_future.ForeColor = mainForm.ccd.table_text_disable
        mainForm.HomeControl.lb_total_future.ForeColor = mainForm.ccd.table_text_disable

        ' Uses the month bounds stored by set_home_tab_basic_info.
        mainForm.cic.setTotal(mainForm.monthStartDay, mainForm.monthEndDay)

        mainForm.HomeControl.lb_summary.ForeColor = Color.Black

        mainForm.status_bar.Text = "概要更新完了"
        Application.DoEvents()

        mainForm.progressBar.PerformStep()
        mainForm.cdnspl.ProgressBar1.PerformStep()
    End Sub

    ''' <summary>
    ''' As the code's own note says, SelectedIndex only shows the item text once the combo has been
    ''' filled. Setting index 0 on an empty combo throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub set_input_tab()

        'ポイント
        'コンボセレクトアイテムはが全部入った後に、インデクスで指定する
        'そうしないとアイテムテキストは反映されない

        mainForm.cct.setCategoryCombo(mainForm.InputControl.cb_category)
        mainForm.cct.setAccountCombo(mainForm.InputControl.cb_account)

        mainForm.InputControl.cb_category.SelectedIndex = 0
        mainForm.InputControl.cb_account.SelectedIndex = 0

        mainForm.cb.setComboKeywordInput()

        mainForm.InputControl.refresh_input_grid()

    End Sub

    ''' <summary>
    ''' The search tab loads its keyword combo and gives both result grids the theme background.
    ''' </summary>
    Public Sub set_search_tab()
        '更新完
        '検索工程
        mainForm.cb.setComboKeywordSearch()

        mainForm.SearchControl.dgSearchIndex.BackgroundColor = mainForm.ccd.table_background
        mainForm.SearchControl.dgSearchSum.BackgroundColor = mainForm.ccd.table_background

    End Sub

    ''' <summary>
    ''' The budget grid is refreshed before its design and colours are applied. The view combo
    ''' starts at its first entry, and the set button starts disabled.
    ''' </summary>
    Public Sub set_yosan_tab()
        '更新完
        '予算
        mainForm.YosanControl.refresh_yosan_grid()
        mainForm.dc.dg_design_yosan_a()
        mainForm.cct.setYosanCategoryCombo(mainForm.YosanControl.cb_yosan_cat)
        mainForm.YosanControl.cb_yosan_view.SelectedIndex = 0
        mainForm.YosanControl.bt_yosan_set.Enabled = False
        mainForm.dc.dg_yosan_color()

    End Sub

    ''' <summary>
    ''' The memo directory is checked before the keyword combo is loaded. ComboBox1 needs at least
    ''' one item for index 0 to be valid.
    ''' </summary>
    Public Sub set_memo_tab()
        mainForm.MemoControl.is_exixts_memodir()
        mainForm.cb.setComboKeywordMemo()
        mainForm.MemoControl.ComboBox1.SelectedIndex = 0
        mainForm.MemoControl.tx_memo_area.BackColor = mainForm.ccd.table_background
        mainForm.MemoControl.tx_memo_area.ForeColor = mainForm.ccd.table_text

    End Sub

End Class
