''' <summary>
''' Drives the home tab of a household account book: setHomeTab stores the current month's start and
''' end on mainForm, then fills the month's income and expense grid and the account grid and greets
''' the user by the hour. The edit buttons each open a modal dialog and, once it closes, reload
''' mainForm's shared lists and rebuild the grids and tabs that use them, stepping mainForm's
''' progress bar and status text. A calendar selection runs cal_select, which queries the 収支 table
''' for the chosen dates, builds a running-balance line graph and category bar graphs, and relists
''' that range in dg_inout. State is shared mostly through mainForm fields (monthStartDay,
''' monthEndDay, account_list, ds, sqlStr, the graph lists), so setHomeTab must set the month bounds
''' before set_home_inout_grid reads them.
''' </summary>
Public Class HomeControl
    ''' <summary>
    ''' i is a class-level loop counter reused by setCalendarGrid and cal_select, so those loops
    ''' share one variable.
    ''' </summary>
    Dim i, j As Integer
    ''' <summary>
    ''' Holds the calendar DataSet built by setCalendarGrid; cal_select later replaces it with
    ''' category query results, and refreshDgDashAccount disposes it.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' Set to the load time and used to pick the month the calendar table is built for.
    ''' </summary>
    Dim showDate As Date
    ''' <summary>
    ''' SQL text built by cal_select; set_home_inout_grid declares its own local of the same name
    ''' instead of using this field.
    ''' </summary>
    Dim sqlStr As String
    ''' <summary>
    ''' Order matters here: the month bounds are stored on mainForm before set_home_inout_grid runs,
    ''' because its query reads them, and the account list is reloaded before the account grid is
    ''' bound from it.
    ''' </summary>
    Public Sub setHomeTab()

        '初期設定

        mainForm.title_user = mainForm.cic.setUserName()
        '月初月末の更新
        Dim monthStartDay As String = Convert.ToDateTime(mainForm.cic.setStartMonth()).ToString()
        ' The start day goes through Convert.ToDateTime and back to a string, so it takes the
        ' current culture's full date-time form; the end day is kept as returned, and
        ' set_home_inout_grid appends " 23:59:59" to it so the whole last day is included.
        Dim monthEndDay As String = mainForm.cic.setEndMonth()
        mainForm.monthStartDay = monthStartDay
        mainForm.monthEndDay = monthEndDay

        'グリッドの設定
        set_home_inout_grid()
        ' set_home_inout_grid already applies this design once; it is applied again after the grid
        ' is filled.
        mainForm.dc.dg_design_home_inout()
        '口座情報
        mainForm.cic.set_account_list()
        ' set_account_list refreshes mainForm.account_list first, and set_account_grid then binds
        ' that list to dg_account.
        mainForm.dc.set_account_grid(mainForm.account_list, dg_account)
        mainForm.dc.dg_design_account()
        '今月の収支計

        mainForm.cic.setTotal(mainForm.monthStartDay, mainForm.monthEndDay)

        ' The window title combines the user name with the fixed application title.
        mainForm.Text = mainForm.title_user & "さんの家計簿 - シンプルな家計簿（仮）"

        'ラベルにログイン名を表示する
        Dim hour As Long = Date.Now.Hour
        ' Hours 5 to 11 give the morning greeting, 12 to 17 the afternoon one, and all other hours
        ' (18 to 23 and 0 to 4) the evening one; for example, at hour 4 the evening greeting is
        ' shown.
        If hour > 4 And hour < 12 Then
            hello_label.Text = mainForm.title_user & "さん おはよう！"
        ElseIf hour >= 12 And hour < 18 Then
            hello_label.Text = mainForm.title_user & "さん こんにちは！"
        Else
            hello_label.Text = mainForm.title_user & "さん こんばんは！"

        End If

    End Sub

    ''' <summary>
    ''' Opens the account editor modally; after it closes, the account list, account grid, month
    ''' grid, totals, input tab grid and input account combo are rebuilt so every view reflects the
    ''' edited accounts.
    ''' </summary>
    Private Sub home_account_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles home_account_edit.Click

        '実行中バナーの表示
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()

        'プログレスバーの表示
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100
        ' With 3 accounts, count is 9 and Step is 100 / 13 ≈ 7.69, rounded to 8 when stored in the
        ' integer Step; only three steps are performed before the bar is hidden.
        Dim count As Integer = mainForm.account_list.Count + 6
        mainForm.progressBar.Step = 100 / (4 + count)


        Dim FormInstance1 As account_add
        FormInstance1 = New account_add
        ' ShowDialog blocks until the dialog closes, so every refresh below sees the saved
        ' changes.
        FormInstance1.ShowDialog()
        mainForm.cic.set_account_list()
        mainForm.dc.set_account_grid(mainForm.account_list, dg_account)
        mainForm.progressBar.PerformStep()

        mainForm.HomeControl.set_home_inout_grid()
        mainForm.progressBar.PerformStep()

        mainForm.cic.setTotal(mainForm.monthStartDay, mainForm.monthEndDay)
        ' The input tab's grid and account combo are refreshed too, since they depend on the same
        ' account list.
        mainForm.InputControl.refresh_input_grid()
        mainForm.cct.setAccountCombo(mainForm.InputControl.cb_account)


        mainForm.progressBar.PerformStep()

        'プログレスバーを隠す
        mainForm.progressBar.Visible = False
        '実行完了
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the category editor modally, then reloads mainForm's category list and rebuilds the
    ''' input tab and the set_yosan_tab view, which depend on it; with Step 33, three steps bring
    ''' the bar to 99.
    ''' </summary>
    Private Sub home_category_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles home_category_edit.Click
        '実行中バナーの表示
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()


        'プログレスバーの表示
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100

        'プログレスバーの設定
        mainForm.progressBar.Step = 33


        Dim FormInstance2 As category_detail_edit
        FormInstance2 = New category_detail_edit
        FormInstance2.ShowDialog()
        mainForm.progressBar.PerformStep()

        mainForm.progressBar.PerformStep()


        ' The category list must be reloaded before the two tabs are rebuilt so they read the new
        ' categories.
        mainForm.cic.set_category_list()
        mainForm.InputControl.setInputTab()
        mainForm.cst.set_yosan_tab()

        mainForm.progressBar.PerformStep()

        'プログレスバーを隠す
        mainForm.progressBar.Visible = False
        '実行完了
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the table color setting dialog; the Try keeps a failure in the dialog from skipping
    ''' the cleanup below, so the progress bar is still hidden and the status still reaches 完了.
    ''' </summary>
    Private Sub home_user_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles home_user_edit.Click
        '実行中バナーの表示
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()


        'プログレスバーの表示
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100

        'プログレスバーの設定
        mainForm.progressBar.Step = 33

        Try
            Dim FormInstance2 As color_setting
            FormInstance2 = New color_setting
            FormInstance2.ShowDialog()
        Catch ex As Exception
            ' The error text is shown to the user and processing continues.
            MsgBox("表の配色の設定時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message())
        End Try


        mainForm.progressBar.PerformStep()

        'プログレスバーを隠す
        mainForm.progressBar.Visible = False
        '実行完了
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True
    End Sub


    ''' <summary>
    ''' Rebuilds the home tab through mainForm.cst.set_home_tab, rebinds the account grid and resets
    ''' the calendar's today value, keeping the refresh button disabled while this runs.
    ''' </summary>
    Private Sub home_refresh_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles home_refresh.Click
        home_refresh.Enabled = False
        '実行中バナーの表示
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()

        'プログレスバーの表示
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100
        Dim count As Integer = mainForm.account_list.Count + 4
        ' count is the account total plus 4, so Step is 100 / (8 + accounts); with 2 accounts that
        ' is 100 / 10 = 10.
        mainForm.progressBar.Step = 100 / (4 + count)
        mainForm.progressBar.PerformStep()

        mainForm.status_bar.Text = "ホームタブ更新"
        mainForm.cst.set_home_tab()

        mainForm.progressBar.PerformStep()

        'プログレスバーを隠す
        mainForm.progressBar.Visible = False

        mainForm.dc.set_account_grid(mainForm.account_list, dg_account)


        mainForm.progressBar.PerformStep()

        ' The calendar's today value is reloaded from cic.getTodayData for the current date.
        Cdn_calendar1.today = mainForm.cic.getTodayData(Today.Date)
        mainForm.HomeControl.home_account_edit.Enabled = False
        mainForm.HomeControl.home_category_edit.Enabled = False
        mainForm.HomeControl.home_user_edit.Enabled = False
        mainForm.HomeControl.home_account_edit.Enabled = True
        mainForm.HomeControl.home_category_edit.Enabled = True
        mainForm.HomeControl.home_user_edit.Enabled = True

        '実行完了
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True
        home_refresh.Enabled = True
    End Sub

    ''' <summary>
    ''' Sorting reorders the rows, so the row colors and the Sunday and Saturday highlighting are
    ''' reapplied afterwards.
    ''' </summary>
    Private Sub dg_in_out_index_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg_inout.Sorted
        mainForm.dc.dg_dash_inout_color()
        mainForm.dc.dg_sunday_saturday(dg_inout)
    End Sub

    'グリッドの更新用
    Sub set_home_inout_grid()
        ' Lists the current month's 収入, 支出 and 口座間移動 rows newest first, with id as the
        ' tie-breaker; the dates are wrapped in # as Access SQL date literals, and the end bound
        ' carries 23:59:59 so entries made during the last day are kept.
        Dim sqlStr As String
        sqlStr = "SELECT mid(input_date,1,10),category_name,detail_name,account_name,in_out_money,comment_area" &
                " FROM 収支" &
                " WHERE (category_division = '収入' or category_division = '支出' or category_division = '口座間移動') and input_date >= #" & mainForm.monthStartDay & "# AND input_date <= #" & mainForm.monthEndDay & " 23:59:59#" &
              " and category_division <> '予算' ORDER BY input_date DESC,id DESC"
        ' The columns are cleared so set_datagrid rebuilds them from this query instead of mixing
        ' them with the old set.
        mainForm.HomeControl.dg_inout.Columns.Clear()
        mainForm.dc.set_datagrid(sqlStr, dg_inout)
        Debug.WriteLine(mainForm.HomeControl.dg_inout.Columns.Count)
        mainForm.dc.dg_design_home_inout()

    End Sub


    ''' <summary>
    ''' Rebinds dg_account from mainForm.account_list, then disposes the DataSet held in ds.
    ''' </summary>
    Public Sub refreshDgDashAccount()
        mainForm.dc.set_account_grid(mainForm.account_list, dg_account)
        ds.Dispose()
    End Sub


    ''' <summary>
    ''' The calendar table is built for the month containing the load time.
    ''' </summary>
    Private Sub HomeControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        showDate = Now()
        setCalendarGrid(showDate)
    End Sub

    ''' <summary>
    ''' Builds a seven-column Sunday-to-Saturday table with six rows: the first row holds the end of
    ''' the previous month up to the first Saturday, and five more rows continue the count, moving
    ''' on into the next month.
    ''' </summary>
    Private Sub setCalendarGrid(ByVal targetDate As DateTime)

        Dim dtStart As Date
        ds = New DataSet
        Dim table As DataTable
        table = New DataTable("calTable")

        table.Columns.Add(New DataColumn("日", GetType(String)))
        table.Columns.Add(New DataColumn("月", GetType(String)))
        table.Columns.Add(New DataColumn("火", GetType(String)))
        table.Columns.Add(New DataColumn("水", GetType(String)))
        table.Columns.Add(New DataColumn("木", GetType(String)))
        table.Columns.Add(New DataColumn("金", GetType(String)))
        table.Columns.Add(New DataColumn("土", GetType(String)))

        Dim pre As Integer
        Dim dateNum As Integer
        Dim preNum As Integer
        Dim k As Integer

        '月日数
        dateNum = Date.DaysInMonth(targetDate.Year, targetDate.Month)

        '初日の日付
        dtStart = New Date(targetDate.Year, targetDate.Month, 1)


        ' With Sunday as the first day, Weekday returns 1 for Sunday through 7 for Saturday, and
        ' that number selects one of the first-row layouts below.
        preNum = Weekday(dtStart, FirstDayOfWeek.Sunday)
        '列設定
        k = 0

        ' pre is the length of the previous month, so January reaches back to December of the year
        ' before.
        If (targetDate.Month = 1) Then
            pre = Date.DaysInMonth(targetDate.Year - 1, 12)
        Else
            pre = Date.DaysInMonth(targetDate.Year, targetDate.Month - 1)
        End If

        '初日の曜日の特定
        'ラベル追加
        If (preNum = 1) Then
            '日曜はじまり
            Dim row1 As DataRow = table.NewRow
            row1("日") = "1"
            row1("月") = "2"
            row1("火") = "3"
            row1("水") = "4"
            row1("木") = "5"
            row1("金") = "6"
            row1("土") = "7"
            table.Rows.Add(row1)
        ElseIf (preNum = 2) Then
            '月曜はじまり
            Dim row2 As DataRow = table.NewRow
            row2("日") = pre.ToString
            row2("月") = "1"
            row2("火") = "2"
            row2("水") = "3"
            row2("木") = "4"
            row2("金") = "5"
            row2("土") = "6"
            table.Rows.Add(row2)
        ElseIf preNum = 3 Then
            '火曜はじまり
            Dim row3 As DataRow = table.NewRow
            row3("日") = (pre - 1).ToString
            row3("月") = pre.ToString
            row3("火") = "1"
            row3("水") = "2"
            row3("木") = "3"
            row3("金") = "4"
            row3("土") = "5"
            table.Rows.Add(row3)
        ElseIf preNum = 4 Then
            '水曜はじまり
            Dim row4 As DataRow = table.NewRow
            ' Cells before the 1st count down from pre; for a month starting on Wednesday after a
            ' 30-day month, the row reads 28, 29, 30, 1, 2, 3, 4.
            row4("日") = (pre - 2).ToString
            row4("月") = (pre - 1).ToString
            row4("火") = pre.ToString
            row4("水") = "1"
            row4("木") = "2"
            row4("金") = "3"
            row4("土") = "4"
            table.Rows.Add(row4)
        ElseIf preNum = 5 Then
            '木曜はじまり
            Dim row5 As DataRow = table.NewRow
            row5("日") = (pre - 3).ToString
            row5("月") = (pre - 2).ToString
            row5("火") = (pre - 1).ToString
            row5("水") = pre.ToString
            row5("木") = "1"
            row5("金") = "2"
            row5("土") = "3"
            table.Rows.Add(row5)
        ElseIf preNum = 6 Then
            '金曜はじまり
            Dim row6 As DataRow = table.NewRow
            row6("日") = (pre - 4).ToString
            row6("月") = (pre - 3).ToString
            row6("火") = (pre - 2).ToString
            row6("水") = (pre - 1).ToString
            row6("木") = pre.ToString
            row6("金") = "1"
            row6("土") = "2"
            table.Rows.Add(row6)
        Else
            '土曜はじまり
            Dim row7 As DataRow = table.NewRow
            row7("日") = (pre - 5).ToString
            row7("月") = (pre - 4).ToString
            row7("火") = (pre - 3).ToString
            row7("水") = (pre - 2).ToString
            row7("木") = (pre - 1).ToString
            row7("金") = pre.ToString
            row7("土") = "1"
            table.Rows.Add(row7)
        End If

        ' The Saturday value of the first row is the base for the next row; each later row adds 1
        ' to 7 to it.
        Dim sHeader As String = table.Rows(0).Item(6).ToString

        'その他の曜日設定

        For i = 0 To 4
            Dim row As DataRow = table.NewRow


            ' A cell gets base + offset while that fits in the month; otherwise k counts the next
            ' month's days from 1. In a 30-day month with base 28, the row reads 29, 30, 1, 2, 3,
            ' 4, 5, and the following row, with base 35, continues 6 to 12 from k.
            If Convert.ToInt16(sHeader) + 1 <= dateNum Then
                row("日") = (Convert.ToInt16(sHeader) + 1).ToString
            Else
                row("日") = (k + 1).ToString
                k = k + 1
            End If
            If Convert.ToInt16(sHeader) + 2 <= dateNum Then
                row("月") = (Convert.ToInt16(sHeader) + 2).ToString
            Else
                row("月") = (k + 1).ToString
                k = k + 1
            End If
            If Convert.ToInt16(sHeader) + 3 <= dateNum Then
                row("火") = (Convert.ToInt16(sHeader) + 3).ToString
            Else
                row("火") = (k + 1).ToString
                k = k + 1
            End If
            If Convert.ToInt16(sHeader) + 4 <= dateNum Then
                row("水") = (Convert.ToInt16(sHeader) + 4).ToString
            Else
                row("水") = (k + 1).ToString
                k = k + 1
            End If
            If Convert.ToInt16(sHeader) + 5 <= dateNum Then
                row("木") = (Convert.ToInt16(sHeader) + 5).ToString
            Else
                row("木") = (k + 1).ToString
                k = k + 1
            End If
            If Convert.ToInt16(sHeader) + 6 <= dateNum Then
                row("金") = (Convert.ToInt16(sHeader) + 6).ToString
            Else
                row("金") = (k + 1).ToString
                k = k + 1
            End If
            If Convert.ToInt16(sHeader) + 7 <= dateNum Then
                row("土") = (Convert.ToInt16(sHeader) + 7).ToString
            Else
                row("土") = (k + 1).ToString
                k = k + 1
            End If

            table.Rows.Add(row)
            ' The base moves on by 7, so each row starts one week after the row before.
            sHeader = (Convert.ToInt16(sHeader) + 7).ToString

        Next
        ds.Tables.Add(table)
    End Sub

    Private Sub Cdn_calendar1_SelectionDateChange(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        ' Forwards to cal_select, the same work as the handler wired to the calendar event.
        cal_select()
    End Sub

    ''' <summary>
    ''' Does nothing unless the calendar has a selection; otherwise it redraws both graphs and
    ''' relists dg_inout for the selected range, with any failure shown in a message box, and the
    ''' progress bar and status are finished either way.
    ''' </summary>
    Private Sub cal_select()

        Dim count As Integer = Convert.ToInt32(Cdn_calendar1.SelectionCount())

        If count > 0 Then
            '実行中バナーの表示
            mainForm.status_bar.Text = "処理中"
            mainForm.StatusStrip1.Update()


            'プログレスバーの表示
            mainForm.progressBar.Value = 0
            mainForm.progressBar.Visible = True
            mainForm.progressBar.Maximum = 100

            'プログレスバーの設定
            mainForm.progressBar.Step = 33

            Try

                ' Only the first 10 characters of each selection bound are kept, the date part of
                ' a yyyy/MM/dd-style date-time string.
                Dim start_date As String = Cdn_calendar1.SelectionStart().ToString().Substring(0, 10)
                Dim end_date As String = Cdn_calendar1.SelectionEnd().ToString().Substring(0, 10)

                Dim initial_balance_total As Integer = 0

                '引数の開始日の前日までの収支を計算する
                sqlStr = "select IIf(IsNull(sum(in_out_money)),0,sum(in_out_money)) from 収支 where (category_division = '支出' or category_division = '収入') and mid(input_date,1,10) < #" & Convert.ToDateTime(start_date) & "#"


                ' The opening balance is the sum of all income and expense rows dated before the
                ' start day; IIf with IsNull turns an empty sum into 0.
                initial_balance_total = mainForm.cdc.get_value(sqlStr)

                ' The bounds start day minus one and end day plus one, both exclusive, make the
                ' range include both selected days; rows are summed per day, and rows with an
                ' empty account_name are left out.
                sqlStr = "select year(input_date),month(input_date),day(input_date),sum(in_out_money) from 収支 where (category_division = '支出' or category_division = '収入') and mid(input_date,1,10) > #" & Convert.ToDateTime(start_date).AddDays(-1) & "# and mid(input_date,1,10) < #" & Convert.ToDateTime(end_date).AddDays(1) & "# and account_name <> '' group by year(input_date),month(input_date),day(input_date)"
                mainForm.ds = mainForm.cdc.fill_dataset(sqlStr)
                ' The total is reset before summing each account's initial amount, so repeated
                ' selections do not add up.
                mainForm.account_initial_money_total = 0

                For i = 0 To mainForm.account_list.Count - 1
                    mainForm.account_initial_money_total += mainForm.account_list(i).account_initial

                Next i


                Dim total_balance As Integer = 0
                '計算する日付設定の設定
                total_balance = initial_balance_total

                '主力部分
                mainForm.line_graph_list = New List(Of cdn_draw_line_graph.line_p)

                ' Each day's sum is added to the running balance, and the plotted value adds the
                ' accounts' initial money; for example, an opening balance of -2000, initial money
                ' of 50000 and day sums of +3000 and -500 give points 51000 and 50500.
                For i = 0 To mainForm.ds.Tables(0).Rows.Count - 1
                    total_balance = total_balance + CInt(mainForm.ds.Tables(0).Rows(i)(3))
                    Dim line_buff As New cdn_draw_line_graph.line_p
                    line_buff.total = total_balance + mainForm.account_initial_money_total
                    ' The label joins the year, month and day numbers with slashes, as the query
                    ' returns them.
                    line_buff.date_str = mainForm.ds.Tables(0).Rows(i)(0) & "/" & mainForm.ds.Tables(0).Rows(i)(1) & "/" & mainForm.ds.Tables(0).Rows(i)(2)
                    mainForm.line_graph_list.Add(line_buff)


                Next i

                mainForm.cdlg.draw_line_graph(mainForm.line_graph_list, 25)

                mainForm.progressBar.PerformStep()

                mainForm.HomeControl.dg_inout.Columns.Clear()
                ' This query is stored on mainForm.sqlStr so it can be reused below as a subquery
                ' for the total; its rows, including 口座間移動, are listed oldest first.
                mainForm.sqlStr = "SELECT mid(input_date,1,10),category_name,detail_name,account_name,in_out_money,comment_area" &
                                " FROM 収支" &
                                " WHERE mid(input_date,1,10) > #" & Convert.ToDateTime(start_date).AddDays(-1) & "# and mid(input_date,1,10) < #" & Convert.ToDateTime(end_date).AddDays(1) & "# and (category_division = '収入' or category_division = '支出' or category_division = '口座間移動')" &
                                " ORDER BY input_date asc"

                mainForm.dc.set_datagrid(mainForm.sqlStr, dg_inout)


                ' The total sums in_out_money over exactly the rows shown in dg_inout.
                sqlStr = "select sum(in_out_money) from ( " & mainForm.sqlStr & " ) "


                Dim total As String = mainForm.cdc.get_value(sqlStr)
                mainForm.cdc.get_value(sqlStr)
                ' An empty result is shown as 0 in the label.
                If String.IsNullOrEmpty(total) Then
                    total = "0"

                End If
                mainForm.dc.dg_design_home_inout()
                mainForm.progressBar.PerformStep()

                ' The bar list is rebuilt each time, with expense categories first, largest
                ' spending first, then income categories, largest first.
                mainForm.bar_graph_list = New List(Of cdn_draw_bar_graph.bar_p)

                '----------------------------------------------'

                '支出部分
                sqlStr = "select category_name,sum(in_out_money),category_division from 収支 where in_out_money < 0 and category_division = '支出'" & " and mid(input_date,1,10) > #" & Convert.ToDateTime(start_date).AddDays(-1) & "# and mid(input_date,1,10) < #" & Convert.ToDateTime(end_date).AddDays(1) & "# group by category_name,category_division order by sum(in_out_money) asc"
                ds = mainForm.cdc.fill_dataset(sqlStr)
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    Dim bar_buff As New cdn_draw_bar_graph.bar_p
                    bar_buff.name_str = ds.Tables(0).Rows(i)(0)
                    ' Expense sums are negative, so they are negated for the bar height; a
                    ' category total of -12000 becomes 12000.
                    bar_buff.total = ds.Tables(0).Rows(i)(1) * -1
                    bar_buff.division = ds.Tables(0).Rows(i)(2)


                    mainForm.bar_graph_list.Add(bar_buff)
                Next i
                '----------------------------------------------'

                '収入部分
                sqlStr = "select category_name,sum(in_out_money),category_division from 収支 where in_out_money > 0 and category_division = '収入' and mid(input_date,1,10) > #" & Convert.ToDateTime(start_date).AddDays(-1) & "# and mid(input_date,1,10) < #" & Convert.ToDateTime(end_date).AddDays(1) & "# group by category_name,category_division order by sum(in_out_money) desc"
                ds = mainForm.cdc.fill_dataset(sqlStr)
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    Dim bar_buff As New cdn_draw_bar_graph.bar_p
                    bar_buff.name_str = ds.Tables(0).Rows(i)(0)
                    bar_buff.total = ds.Tables(0).Rows(i)(1)
                    bar_buff.division = ds.Tables(0).Rows(i)(2)

                    mainForm.bar_graph_list.Add(bar_buff)
                Next i
                '----------------------------------------------'

                mainForm.cdbg.draw_bar_graph(mainForm.bar_graph_list)


                ' The label shows the range, the number of rows in dg_inout and the range total in
                ' yen.
                lb_input_index.Text = start_date & "～" & end_date & "（件数：" & dg_inout.Rows.Count() & "件、収支合計：" & total & "円）"

            Catch ex As Exception
                MsgBox("カレンダーの日付変更時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message())

            End Try

            ' This runs after the Try as well, so the progress bar is hidden even when the queries
            ' fail.
            mainForm.progressBar.PerformStep()

            'プログレスバーを隠す
            mainForm.progressBar.Visible = False
            '実行完了
            mainForm.status_bar.Text = "完了"
            mainForm.Timer1.Enabled = True

        End If

    End Sub

    ' ---------------------------------------------------- '
    '各種ホバー方式ボタンの処理
    '----------------------------------------------------'
    Private Sub home_category_edit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles home_category_edit.MouseDown
        ' Each button swaps its background image: pressed on MouseDown, hover on MouseEnter, and
        ' back to normal on MouseUp and MouseLeave.
        home_category_edit.BackgroundImage = My.Resources.Resources.bt_st_on
    End Sub

    Private Sub home_category_edit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles home_category_edit.MouseUp
        home_category_edit.BackgroundImage = My.Resources.Resources.bt_st
    End Sub

    Private Sub home_account_edit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles home_account_edit.MouseEnter
        home_account_edit.BackgroundImage = My.Resources.Resources.bt_st_hover
    End Sub

    Private Sub home_account_edit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles home_account_edit.MouseLeave
        ' The account button returns to bt_st_new when the mouse leaves, while its MouseUp and the
        ' other buttons use bt_st.
        home_account_edit.BackgroundImage = My.Resources.Resources.bt_st_new
    End Sub

    Private Sub home_category_edit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles home_category_edit.MouseEnter
        home_category_edit.BackgroundImage = My.Resources.Resources.bt_st_hover
    End Sub

    Private Sub home_category_edit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles home_category_edit.MouseLeave
        home_category_edit.BackgroundImage = My.Resources.Resources.bt_st
    End Sub

    Private Sub home_account_edit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles home_account_edit.MouseDown
        home_account_edit.BackgroundImage = My.Resources.Resources.bt_st_on
    End Sub
    Private Sub home_account_edit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles home_account_edit.MouseUp
        home_account_edit.BackgroundImage = My.Resources.Resources.bt_st
    End Sub

    Private Sub home_user_edit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles home_user_edit.MouseDown
        home_user_edit.BackgroundImage = My.Resources.Resources.bt_st_on
    End Sub
    Private Sub home_user_edit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles home_user_edit.MouseUp
        home_user_edit.BackgroundImage = My.Resources.Resources.bt_st
    End Sub

    Private Sub home_user_edit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles home_user_edit.MouseEnter
        home_user_edit.BackgroundImage = My.Resources.Resources.bt_st_hover
    End Sub

    Private Sub home_user_edit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles home_user_edit.MouseLeave
        home_user_edit.BackgroundImage = My.Resources.Resources.bt_st
    End Sub

    'ホームタブに画像（パターン①）

    Private Sub home_refresh_edit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles home_refresh.MouseDown
        ' The refresh button follows the same pressed, hover and normal pattern with its own
        ' images.
        home_refresh.BackgroundImage = My.Resources.Resources.bt_refresh_on
    End Sub

    Private Sub home_refresh_edit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles home_refresh.MouseUp
        home_refresh.BackgroundImage = My.Resources.Resources.bt_refresh
    End Sub

    Private Sub home_refresh_edit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles home_refresh.MouseEnter
        home_refresh.BackgroundImage = My.Resources.Resources.bt_refresh_hover
    End Sub

    Private Sub home_refresh_edit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles home_refresh.MouseLeave
        home_refresh.BackgroundImage = My.Resources.Resources.bt_refresh
    End Sub

    'グリッド選択の消去

    Private Sub dgDashIndex_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg_inout.SelectionChanged
        ' The selection is cleared on every change, so these grids never show a highlighted cell.
        dg_inout.ClearSelection()
    End Sub
    Private Sub dgDashAccount_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg_account.SelectionChanged
        dg_account.ClearSelection()
    End Sub

    Private Sub Cdn_calendar1_SelectionDateChange_1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Cdn_calendar1.SelectionDateChange
        ' Each selection change on the calendar recomputes the graphs and the list through
        ' cal_select.
        cal_select()
    End Sub

    Private Sub bt_info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_info.Click
        ' The summary dialog gets copies of the tab's summary label texts, the current and the
        ' future values.
        Dim summary_info1 As New summary_info
        With summary_info1
            .lb_in.Text = lb_in.Text
            .lb_in_future.Text = lb_in_future.Text
            .lb_out.Text = lb_out.Text
            .lb_out_future.Text = lb_out_future.Text
            .lb_inout.Text = lb_inout.Text
            .lb_inout_future.Text = lb_inout_future.Text
            ' ARGB 255, 255, 0, 0 is opaque red, so a red label is shown red in the dialog; any
            ' other color is not copied.
            If lb_inout.ForeColor.ToArgb = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)).ToArgb Then
                .lb_inout.ForeColor = Color.Red
            End If
            .lb_yosan.Text = lb_yosan.Text
            .lb_yosan_future.Text = lb_yosan_future.Text
            If lb_yosan.ForeColor.ToArgb = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)).ToArgb Then
                .lb_yosan.ForeColor = Color.Red
            End If

            .lb_total.Text = lb_total.Text
            .lb_total_future.Text = lb_total_future.Text
            If lb_total.ForeColor.ToArgb = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)).ToArgb Then
                .lb_total.ForeColor = Color.Red
            End If
            ' The dialog is modal, so this handler waits here until it is closed.
            .ShowDialog()
            bt_info.Enabled = False
            bt_info.Enabled = True
        End With
    End Sub
End Class
