' Fills the budget screen's grids, report graphs and heading label from the 収支 and 費目設定テーブル
' tables, using Access (Jet) SQL strings built by concatenation with dates placed between # marks.
' setyosanindex_income shows each income category's total per month for one year in dgYosanA, with
' a single 合計 row in dgYosanB. refresh_yosan_grid does the same pairing for one period's expense
' budget, actual and remainder. setYosanGraph feeds a month or a year report from the same tables.
' The methods share state through fields: thisYearYosan is set or stepped by setyosanindex_income
' and read by the year graph, and thisMonthYosan and thisMonthEnd are set by refresh_yosan_grid
' and read by the month graph, so each graph shows the period the grids last selected.
Partial Public Class YosanControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shows one year of income per category, split into twelve monthly windows that all begin on
    ''' the same day of the month as mainForm.monthStartDay. The yiflag argument picks the year. It
    ''' then runs two queries over the same joins: first the per-category rows, then one totals row.
    ''' </summary>
    Public Sub setyosanindex_income(ByVal yiflag As Integer)
        ' tempIndate2 to tempIndate13 hold the starts of January to December of the chosen year,
        ' and tempIndate14 holds the start of the next January. Month n is the half-open window
        ' from tempIndate(n+1) up to, but not including, tempIndate(n+2).
        Dim tempIndate2, tempIndate3, tempIndate4, tempIndate5 As String
        Dim tempIndate6, tempIndate7, tempIndate8, tempIndate9 As String
        Dim tempIndate10, tempIndate11, tempIndate12, tempIndate13 As String
        Dim tempIndate14 As String
        Dim monthStartDayNum As Integer
        Dim thisYear As Integer
        ' A yiflag of 0 resets the year to the current calendar year. A value of 1 steps back one
        ' year from the value stored in thisYearYosan, and every other value steps forward one
        ' year, so repeated calls keep moving through the years.
        If yiflag = 0 Then
            Me.thisYearYosan = Today.Year
            ' Only the day part of monthStartDay is kept; its year and month are discarded. For
            ' example, a start of "2024/04/25" gives 25, so January's window runs from 2024/01/25
            ' to 2024/02/25.
            monthStartDayNum = Convert.ToDateTime(mainForm.monthStartDay).Day
            ' The day is appended without zero padding, for example "2024/01/5", and the string is
            ' placed into the SQL inside # marks exactly as built here.
            tempIndate2 = thisYearYosan.ToString + "/01/" + monthStartDayNum.ToString
            tempIndate3 = thisYearYosan.ToString + "/02/" + monthStartDayNum.ToString
            tempIndate4 = thisYearYosan.ToString + "/03/" + monthStartDayNum.ToString
            tempIndate5 = thisYearYosan.ToString + "/04/" + monthStartDayNum.ToString
            tempIndate6 = thisYearYosan.ToString + "/05/" + monthStartDayNum.ToString
            tempIndate7 = thisYearYosan.ToString + "/06/" + monthStartDayNum.ToString
            tempIndate8 = thisYearYosan.ToString + "/07/" + monthStartDayNum.ToString
            tempIndate9 = thisYearYosan.ToString + "/08/" + monthStartDayNum.ToString
            tempIndate10 = thisYearYosan.ToString + "/09/" + monthStartDayNum.ToString
            tempIndate11 = thisYearYosan.ToString + "/10/" + monthStartDayNum.ToString
            tempIndate12 = thisYearYosan.ToString + "/11/" + monthStartDayNum.ToString
            tempIndate13 = thisYearYosan.ToString + "/12/" + monthStartDayNum.ToString
            ' The December window needs an end boundary in the following year. For example, a year
            ' of 2024 with day 25 gives "2025/01/25".
            thisYear = thisYearYosan + 1
            tempIndate14 = thisYear.ToString + "/01/" + monthStartDayNum.ToString
        ElseIf yiflag = 1 Then
            ' This steps relative to the year already stored in the field, not relative to today.
            ' Calling with 1 twice from 2024 therefore shows 2022.
            Me.thisYearYosan = thisYearYosan - 1
            monthStartDayNum = Convert.ToDateTime(mainForm.monthStartDay).Day
            tempIndate2 = thisYearYosan.ToString + "/01/" + monthStartDayNum.ToString
            tempIndate3 = thisYearYosan.ToString + "/02/" + monthStartDayNum.ToString
            tempIndate4 = thisYearYosan.ToString + "/03/" + monthStartDayNum.ToString
            tempIndate5 = thisYearYosan.ToString + "/04/" + monthStartDayNum.ToString
            tempIndate6 = thisYearYosan.ToString + "/05/" + monthStartDayNum.ToString
            tempIndate7 = thisYearYosan.ToString + "/06/" + monthStartDayNum.ToString
            tempIndate8 = thisYearYosan.ToString + "/07/" + monthStartDayNum.ToString
            tempIndate9 = thisYearYosan.ToString + "/08/" + monthStartDayNum.ToString
            tempIndate10 = thisYearYosan.ToString + "/09/" + monthStartDayNum.ToString
            tempIndate11 = thisYearYosan.ToString + "/10/" + monthStartDayNum.ToString
            tempIndate12 = thisYearYosan.ToString + "/11/" + monthStartDayNum.ToString
            tempIndate13 = thisYearYosan.ToString + "/12/" + monthStartDayNum.ToString
            thisYear = thisYearYosan + 1
            tempIndate14 = thisYear.ToString + "/01/" + monthStartDayNum.ToString
        Else
            ' This branch handles every yiflag other than 0 and 1, including negative values.
            Me.thisYearYosan = thisYearYosan + 1
            monthStartDayNum = Convert.ToDateTime(mainForm.monthStartDay).Day
            tempIndate2 = thisYearYosan.ToString + "/01/" + monthStartDayNum.ToString
            tempIndate3 = thisYearYosan.ToString + "/02/" + monthStartDayNum.ToString
            tempIndate4 = thisYearYosan.ToString + "/03/" + monthStartDayNum.ToString
            tempIndate5 = thisYearYosan.ToString + "/04/" + monthStartDayNum.ToString
            tempIndate6 = thisYearYosan.ToString + "/05/" + monthStartDayNum.ToString
            tempIndate7 = thisYearYosan.ToString + "/06/" + monthStartDayNum.ToString
            tempIndate8 = thisYearYosan.ToString + "/07/" + monthStartDayNum.ToString
            tempIndate9 = thisYearYosan.ToString + "/08/" + monthStartDayNum.ToString
            tempIndate10 = thisYearYosan.ToString + "/09/" + monthStartDayNum.ToString
            tempIndate11 = thisYearYosan.ToString + "/10/" + monthStartDayNum.ToString
            tempIndate12 = thisYearYosan.ToString + "/11/" + monthStartDayNum.ToString
            tempIndate13 = thisYearYosan.ToString + "/12/" + monthStartDayNum.ToString
            thisYear = thisYearYosan + 1
            tempIndate14 = thisYear.ToString + "/01/" + monthStartDayNum.ToString
        End If
        ' atable lists every income category, so each one appears as a row even if it has no
        ' records. Each aNtable sums one month's records, leaving out the 99 口座間移動 category and
        ' 予算支出 rows. A left join leaves a null where a category had no records, and IIF(isnull)
        ' turns that into 0. Access requires each chained join to sit in its own parentheses,
        ' which is why there are thirteen opening ones. 年間計 adds the twelve zero-substituted
        ' values rather than the raw ones, because a single null would make the whole sum null.
        ' For example, 1000 only in March gives 1000.
        sqlStr = "select atable.category_name," + _
                "IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys)," + _
                "IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys)," + _
                "IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys)," + _
                "IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys)," + _
                "IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys)," + _
                "IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys)," + _
                "IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys)," + _
                "IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys)," + _
                "IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys)," + _
                "IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys)," + _
                "IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys)," + _
                "IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys)," + _
                "(IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys) + " + _
                "IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys) + " + _
                "IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys) + " + _
                "IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys) + " + _
                "IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys) + " + _
                "IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys) + " + _
                "IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys) + " + _
                "IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys) + " + _
                "IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys) + " + _
                "IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys) + " + _
                "IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys) +" + _
                "IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys)) as 年間計 from (((((((((((((" + _
                "SELECT category_name from 費目設定テーブル where category_division = '収入') as atable " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate2 + "# AND input_date < #" + tempIndate3 + "#" + _
                " GROUP By category_name) as a1table " + _
                "on atable.category_name = a1table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate3 + "# AND input_date < #" + tempIndate4 + "#" + _
                " GROUP By category_name) as a2table " + _
                "on atable.category_name = a2table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate4 + "# AND input_date < #" + tempIndate5 + "#" + _
                " GROUP By category_name) as a3table " + _
                "on atable.category_name = a3table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate5 + "# AND input_date < #" + tempIndate6 + "#" + _
                " GROUP By category_name) as a4table " + _
                "on atable.category_name = a4table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate6 + "# AND input_date < #" + tempIndate7 + "#" + _
                " GROUP By category_name) as a5table " + _
                "on atable.category_name = a5table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate7 + "# AND input_date < #" + tempIndate8 + "#" + _
                " GROUP By category_name) as a6table " + _
                "on atable.category_name = a6table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate8 + "# AND input_date < #" + tempIndate9 + "#" + _
                " GROUP By category_name) as a7table " + _
                "on atable.category_name = a7table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate9 + "# AND input_date < #" + tempIndate10 + "#" + _
                " GROUP By category_name) as a8table " + _
                "on atable.category_name = a8table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate10 + "# AND input_date < #" + tempIndate11 + "#" + _
                " GROUP By category_name) as a9table " + _
                "on atable.category_name = a9table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate11 + "# AND input_date < #" + tempIndate12 + "#" + _
                " GROUP By category_name) as a10table " + _
                "on atable.category_name = a10table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate12 + "# AND input_date < #" + tempIndate13 + "#" + _
                " GROUP By category_name) as a11table " + _
                "on atable.category_name = a11table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate13 + "# AND input_date < #" + tempIndate14 + "#" + _
                " GROUP By category_name) as a12table " + _
                "on atable.category_name = a12table.category_name)"
        ' The per-category query string and the detail grid are passed together to
        ' mainForm.dc.setDatagrid.
        mainForm.dc.setDatagrid(sqlStr, dgYosanA)
        ' This advances the main form's progress bar by one step after the detail grid has been
        ' filled.
        mainForm.progressBar.PerformStep()

        ' This query repeats the same joins and month windows but sums across all categories,
        ' producing one row labelled 合計. SUM over a month column is null when no category had
        ' records, so IIF turns it into 0. For example, 1000 and 500 in January in two categories
        ' give 1500 for that month. The last column sums each row's zero-substituted twelve-month
        ' total.
        sqlStr = "select '合計'," + _
                "IIF(isnull(sum(a1table.in_out_moneys)),0,sum(a1table.in_out_moneys))," + _
                "IIF(isnull(sum(a2table.in_out_moneys)),0,sum(a2table.in_out_moneys))," + _
                "IIF(isnull(sum(a3table.in_out_moneys)),0,sum(a3table.in_out_moneys))," + _
                "IIF(isnull(sum(a4table.in_out_moneys)),0,sum(a4table.in_out_moneys))," + _
                "IIF(isnull(sum(a5table.in_out_moneys)),0,sum(a5table.in_out_moneys))," + _
                "IIF(isnull(sum(a6table.in_out_moneys)),0,sum(a6table.in_out_moneys))," + _
                "IIF(isnull(sum(a7table.in_out_moneys)),0,sum(a7table.in_out_moneys))," + _
                "IIF(isnull(sum(a8table.in_out_moneys)),0,sum(a8table.in_out_moneys))," + _
                "IIF(isnull(sum(a9table.in_out_moneys)),0,sum(a9table.in_out_moneys))," + _
                "IIF(isnull(sum(a10table.in_out_moneys)),0,sum(a10table.in_out_moneys))," + _
                "IIF(isnull(sum(a11table.in_out_moneys)),0,sum(a11table.in_out_moneys))," + _
                "IIF(isnull(sum(a12table.in_out_moneys)),0,sum(a12table.in_out_moneys))," + _
                "sum((IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys) + " + _
                "IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys) + " + _
                "IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys) + " + _
                "IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys) + " + _
                "IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys) + " + _
                "IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys) + " + _
                "IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys) + " + _
                "IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys) + " + _
                "IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys) + " + _
                "IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys) + " + _
                "IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys) +" + _
                "IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys))) from (((((((((((((" + _
                "SELECT category_name from 費目設定テーブル where category_division = '収入') as atable " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate2 + "# AND input_date < #" + tempIndate3 + "#" + _
                " GROUP By category_name) as a1table " + _
                "on atable.category_name = a1table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate3 + "# AND input_date < #" + tempIndate4 + "#" + _
                " GROUP By category_name) as a2table " + _
                "on atable.category_name = a2table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate4 + "# AND input_date < #" + tempIndate5 + "#" + _
                " GROUP By category_name) as a3table " + _
                "on atable.category_name = a3table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate5 + "# AND input_date < #" + tempIndate6 + "#" + _
                " GROUP By category_name) as a4table " + _
                "on atable.category_name = a4table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate6 + "# AND input_date < #" + tempIndate7 + "#" + _
                " GROUP By category_name) as a5table " + _
                "on atable.category_name = a5table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate7 + "# AND input_date < #" + tempIndate8 + "#" + _
                " GROUP By category_name) as a6table " + _
                "on atable.category_name = a6table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate8 + "# AND input_date < #" + tempIndate9 + "#" + _
                " GROUP By category_name) as a7table " + _
                "on atable.category_name = a7table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate9 + "# AND input_date < #" + tempIndate10 + "#" + _
                " GROUP By category_name) as a8table " + _
                "on atable.category_name = a8table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate10 + "# AND input_date < #" + tempIndate11 + "#" + _
                " GROUP By category_name) as a9table " + _
                "on atable.category_name = a9table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate11 + "# AND input_date < #" + tempIndate12 + "#" + _
                " GROUP By category_name) as a10table " + _
                "on atable.category_name = a10table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate12 + "# AND input_date < #" + tempIndate13 + "#" + _
                " GROUP By category_name) as a11table " + _
                "on atable.category_name = a11table.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys " + _
                "FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' " + _
                "and input_date >= #" + tempIndate13 + "# AND input_date < #" + tempIndate14 + "#" + _
                " GROUP By category_name) as a12table " + _
                "on atable.category_name = a12table.category_name)"
        ' The totals row is sent to dgYosanB. This keeps it separate from the per-category rows in
        ' dgYosanA.
        mainForm.dc.setDatagrid(sqlStr, dgYosanB)
        ' The income-year styling is applied only after both grids have been filled by the calls
        ' above.
        mainForm.dc.dg_design_yosan_year_income()
        ' The label shows the year held in thisYearYosan. The year graph in setYosanGraph reads
        ' this same field.
        lb_yosan_index.Text = "(extra)" + "年間収入一覧（ 表示期間：" & thisYearYosan & "年 ）"
    End Sub

    ''' <summary>
    ''' Loads one of two reports: a ygflag of 0 fills the month report for thisMonthYosan, and any
    ''' other value fills the year report for thisYearYosan. Each call builds a fresh DataSet from
    ''' mainForm.cdc.cn, gives its first table to the report and refreshes it.
    ''' </summary>
    Public Sub setYosanGraph(ByVal ygflag As Integer)
        Dim tempIndate2, tempIndate3, tempIndate4, tempIndate5 As String
        Dim tempIndate6, tempIndate7, tempIndate8, tempIndate9 As String
        Dim tempIndate10, tempIndate11, tempIndate12, tempIndate13 As String
        Dim monthStartDayNum As Integer
        Dim thisIncome As Integer
        If ygflag = 0 Then
            '予算一覧ボタンで「次へ」を押したときはthisMonthYosan = ""となる
            If thisMonthYosan = "" Then
                ' An empty thisMonthYosan falls back to the main form's period start, as the
                ' existing note on the 次へ button case describes.
                thisMonthYosan = mainForm.monthStartDay
            End If

            ' The end is exactly one month after the start, turned into text in the current
            ' culture's date format, and is used as an exclusive bound. For example, a start of
            ' 2024/04/25 gives an end of 2024/05/25.
            thisMonthEnd = Convert.ToDateTime(thisMonthYosan).AddMonths(1).ToString

            ' For each expense category this query returns the budget amount from its 予算支出 row and
            ' the actual sum for the window, aliased id. The budget column is left null when a
            ' category has no budget row, while a missing actual sum becomes 0. The window is
            ' half-open, from the start up to the start plus one month. This differs from
            ' refresh_yosan_grid, which runs through 23:59:59 of monthEndDay.
            sqlStr = "select atable.category_name,in_out_money," + _
                    "IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys) as id from ((" + _
                    "SELECT category_name from 費目設定テーブル where category_division = '支出') as atable " + _
                    " left join (select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable " + _
                    "on atable.category_name = btable.category_name) " + _
                    "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" + _
                    " where category_name <> '99 口座間移動' " + _
                    " and category_division <> '予算支出' " + _
                    "and input_date >= #" + thisMonthYosan + "# AND input_date < #" + thisMonthEnd + "#" + _
                    " GROUP BY category_name ) as ctable " + _
                    "on atable.category_name = ctable.category_name"

            ' A new DataSet and OleDbDataAdapter are created on each call and stored in mainForm's
            ' fields. Fill runs the query on the connection mainForm.cdc.cn.
            mainForm.ds = New DataSet
            mainForm.da = New OleDb.OleDbDataAdapter(sqlStr, mainForm.cdc.cn)
            mainForm.da.Fill(mainForm.ds)
            ' The report's first data source is pointed at the first result table. RefreshReport
            ' then redraws the month report with that data.
            yosanMonthGraph.LocalReport.DataSources(0).Value = mainForm.ds.Tables(0)
            yosanMonthGraph.RefreshReport()
            ' The adapter and DataSet are disposed only after the report has been given the table
            ' and refreshed.
            mainForm.da.Dispose()
            mainForm.ds.Dispose()

        Else
            thisIncome = thisYearYosan
            ' The windows are built the same way as in setyosanindex_income. They use whatever
            ' year thisYearYosan currently holds, so the year report follows the last year chosen
            ' there.
            monthStartDayNum = Convert.ToDateTime(mainForm.monthStartDay).Day
            tempIndate2 = thisYearYosan.ToString + "/01/" + monthStartDayNum.ToString
            tempIndate3 = thisYearYosan.ToString + "/02/" + monthStartDayNum.ToString
            tempIndate4 = thisYearYosan.ToString + "/03/" + monthStartDayNum.ToString
            tempIndate5 = thisYearYosan.ToString + "/04/" + monthStartDayNum.ToString
            tempIndate6 = thisYearYosan.ToString + "/05/" + monthStartDayNum.ToString
            tempIndate7 = thisYearYosan.ToString + "/06/" + monthStartDayNum.ToString
            tempIndate8 = thisYearYosan.ToString + "/07/" + monthStartDayNum.ToString
            tempIndate9 = thisYearYosan.ToString + "/08/" + monthStartDayNum.ToString
            tempIndate10 = thisYearYosan.ToString + "/09/" + monthStartDayNum.ToString
            tempIndate11 = thisYearYosan.ToString + "/10/" + monthStartDayNum.ToString
            tempIndate12 = thisYearYosan.ToString + "/11/" + monthStartDayNum.ToString
            tempIndate13 = thisYearYosan.ToString + "/12/" + monthStartDayNum.ToString
            ' This is the following January's boundary, which closes the December window. For
            ' example, 2024 gives "2025/01/<day>".
            Dim tempIndate14 As String = (thisYearYosan + 1).ToString + "/01/" + monthStartDayNum.ToString

            ' The query unions thirteen single-row selects. Row 'a' totals every 予算支出 amount over
            ' expense categories with no date filter, then flips its sign with * -1.
            ' refresh_yosan_grid computes the remainder as budget plus actual, so budget and
            ' actual are stored with opposite signs, and the flip puts the budget on the actuals'
            ' sign: a budget of 50000 becomes -50000. Rows 'b' to 'm' sum January to December
            ' actuals for expense categories only, with 0 for an empty month. The letters run in
            ' listed order and keep each row distinct under UNION's duplicate removal.
            sqlStr = "select 'a','月間予算' as category_name,(sum(btable.in_out_money) * -1) as id from (" + _
                    "SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable " + _
                    "on atable.category_name = btable.category_name union " + _
                    "select 'b','1月' as category_name,IIF(isnull(sum(a1table.in_out_money)),0,sum(a1table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate2 + "# AND input_date < #" + tempIndate3 + "#" + _
                    ") as a1table " + _
                    "on atable.category_name = a1table.category_name union " + _
                    "select 'c','2月' as category_name,IIF(isnull(sum(a2table.in_out_money)),0,sum(a2table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate3 + "# AND input_date < #" + tempIndate4 + "#" + _
                    ") as a2table " + _
                    "on atable.category_name = a2table.category_name union " + _
                    "select 'd','3月' as category_name,IIF(isnull(sum(a3table.in_out_money)),0,sum(a3table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate4 + "# AND input_date < #" + tempIndate5 + "#" + _
                    ") as a3table " + _
                    "on atable.category_name = a3table.category_name union " + _
                    "select 'e','4月' as category_name,IIF(isnull(sum(a4table.in_out_money)),0,sum(a4table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate5 + "# AND input_date < #" + tempIndate6 + "#" + _
                    ") as a4table " + _
                    "on atable.category_name = a4table.category_name union " + _
                    "select 'f','5月' as category_name,IIF(isnull(sum(a5table.in_out_money)),0,sum(a5table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate6 + "# AND input_date < #" + tempIndate7 + "#" + _
                    ") as a5table " + _
                    "on atable.category_name = a5table.category_name union " + _
                    " select 'g','6月' as category_name,IIF(isnull(sum(a6table.in_out_money)),0,sum(a6table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate7 + "# AND input_date < #" + tempIndate8 + "#" + _
                    ") as a6table " + _
                    "on atable.category_name = a6table.category_name union " + _
                    "select 'h','7月' as category_name,IIF(isnull(sum(a7table.in_out_money)),0,sum(a7table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate8 + "# AND input_date < #" + tempIndate9 + "#" + _
                    ") as a7table " + _
                    "on atable.category_name = a7table.category_name union " + _
                    "select 'i','8月' as category_name,IIF(isnull(sum(a8table.in_out_money)),0,sum(a8table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate9 + "# AND input_date < #" + tempIndate10 + "#" + _
                    ") as a8table " + _
                    "on atable.category_name = a8table.category_name union " + _
                    "select 'j','9月' as category_name,IIF(isnull(sum(a9table.in_out_money)),0,sum(a9table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate10 + "# AND input_date < #" + tempIndate11 + "#" + _
                    ") as a9table " + _
                    "on atable.category_name = a9table.category_name union " + _
                    "select 'k','10月' as category_name,IIF(isnull(sum(a10table.in_out_money)),0,sum(a10table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate11 + "# AND input_date < #" + tempIndate12 + "#" + _
                    ") as a10table " + _
                    "on atable.category_name = a10table.category_name union " + _
                    "select 'l','11月' as category_name,IIF(isnull(sum(a11table.in_out_money)),0,sum(a11table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate12 + "# AND input_date < #" + tempIndate13 + "#" + _
                    ") as a11table " + _
                    "on atable.category_name = a11table.category_name union " + _
                    "select 'm','12月' as category_name,IIF(isnull(sum(a12table.in_out_money)),0,sum(a12table.in_out_money)) as id" + _
                    " from (SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                    " left join (select category_name,in_out_money from 収支 where category_name <> '99 口座間移動'" + _
                    " and category_division <> '予算支出'" + _
                    " and input_date >= #" + tempIndate13 + "# AND input_date < #" + tempIndate14 + "#" + _
                    ") as a12table " + _
                    "on atable.category_name = a12table.category_name "
            ' The year result is loaded the same way as the month one, but into yosanYearGraph.
            ' The adapter and DataSet are disposed after the report has been refreshed.
            mainForm.ds = New DataSet
            mainForm.da = New OleDb.OleDbDataAdapter(sqlStr, mainForm.cdc.cn)
            mainForm.da.Fill(mainForm.ds)
            yosanYearGraph.LocalReport.DataSources(0).Value = mainForm.ds.Tables(0)
            yosanYearGraph.RefreshReport()
            mainForm.da.Dispose()
            mainForm.ds.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the monthly budget grids for the period from mainForm.monthStartDay up to the end of
    ''' mainForm.monthEndDay. It then points the month graph and the label at that same
    ''' period.
    ''' </summary>
    Public Sub refresh_yosan_grid()
        ' Per expense category this query returns: the budget (0 if there is no 予算支出 row), the
        ' actual sum (0 if there are no records), the remainder, a literal '%' column, and the
        ' budget row's comment, or '' if there is none. The remainder is budget plus actual, but
        ' forced to 0 when the budget is 0. For example, 50000 and -30000 give 20000, and a budget
        ' of 0 gives 0 whatever was spent. The window includes the whole last day, through
        ' 23:59:59 of monthEndDay. Rows are sorted by category name.
        sqlStr = "select atable.category_name," + _
                "IIF(isnull(in_out_money),0,in_out_money)," + _
                "IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys)," + _
                "IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0,(in_out_money + " + _
                "IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys)))," + _
                "'%',IIF(isnull(btable.comment_area),'',btable.comment_area)" + _
                " from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" + _
                " left join (select category_name,comment_area,category_division,in_out_money from 収支 where category_division = '予算支出') as btable " + _
                "on atable.category_name = btable.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" + _
                " where category_name <> '99 口座間移動' " + _
                " and category_division <> '予算支出' " + _
                "and input_date >= #" + mainForm.monthStartDay + "# AND input_date <= #" + mainForm.monthEndDay + " 23:59:59#" + _
                " GROUP BY category_name ) as ctable " + _
                "on atable.category_name = ctable.category_name order by atable.category_name asc"
        ' The detail rows are passed to mainForm.dc.setDatagrid together with dgYosanA.
        mainForm.dc.setDatagrid(sqlStr, dgYosanA)

        ' The total row joins ctable on atable, as the detail grid does, so the actual-spending
        ' total also counts categories with no 予算支出 row. The remaining column follows the same
        ' rule as the detail grid: budget plus actual per budget row, and 0 where the budget is 0.
        sqlStr = "select '合計'," + _
                "sum(IIF(isnull(in_out_money),'0',in_out_money))," + _
                "IIF(isnull(sum(ctable.in_out_moneys)),0,sum(ctable.in_out_moneys))," + _
                "IIF(isnull((sum(IIF(isnull(in_out_money),0,in_out_money)))),0,sum(IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0," + _
                "(in_out_money + " + _
                "IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys)))))," + _
                "'%'" + _
                " from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable " + _
                " left join (select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable " + _
                "on atable.category_name = btable.category_name) " + _
                "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" + _
                " where category_name <> '99 口座間移動' " + _
                " and category_division <> '予算支出' " + _
                "and input_date >= #" + mainForm.monthStartDay + "# AND input_date <= #" + mainForm.monthEndDay + " 23:59:59#" + _
                " GROUP BY category_name ) as ctable " + _
                "on atable.category_name = ctable.category_name"

        ' The single 合計 row goes to dgYosanB, mirroring the layout used by setyosanindex_income.
        mainForm.dc.setDatagrid(sqlStr, dgYosanB)

        ' The month report is given the detail grid's data source, with its six columns. The
        ' report is not redrawn in this method; setYosanGraph(0) later replaces that source with
        ' its own three-column result and calls RefreshReport.
        yosanMonthGraph.LocalReport.DataSources(0).Value = dgYosanA.DataSource
        ' These fields are what setYosanGraph(0) reads. thisMonthEnd is computed from the
        ' untrimmed start, one month later.
        thisMonthYosan = mainForm.monthStartDay
        thisMonthEnd = Convert.ToDateTime(thisMonthYosan).AddMonths(1).ToString


        ' This cuts the time text off a full date-time string. For example, "2024/04/25 0:00:00"
        ' is 18 characters, and Remove(11, 7) leaves "2024/04/25 ". Strings of 11 characters or
        ' fewer are kept as they are. Later month-graph queries use this trimmed value.
        If thisMonthYosan.Length > 11 Then
            thisMonthYosan = thisMonthYosan.Remove(11, 7)
        End If
        ' The label's end date comes from the start plus one month minus one day, not from
        ' monthEndDay. For example, 2024/04/25 gives 2024/05/24. Remove(11, 7) on that text needs
        ' at least 18 characters.
        lb_yosan_index.Text = "予算と実績一覧（ 表示期間：" + thisMonthYosan + "～" + Convert.ToDateTime(thisMonthEnd).AddDays(-1).ToString.Remove(11, 7) + " ）"

        ' Both period-navigation buttons are enabled once the grids and period fields have been
        ' set for this period.
        bt_yosan_preview.Enabled = True
        bt_yosan_next.Enabled = True
    End Sub

End Class
