' Loads startup settings from the database through mainForm.cdc and writes them into mainForm's
' shared lists and home-screen labels, using Access-style SQL (#…# date literals, IIF, date()).
' set_category_list and set_account_list rebuild mainForm.category_list and mainForm.account_list.
' The account pass also stores each account's balance up to today and up to mainForm.monthEndDay,
' so that value must be set before it runs. setStartMonth and setEndMonth work out the current
' budgeting period from the start_month day in ユーザ設定. setTotal takes those period bounds and
' totals income, expenditure, remaining budget and account balances for the labels; it reads
' account_list, so set_account_list must run first. The remaining functions format dates with a
' Japanese era year and a weekday.
Imports System.Globalization
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

''' <summary>
''' データベースから初期設定値の読み込み、取得を行う
''' </summary>
''' <remarks></remarks>
Public Class cdn_initial_class

    'データアダプタ
    Private da As OleDbDataAdapter
    'データセット
    Private ds As DataSet
    'データアクセスクラス
    Private ces As cdn_exec_sql
    'SQL文字列
    Private sqlstr As String
    '汎用カウンタ
    Private i, j, g As Integer

    'コンストラクト
    Public Sub New()
        ces = New cdn_exec_sql()
    End Sub

    ''' <summary>
    ''' 費目設定テーブルから費目のリストを作成する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub set_category_list()

        ' A new list is assigned rather than the old one cleared, so any reference to the previous
        ' list held elsewhere keeps its old entries.
        mainForm.category_list = New List(Of cdn_category)

        ' Sorting by name and then by division fixes the list order, with entries that share a
        ' name kept next to each other.
        sqlstr = "SELECT category_name,category_division FROM 費目設定テーブル ORDER BY category_name,category_division ASC"

        '費目設定テーブルを読み込む
        ds = mainForm.cdc.fill_dataset(sqlstr)

        Dim nm As String
        Dim nm1 As String
        Dim wkcategory As cdn_category
        '読み込んだ行数分ループする
        For i = 0 To ds.Tables(0).Rows.Count - 1
            '費目名と区分を取得
            nm = ds.Tables(0).Rows(i).Item(0).ToString
            ' Column 0 is the name and column 1 the division; ToString turns a DBNull cell into an
            ' empty string instead of failing.
            nm1 = ds.Tables(0).Rows(i).Item(1).ToString
            wkcategory = New cdn_category(nm, nm1)
            '費目リストに追加
            mainForm.category_list.Add(wkcategory)

        Next

    End Sub
    ''' <summary>
    ''' 口座テーブルより口座情報をAccountリストに読込む(20191209)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub set_account_list()
        ' The list is replaced first, so an empty 口座 table leaves an empty list and the two
        ' balance loops below do nothing.
        mainForm.account_list = New List(Of cdn_account)
        sqlstr = "select account_name,account_category,initial_money FROM 口座 order by account_name"
        Dim nm As String
        Dim cg As String
        Dim im As Integer
        Dim k As Decimal
        Dim ts As cdn_account

        '口座テーブルを読み込む
        ds = mainForm.cdc.fill_dataset(sqlstr)
        i = ds.Tables(0).Rows.Count
        If i > 0 Then
            mainForm.account_list = New List(Of cdn_account)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                nm = ds.Tables(0).Rows(i).Item(0).ToString
                cg = ds.Tables(0).Rows(i).Item(1).ToString
                ' initial_money is read as a Decimal and passed through Decimal.ToInt32, which
                ' drops any fraction toward zero (1500.7 becomes 1500) and throws
                ' OverflowException outside the Int32 range.
                k = ds.Tables(0).Rows(i).Item(2)
                im = Decimal.ToInt32(k)
                'Selectデータセットからクラス(ts)へ移し変え
                ts = New cdn_account(nm, cg, im)
                'Accountリストに口座データを追加
                mainForm.account_list.Add(ts)
                ' The progress bar on mainForm and the one on mainForm.cdnspl each advance one
                ' step per account row.
                mainForm.progressBar.PerformStep()
                mainForm.cdnspl.ProgressBar1.PerformStep()

            Next
        End If

        ' date() + 1 is midnight tomorrow, so the < test takes every entry through the end of
        ' today; each result row holds one account's summed movements, and IIF replaces a null sum
        ' with '0'.
        sqlstr = "select account_name,IIF(isnull(sum(in_out_money)),'0',sum(in_out_money)) from 収支 where input_date < date() + 1 group by account_name order by account_name"

        '収支テーブルを読み込む
        ds = mainForm.cdc.fill_dataset(sqlstr)
        i = ds.Tables(0).Rows.Count
        If i > 0 Then
            ' Accounts are matched to result rows by exact name; an account with no matching row
            ' keeps its previous account_current_total, and Exit For stops at the first match
            ' because GROUP BY yields one row per name.
            For j = 0 To mainForm.account_list.Count - 1
                Debug.WriteLine(mainForm.account_list(j).account_name)
                For g = 0 To ds.Tables(0).Rows.Count - 1
                    Debug.WriteLine(ds.Tables(0).Rows(g).Item(0).ToString)
                    '名称が一致した時
                    If mainForm.account_list(j).account_name = ds.Tables(0).Rows(g).Item(0).ToString Then
                        '現在残高の設定
                        mainForm.account_list(j).account_current_total = ds.Tables(0).Rows(g).Item(1)
                        Exit For
                    End If
                Next
            Next
        End If

        ' The same per-account sums again, but cut off at 23:59:59 on mainForm.monthEndDay so that
        ' future-dated entries up to the period end are included; the string is spliced into a #…#
        ' literal, so it must be a date the database can parse, such as the yyyy/MM/dd strings
        ' built below.
        sqlstr = "select account_name,IIF(isnull(sum(in_out_money)),'0',sum(in_out_money)) from 収支 where input_date <= #" & mainForm.monthEndDay & " 23:59:59# group by account_name order by account_name"

        '収支テーブルを読み込む
        ds = mainForm.cdc.fill_dataset(sqlstr)
        i = ds.Tables(0).Rows.Count
        If i > 0 Then
            For j = 0 To mainForm.account_list.Count - 1
                Debug.WriteLine(mainForm.account_list(j).account_name)
                For g = 0 To ds.Tables(0).Rows.Count - 1
                    Debug.WriteLine(ds.Tables(0).Rows(g).Item(0).ToString)
                    '名称が一致した時
                    If mainForm.account_list(j).account_name = ds.Tables(0).Rows(g).Item(0).ToString Then
                        '月末時点の残高の設定
                        mainForm.account_list(j).account_future_total = ds.Tables(0).Rows(g).Item(1)
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' 家計簿使用開始月示唆を取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function setStartMonth() As String

        '開始月取得
        Dim sqlstr As String = "SELECT start_month FROM ユーザ設定 WHERE id = 1"
        Dim cm As System.Data.OleDb.OleDbCommand
        Dim totalMonth As Integer
        Dim nextEndMonth As String
        Dim monthEndDay As String

        '設定項目にコマンド(SQL文)を設定
        cm = mainForm.cdc.cn.CreateCommand()
        cm.CommandText = sqlstr

        'コネクションを開き、コマンド(SQL文)を実行
        mainForm.cdc.cn.Open()
        ' ExecuteScalar returns the first column of the first row; the connection is opened just
        ' before and closed just after, so cn must be closed on entry.
        Dim MonthStart As String = cm.ExecuteScalar().ToString

        'コネクションを閉じる
        mainForm.cdc.cn.Close()

        Dim yyyy, mm, dd As Integer
        Dim nextYyyy As Integer
        Dim nextMonth As String
        Dim prevDay As Integer
        ' A start day of 1 is handled separately because start minus one would give day 0; the
        ' period is then the whole calendar month, and a leap-year February runs from yyyy/02/01
        ' to yyyy/02/29.
        If MonthStart = "1" Then
            yyyy = Today.Year
            mm = Today.Month
            totalMonth = Date.DaysInMonth(yyyy, mm)
            monthEndDay = CStr(yyyy) & "/" & String.Format("{0:00}", mm) & "/" & String.Format("{0:00}", Convert.ToInt32(MonthStart))
            nextEndMonth = CStr(yyyy) & "/" & String.Format("{0:00}", mm) & "/" & CStr(totalMonth)
        Else
            ' In this branch yyyy holds a month number and nextYyyy holds the year; if today's day
            ' is before the start day, the period began in the previous month, and January wraps
            ' to December of the previous year.
            nextYyyy = Today.Year
            prevDay = Convert.ToInt32(MonthStart) - 1
            nextMonth = prevDay.ToString
            If Convert.ToInt32(Today.Day) < Convert.ToInt32(MonthStart) Then
                If Today.Month = 1 Then
                    yyyy = 12
                    nextYyyy = Today.Year - 1
                Else
                    yyyy = Today.Month - 1
                End If
            Else
                yyyy = Today.Month
            End If
            ' Example with start day 25: on March 10 the period is yyyy/02/25 to yyyy/03/24; on
            ' March 28 it is yyyy/03/25 to yyyy/04/24, with December rolling over to January of
            ' the next year.
            monthEndDay = CStr(nextYyyy) & "/" & String.Format("{0:00}", yyyy) & "/" & String.Format("{0:00}", Convert.ToInt32(MonthStart))
            If yyyy = 12 Then
                nextYyyy = nextYyyy + 1
                yyyy = 1
            Else
                yyyy = yyyy + 1
            End If
            nextEndMonth = CStr(nextYyyy) & "/" & String.Format("{0:00}", yyyy) & "/" & String.Format("{0:00}", Convert.ToInt32(nextMonth))
        End If
        ' The home label shows both ends of the period, but only the start date is returned,
        ' despite the variable's name.
        mainForm.HomeControl.lb_input_index.Text = "今月の収支一覧(" & monthEndDay & "～" & nextEndMonth & ")"


        Return monthEndDay
    End Function
    ''' <summary>
    ''' 月の終了日を設定する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function setEndMonth() As String

        '開始月取得
        Dim sqlstr As String = "SELECT start_month FROM ユーザ設定 WHERE id = 1"
        Dim cm As System.Data.OleDb.OleDbCommand

        Dim ReturnMonthEnd As String
        '設定項目にコマンド(SQL文)を設定
        cm = mainForm.cdc.cn.CreateCommand()
        cm.CommandText = sqlstr

        'コネクションを開き、コマンド(SQL文)を実行
        mainForm.cdc.cn.Open()
        Dim MonthStart As String = cm.ExecuteScalar().ToString

        'コネクションを閉じる
        mainForm.cdc.cn.Close()

        Dim yyyy, mm, dd As Integer
        Dim nextYyyy As Integer
        Dim nextMonth As String
        Dim prevDay As Integer

        ' Uses the same rule as the end date in setStartMonth, so the two functions agree; with
        ' start day 1 the end is the last day of the current month.
        If MonthStart = "1" Then
            yyyy = Today.Year
            mm = Today.Month
            dd = Date.DaysInMonth(yyyy, mm)

            ReturnMonthEnd = CStr(yyyy) & "/" & String.Format("{0:00}", mm) & "/" & CStr(dd)
        Else

            yyyy = Today.Year
            ' Before the start day the period ends this month on day start minus one, otherwise
            ' next month; month 13 becomes January of the next year, so start day 25 on December
            ' 28 gives (year+1)/01/24.
            If Today.Day < Convert.ToInt16(MonthStart) Then
                mm = Today.Month
            Else
                mm = Today.Month + 1
            End If

            prevDay = Convert.ToInt32(MonthStart) - 1
            nextMonth = prevDay.ToString
            If mm > 12 Then
                yyyy = yyyy + 1
                mm = 1
            End If
            ReturnMonthEnd = CStr(yyyy) & "/" & String.Format("{0:00}", mm) & "/" & String.Format("{0:00}", Convert.ToInt32(nextMonth))

        End If

        Return ReturnMonthEnd
    End Function

    ''' <summary>
    ''' Unlike the start_month reads, this query has no WHERE clause on id.
    ''' </summary>
    Function setUserName() As String
        'SQL文
        Dim sqlstr As String = "SELECT user_name FROM ユーザ設定"
        Dim UserName As String
        'ユーザ名を取得
        UserName = mainForm.cdc.get_value(sqlstr)

        Return UserName
    End Function
    ''' <summary>
    ''' 残高の数値を再設定する
    ''' </summary>
    ''' <remarks></remarks>
    Sub setTotal(ByVal monthStartDay As String, ByVal monthEndDay As String)

        ' The status bar reads 処理中 while the totals are rebuilt and 完了 at the end; monthStartDay
        ' is inclusive and monthEndDay counts through 23:59:59.
        mainForm.status_bar.Text = "処理中"
        '今月の月初め
        Dim monthStart As String = Date.Today.ToString.Remove(8, 10)

        'SQL文（現在の収入合計）
        Dim sqlstr As String = "SELECT SUM(in_out_money) FROM 収支 WHERE category_division = '収入' AND input_date >= #" & monthStartDay & "# AND input_date < date() + 1"
        Dim cuntstr As String
        Dim currentSum, futureSum As Decimal
        '現在の収入項目金額を取得
        cuntstr = mainForm.cdc.get_value(sqlstr)
        ' A SUM over no matching rows comes back null or empty and is treated as 0, so the Convert
        ' call only sees a real number.
        If String.IsNullOrEmpty(cuntstr) Then
            currentSum = 0
        Else
            currentSum = Convert.ToDecimal(cuntstr)
        End If

        Dim currentIn As String
        currentIn = currentSum.ToString("#,##0")
        ' "#,##0" groups thousands and drops decimals, so 123456 shows as "123,456 円".
        mainForm.HomeControl.lb_in.Text = currentIn & " 円"

        'SQL文（月末までの収入合計）
        sqlstr = "SELECT SUM(in_out_money) FROM 収支 WHERE category_division = '収入' AND input_date >= #" & monthStartDay & "# AND input_date <= #" & monthEndDay & " 23:59:59#"
        '未来の収入項目金額を取得

        cuntstr = mainForm.cdc.get_value(sqlstr)
        If String.IsNullOrEmpty(cuntstr) Then
            futureSum = 0
        Else
            futureSum = Convert.ToDecimal(cuntstr)
        End If

        ' The bracketed future figure appears only when entries dated after today but inside the
        ' period change the total.
        If currentSum <> futureSum Then
            mainForm.HomeControl.lb_in_future.Visible = True
            mainForm.HomeControl.lb_in_future.Text = "(" & futureSum & " 円)"
        Else
            mainForm.HomeControl.lb_in_future.Visible = False
        End If

        'SQL文（現在の支出合計）
        sqlstr = "SELECT SUM(in_out_money) FROM 収支 WHERE  category_division = '支出' AND input_date >= #" & monthStartDay & "# AND input_date < date() + 1"
        Dim currentExpenditure, futureExpenditure As Decimal
        '現在の支出項目金額を取得
        cuntstr = mainForm.cdc.get_value(sqlstr)
        If String.IsNullOrEmpty(cuntstr) Then
            currentExpenditure = 0
        Else
            currentExpenditure = Convert.ToDecimal(cuntstr)
        End If
        Dim currentOut, futureOut As String
        currentOut = currentExpenditure.ToString("#,##0")
        mainForm.HomeControl.lb_out.Text = currentOut & " 円"

        'SQL文（月末までの支出合計）
        sqlstr = "SELECT SUM(in_out_money) FROM 収支 WHERE  category_division = '支出' AND input_date >= #" & monthStartDay & "# AND input_date <= #" & monthEndDay & " 23:59:59#"
        '未来の支出項目金額を取得
        cuntstr = mainForm.cdc.get_value(sqlstr)
        If String.IsNullOrEmpty(cuntstr) Then
            futureExpenditure = 0
        Else
            futureExpenditure = Convert.ToDecimal(cuntstr)
        End If
        If currentExpenditure <> futureExpenditure Then
            mainForm.HomeControl.lb_out_future.Visible = True
            mainForm.HomeControl.lb_out_future.Text = "(" & futureExpenditure & " 円)"
        Else
            mainForm.HomeControl.lb_out_future.Visible = False
        End If


        '収支額の算出と表示
        Dim currentInOut, futureInOut As Decimal
        ' The net is the income and expenditure sums added together, not subtracted, so it follows
        ' the sign the amounts are stored with; a negative net is drawn in the red text colour.
        currentInOut = currentSum + currentExpenditure
        mainForm.HomeControl.lb_inout.Text = currentInOut.ToString("#,##0") & " 円"
        If currentSum + currentExpenditure < 0 Then
            mainForm.HomeControl.lb_inout.ForeColor = mainForm.ccd.table_text_red
        Else
            mainForm.HomeControl.lb_inout.ForeColor = mainForm.ccd.table_text
        End If

        futureInOut = futureSum + futureExpenditure
        If currentInOut <> futureInOut Then
            mainForm.HomeControl.lb_inout_future.Visible = True
            mainForm.HomeControl.lb_inout_future.Text = "(" & futureInOut & " 円)"
        Else
            mainForm.HomeControl.lb_inout_future.Visible = False
        End If

        '予定表示の表示
        sqlstr = "select IIF(isnull((sum(IIF(isnull(in_out_money),0,in_out_money)))),0,sum(IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0,(in_out_money + IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys))))) " _
            & "from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable  " _
            & "left join (select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable on atable.category_name = btable.category_name) " _
            & "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " _
            & "where category_name <> '99 口座間移動'  " _
            & "and category_division <> '予算支出' " _
            & "and input_date >= #" & monthStartDay & "# AND input_date < date() + 1 GROUP BY category_name ) as ctable on btable.category_name = ctable.category_name"

        ' The budget query takes each 支出 category from 費目設定テーブル, joins its 予算支出 row and that
        ' category's other entries since the period start (leaving out 99 口座間移動 and budget rows),
        ' and sums budget plus actuals for every category whose budget is non-zero; categories
        ' without a budget count as 0.
        Dim lastValue, lastValueF As Decimal
        lastValue = Convert.ToDecimal(mainForm.cdc.get_value(sqlstr))
        ' A result of exactly 0, whether no budget is set or budgets and actuals cancel out, shows
        ' 未設定 in the disabled colour and skips the future query.
        If lastValue <> 0 Then
            mainForm.HomeControl.lb_yosan.Text = lastValue.ToString("#,##0") & " 円"
            If lastValue < 0 Then
                mainForm.HomeControl.lb_yosan.ForeColor = mainForm.ccd.table_text_red
            Else
                mainForm.HomeControl.lb_yosan.ForeColor = mainForm.ccd.table_text
            End If
            mainForm.HomeControl.lb_yosan_title.ForeColor = mainForm.ccd.table_text

            '未来の予定表示
            sqlstr = "select IIF(isnull((sum(IIF(isnull(in_out_money),0,in_out_money)))),0,sum(IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0,(in_out_money + IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys))))) " _
                & "from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable  " _
                & "left join (select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable on atable.category_name = btable.category_name) " _
                & "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " _
                & "where category_name <> '99 口座間移動'  " _
                & "and category_division <> '予算支出' " _
                & "and input_date >= #" & monthStartDay & "# AND input_date <= #" & monthEndDay & " 23:59:59# GROUP BY category_name ) as ctable on btable.category_name = ctable.category_name"

            ' Same calculation with actuals counted through the period end, shown in brackets only
            ' when it differs from today's figure.
            lastValueF = Convert.ToDecimal(mainForm.cdc.get_value(sqlstr))
            If lastValue <> lastValueF Then
                mainForm.HomeControl.lb_yosan_future.Visible = True
                mainForm.HomeControl.lb_yosan_future.Text = "(" & lastValueF & " 円)"
            Else
                mainForm.HomeControl.lb_yosan_future.Visible = False
            End If
        Else
            mainForm.HomeControl.lb_yosan.Text = "未設定"
            mainForm.HomeControl.lb_yosan.ForeColor = mainForm.ccd.table_text_disable
            mainForm.HomeControl.lb_yosan_title.ForeColor = mainForm.ccd.table_text_disable
        End If
        ' Both locals start at 0 on each call; each account adds its balance plus account_initial,
        ' using the class-level counter i and the totals that set_account_list stored.
        Dim inout, futureIn As Integer
        For i = 0 To mainForm.account_list.Count - 1
            inout = inout + mainForm.account_list(i).account_current_total + mainForm.account_list(i).account_initial
        Next
        mainForm.HomeControl.lb_total.Text = inout.ToString("#,##0") & " 円"
        For i = 0 To mainForm.account_list.Count - 1
            futureIn = futureIn + mainForm.account_list(i).account_future_total + mainForm.account_list(i).account_initial
        Next
        ' As with the other figures, the bracketed period-end balance is shown only when
        ' future-dated entries change it.
        If futureIn <> inout Then
            mainForm.HomeControl.lb_total_future.Visible = True
            mainForm.HomeControl.lb_total_future.Text = "(" & futureIn.ToString("#,##0") & " 円)"
        Else
            mainForm.HomeControl.lb_total_future.Visible = False
        End If

        If inout < 0 Then
            mainForm.HomeControl.lb_total.ForeColor = mainForm.ccd.table_text_red
        Else
            mainForm.HomeControl.lb_total.ForeColor = mainForm.ccd.table_text
        End If

        mainForm.status_bar.Text = "完了"

    End Sub
    ''' <summary>
    ''' 日付文字列を取得
    ''' </summary>
    ''' <param name="targetDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getTodayData(ByVal targetDate As Date) As String

        Dim nengGo As String

        ' The result has the shape 令和2年MM月dd日(木): era and year from get_gengo_year, then the
        ' two-digit month and day, then the weekday kanji.
        nengGo = get_gengo_year(targetDate)

        Dim ret As String
        ' Any day not matched as Monday to Saturday falls to the Else branch and gets (日).
        If targetDate.DayOfWeek = DayOfWeek.Monday Then
            ret = nengGo & Format(targetDate, "MM月dd日") & "(月)"
        ElseIf targetDate.DayOfWeek = DayOfWeek.Tuesday Then
            ret = nengGo & Format(targetDate, "MM月dd日") & "(火)"
        ElseIf targetDate.DayOfWeek = DayOfWeek.Wednesday Then
            ret = nengGo & Format(targetDate, "MM月dd日") & "(水)"
        ElseIf targetDate.DayOfWeek = DayOfWeek.Thursday Then
            ret = nengGo & Format(targetDate, "MM月dd日") & "(木)"
        ElseIf targetDate.DayOfWeek = DayOfWeek.Friday Then
            ret = nengGo & Format(targetDate, "MM月dd日") & "(金)"
        ElseIf targetDate.DayOfWeek = DayOfWeek.Saturday Then
            ret = nengGo & Format(targetDate, "MM月dd日") & "(土)"
        Else
            ret = nengGo & Format(targetDate, "MM月dd日") & "(日)"
        End If

        Return ret
    End Function

    ''' <summary>
    ''' 和暦の年を取得
    ''' </summary>
    ''' <param name="targetDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getGengoYear(ByVal targetDate As Date) As String

        Dim rtYear As String
        Dim cal As New JapaneseCalendar
        Dim yearnum As Integer

        Dim era As Integer = cal.GetEra(targetDate)

        ' JapaneseCalendar era numbers 1 to 4 map to the listed names, and any other number
        ' becomes 令和; GetYear supplies the year within that era, and dates outside the calendar's
        ' supported range throw ArgumentOutOfRangeException.
        Select Case cal.GetEra(targetDate)
            Case 1
                rtYear = "明治"
            Case 2
                rtYear = "大正"
            Case 3
                rtYear = "昭和"
            Case 4
                rtYear = "平成"
            Case Else
                rtYear = "令和"
        End Select
        Dim ret As String
        ret = rtYear & cal.GetYear(targetDate) & "年"

        Return ret
    End Function
    ''' <summary>
    ''' 元号、年号の取得
    ''' </summary>
    ''' <param name="targetDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function get_gengo_year(ByVal targetDate As Date) As String

        Dim retValue As String = "unknown"
        Dim gengo As Integer = 0

        '日付テーブルより、和暦を返す
        Dim reiwa As New Date(2019, 5, 1)
        ' Boundaries are tested from newest to oldest, so a date falls into the latest era whose
        ' first day it has reached; a day just before the heisei boundary in 1989 yields 昭和64年.
        Dim heisei As New Date(1989, 1, 8)
        Dim showa As New Date(1926, 12, 25)
        Dim taisei As New Date(1912, 7, 30)
        Dim meiji As New Date(1868, 10, 23)

        ' The era year is the Gregorian year minus the era's first year plus one, so 2020 gives
        ' 令和2年, and an era's first day is its year 1. Dates before the Meiji boundary return
        ' "unknown0年".
        If targetDate >= reiwa Then
            retValue = "令和"
            gengo = targetDate.Year - 2019 + 1
        ElseIf targetDate >= heisei Then
            retValue = "平成"
            gengo = targetDate.Year - 1989 + 1
        ElseIf targetDate >= showa Then
            retValue = "昭和"
            gengo = targetDate.Year - 1926 + 1
        ElseIf targetDate >= taisei Then
            retValue = "大正"
            gengo = targetDate.Year - 1912 + 1
        ElseIf targetDate >= meiji Then
            retValue = "明治"
            gengo = targetDate.Year - 1868 + 1
        End If

        Return retValue & gengo.ToString & "年"

    End Function

End Class
