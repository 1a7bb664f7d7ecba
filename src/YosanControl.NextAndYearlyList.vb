' Moves the budget screen forward one period and refills it. The next-button handler advances the
' shared month start (thisMonthYosan, thisMonthEnd), or the shared year (thisYearYosan) through
' setyosanindex. It then builds Access SQL that left-joins every expense category to its budget
' row and to actual sums from 収支 for each period. Each view fills two grids through
' mainForm.dc.setDatagrid: per-category rows go into dgYosanA and a single 合計 row into dgYosanB,
' after which a dg_design method lays them out and lb_yosan_index is rewritten with the period
' shown. Graph mode then draws setYosanGraph and hides dgYosanA, while list mode can also branch
' to the set_ex_* lists, and mainForm's status label and progress bar frame the whole run.
Partial Public Class YosanControl
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Shifts whichever view is selected one period forward. The new month or year is computed from
    ''' thisMonthYosan or thisYearYosan, so those shared fields must already hold the period
    ''' currently on screen.
    ''' </summary>
    Private Sub bt_yosan_next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_yosan_next.Click

        '実行中に何か処理していることをわからせるため、
        'ラベルにメッセージを表示し、ProgressBarを見せる
        mainForm.status_bar.Text = "処理中"
        ' Update repaints the status strip at once. The queries below run on the UI thread, so
        ' without it 処理中 would not be painted before the handler finishes.
        mainForm.StatusStrip1.Update()
        ' Reset to zero before the bar is shown, so a previous run's position does not appear.
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True

        ' Every path ends with one final step. The monthly paths step twice before it and the
        ' yearly ones once inside setyosanindex, so the bar reaches 99 or 66 of 100 before being
        ' hidden.
        mainForm.progressBar.Maximum = 100
        mainForm.progressBar.Step = 33

        If rb_yosan_graph.Checked = True Then
            ' Only SelectedIndex 0 takes the monthly path in graph mode; any other selection goes
            ' to the yearly graph, unlike list mode, which gives indexes 2 and up their own lists.
            If cb_yosan_view.SelectedIndex = 0 Then
                ' First progress step. The month is advanced before any query is built, so both
                ' queries and the heading use the new window.
                mainForm.progressBar.PerformStep()
                ' thisMonthYosan is kept as text, so it is parsed, moved one month on and turned
                ' back into text in the current culture's format; for example 2024/01/25 0:00:00
                ' becomes 2024/02/25 0:00:00.
                thisMonthYosan = Convert.ToDateTime(thisMonthYosan).AddMonths(1).ToString()
                ' The end is taken from the already advanced start, giving a half-open window,
                ' here from 2024/02/25 up to but not including 2024/03/25. The query that follows
                ' lists every 支出 category from 費目設定テーブル, left-joined to its 予算支出 row for the
                ' budget and to the window's summed amounts, leaving out 予算支出 rows and '99 口座間移動'.
                ' Its columns are name, budget, actual, budget plus actual, a literal '%' and the
                ' comment, with nulls turned into 0 or ''.
                thisMonthEnd = Convert.ToDateTime(thisMonthYosan).AddMonths(1).ToString
                '月額予算内容を構成するSQL文
                sqlStr = "select atable.category_name,IIF(isnull(in_out_money),'0',in_out_money),IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys)," &
                        "IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0,(in_out_money + IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys)))," &
                        "'%',IIF(isnull(btable.comment_area),'',btable.comment_area) from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable " &
                        " left join (select category_name,category_division,comment_area,in_out_money from 収支 where category_division = '予算支出') as btable" &
                        " on atable.category_name = btable.category_name)" &
                        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
                        " where category_name <> '99 口座間移動' " &
                        " and category_division <> '予算支出' and input_date >= #" & thisMonthYosan & "#" &
                        " AND input_date < #" & thisMonthEnd & "# GROUP BY category_name ) as ctable" &
                        " on atable.category_name = ctable.category_name"

                '月額予算グリッド作成
                mainForm.dc.setDatagrid(sqlStr, dgYosanA)

                ' Second step. For a category with budget 30000 and actual sum -12000, the fourth
                ' column shows 18000, while a category with no budget row shows 0 there whatever
                ' its actual sum. A category with several 予算支出 rows appears once per row, each
                ' with the same actual sum.
                mainForm.progressBar.PerformStep()
                ' The totals query repeats the same joins and window but folds them into one 合計
                ' row. The actual total becomes 0 when no category had any movement in the window,
                ' and the budget-plus-actual total falls back to 0 only when the join returns no
                ' rows at all.
                sqlStr = "select '合計',sum(IIF(isnull(in_out_money),'0',in_out_money))," &
                "IIF(isnull(sum(ctable.in_out_moneys)),0,sum(ctable.in_out_moneys))," &
                "IIF(isnull((sum(IIF(isnull(in_out_money),0,in_out_money)))),0," &
                "sum(IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0,(in_out_money + IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys)))))," &
                "'%' from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable " &
                " left join (select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable" &
                " on atable.category_name = btable.category_name)" &
                " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
                " where category_name <> '99 口座間移動' " &
                " and category_division <> '予算支出' and input_date >= #" & thisMonthYosan & "#" &
                " AND input_date < #" & thisMonthEnd & "# GROUP BY category_name ) as ctable" &
                " on atable.category_name = ctable.category_name"
                ' dgYosanB receives only the single 合計 row, kept apart from the category rows in
                ' dgYosanA.
                mainForm.dc.setDatagrid(sqlStr, dgYosanB)
                ' Called once both grids are filled, so the layout applies to the new contents.
                mainForm.dc.dg_design_yosan_a()
                ' The heading drops the time from the stored text: with a value such as 2024/02/25
                ' 0:00:00, removing seven characters from index 11 leaves the date. The end shown
                ' is thisMonthEnd minus one day, 2024/03/24, because the query excludes the end
                ' date itself.
                lb_yosan_index.Text = "予算と実績一覧（ 表示期間：" & thisMonthYosan.Remove(11, 7) & "～" & Convert.ToDateTime(thisMonthEnd).AddDays(-1).ToString.Remove(11, 7) & " ）"
                ' The monthly graph is drawn only after the grids and heading are refreshed.
                ' setYosanGraph(0) is paired with showing yosanMonthGraph, as setYosanGraph(1) is
                ' paired with yosanYearGraph.
                setYosanGraph(0)
                yosanYearGraph.Visible = False
                yosanMonthGraph.Visible = True
                ' dgYosanA has been filled but stays hidden in graph mode, so the graph takes its
                ' place on screen.
                dgYosanA.Visible = False
            Else
                '年額予算内容を構成するSQL文
                setyosanindex(2)
                ' setyosanindex(2) has already moved thisYearYosan one year on and refilled both
                ' grids, so the yearly graph is drawn for the new year.
                setYosanGraph(1)
                yosanYearGraph.Visible = True
                yosanMonthGraph.Visible = False
                dgYosanA.Visible = False
            End If
        Else
            ' List mode repeats the graph branch's monthly and yearly work without drawing graphs,
            ' and sends indexes 2, 3 and anything higher to their own list builders.
            If cb_yosan_view.SelectedIndex = 0 Then
                mainForm.progressBar.PerformStep()
                ' Same one-month advance as in graph mode, so both modes move the same
                ' thisMonthYosan and stay in step when the mode is switched.
                thisMonthYosan = Convert.ToDateTime(thisMonthYosan).AddMonths(1).ToString()
                thisMonthEnd = Convert.ToDateTime(thisMonthYosan).AddMonths(1).ToString
                '月額予算内容を構成するSQL文
                sqlStr = "select atable.category_name,IIF(isnull(in_out_money),'0',in_out_money),IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys)," &
                        "IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0,(in_out_money + IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys)))," &
                        "'%',IIF(isnull(btable.comment_area),'',btable.comment_area) from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable " &
                        " left join (select category_name,category_division,comment_area,in_out_money from 収支 where category_division = '予算支出') as btable" &
                        " on atable.category_name = btable.category_name)" &
                        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
                        " where category_name <> '99 口座間移動' " &
                        " and category_division <> '予算支出' and input_date >= #" & thisMonthYosan & "#" &
                        " AND input_date < #" & thisMonthEnd & "# GROUP BY category_name ) as ctable" &
                        " on atable.category_name = ctable.category_name"
                '月額予算グリッド作成
                mainForm.dc.setDatagrid(sqlStr, dgYosanA)

                ' Same totals row as the graph branch, again filling dgYosanB.
                mainForm.progressBar.PerformStep()
                sqlStr = "select '合計',sum(IIF(isnull(in_out_money),'0',in_out_money))," &
                "IIF(isnull(sum(ctable.in_out_moneys)),0,sum(ctable.in_out_moneys))," &
                "IIF(isnull((sum(IIF(isnull(in_out_money),0,in_out_money)))),0," &
                "sum(IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0,(in_out_money + IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys)))))," &
                "'%' from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable " &
                " left join (select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable" &
                " on atable.category_name = btable.category_name)" &
                " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
                " where category_name <> '99 口座間移動' " &
                " and category_division <> '予算支出' and input_date >= #" & thisMonthYosan & "#" &
                " AND input_date < #" & thisMonthEnd & "# GROUP BY category_name ) as ctable" &
                " on atable.category_name = ctable.category_name"
                mainForm.dc.setDatagrid(sqlStr, dgYosanB)
                mainForm.dc.dg_design_yosan_a()
                ' Same heading text and date trimming as the graph branch.
                lb_yosan_index.Text = "予算と実績一覧（ 表示期間：" & thisMonthYosan.Remove(11, 7) & "～" & Convert.ToDateTime(thisMonthEnd).AddDays(-1).ToString.Remove(11, 7) & " ）"
            Else
                ' Index 1 is the yearly list. Indexes 2, 3 and every higher one go to set_ex_in,
                ' set_ex_out and set_ex_in_out, each called with 2, the value that makes
                ' setyosanindex step a year forward.
                If cb_yosan_view.SelectedIndex = 1 Then
                    '年額予算内容を構成するSQL文
                    setyosanindex(2)
                Else
                    If cb_yosan_view.SelectedIndex = 2 Then
                        '月毎の収入金額を検索しリストに表示
                        set_ex_in(2)
                    Else
                        If cb_yosan_view.SelectedIndex = 3 Then
                            '月毎の支出金額を検索しリストに表示
                            set_ex_out(2)
                        Else
                            '月毎の収支金額を検索しリストに表示
                            set_ex_in_out(2)
                        End If
                    End If
                End If
            End If
            ' In list mode dgYosanA is shown, except for the [Ex] views (2 and above), which show the
            ' tree grid.
            yosanYearGraph.Visible = False
            yosanMonthGraph.Visible = False
            dgYosanA.Visible = cb_yosan_view.SelectedIndex < 2
        End If

        '最後のプログレスバーの処理
        mainForm.progressBar.PerformStep()

        '処理が終わったら、ステータスラベルとProgressBarを初期状態に戻す
        mainForm.progressBar.Visible = False
        ' The status switches from 処理中 to 完了 only after every query of the chosen view has run,
        ' since nothing in this handler runs in the background.
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Fills dgYosanA and dgYosanB with a twelve-month budget-versus-actual table for one year.
    ''' yiflag 0 jumps to the current year, 1 moves thisYearYosan back a year and any other value
    ''' moves it forward, so for 1 and 2 thisYearYosan must already hold the year on screen. Each
    ''' month's period starts on the day of mainForm.monthStartDay and ends just before the same day
    ''' of the following month.
    ''' </summary>
    Public Sub setyosanindex(ByVal yiflag As Integer)
        ' Thirteen period boundaries: MonthFirstA to MonthFirstK are January to November,
        ' MonthFirst is December, and MonthFirstLast is January of the next year, the exclusive
        ' end of the December period.
        Dim MonthFirst As String
        Dim MonthFirstA As String
        Dim MonthFirstB As String
        Dim MonthFirstC As String
        Dim MonthFirstD As String
        Dim MonthFirstE As String
        Dim MonthFirstF As String
        Dim MonthFirstG As String
        Dim MonthFirstH As String
        Dim MonthFirstI As String
        Dim MonthFirstJ As String
        Dim MonthFirstK As String
        Dim MonthFirstLast As String
        ' Day of the month on which every period begins; only the day part of
        ' mainForm.monthStartDay is used.
        Dim dayFirst As Integer

        ' The three branches differ only in how thisYearYosan is set; the boundary strings are
        ' built the same way each time.
        If yiflag = 0 Then
            ' Today.Year resets the year outright, so this branch needs no earlier state.
            thisYearYosan = Today.Year
            dayFirst = Convert.ToDateTime(mainForm.monthStartDay).Day

            ' Built as text for the SQL date literals: with year 2024 and start day 25 this gives
            ' 2024/01/25. The day is not zero-padded, so start day 5 gives 2024/01/5.
            MonthFirstA = thisYearYosan.ToString & "/01/" & dayFirst.ToString
            MonthFirstB = thisYearYosan.ToString & "/02/" & dayFirst.ToString
            MonthFirstC = thisYearYosan.ToString & "/03/" & dayFirst.ToString
            MonthFirstD = thisYearYosan.ToString & "/04/" & dayFirst.ToString
            MonthFirstE = thisYearYosan.ToString & "/05/" & dayFirst.ToString
            MonthFirstF = thisYearYosan.ToString & "/06/" & dayFirst.ToString
            MonthFirstG = thisYearYosan.ToString & "/07/" & dayFirst.ToString
            MonthFirstH = thisYearYosan.ToString & "/08/" & dayFirst.ToString
            MonthFirstI = thisYearYosan.ToString & "/09/" & dayFirst.ToString
            MonthFirstJ = thisYearYosan.ToString & "/10/" & dayFirst.ToString
            MonthFirstK = thisYearYosan.ToString & "/11/" & dayFirst.ToString
            MonthFirst = thisYearYosan.ToString & "/12/" & dayFirst.ToString
            ' The year is incremented only here, so with start day 25 the December period runs
            ' from 2024/12/25 up to 2025/01/25.
            MonthFirstLast = (thisYearYosan + 1).ToString & "/01/" & dayFirst.ToString
        ElseIf yiflag = 1 Then
            ' Moves back from whatever year is currently held, so repeated calls with 1 walk back
            ' one year per call.
            thisYearYosan -= 1
            dayFirst = Convert.ToDateTime(mainForm.monthStartDay).Day

            MonthFirstA = thisYearYosan.ToString & "/01/" & dayFirst.ToString
            MonthFirstB = thisYearYosan.ToString & "/02/" & dayFirst.ToString
            MonthFirstC = thisYearYosan.ToString & "/03/" & dayFirst.ToString
            MonthFirstD = thisYearYosan.ToString & "/04/" & dayFirst.ToString
            MonthFirstE = thisYearYosan.ToString & "/05/" & dayFirst.ToString
            MonthFirstF = thisYearYosan.ToString & "/06/" & dayFirst.ToString
            MonthFirstG = thisYearYosan.ToString & "/07/" & dayFirst.ToString
            MonthFirstH = thisYearYosan.ToString & "/08/" & dayFirst.ToString
            MonthFirstI = thisYearYosan.ToString & "/09/" & dayFirst.ToString
            MonthFirstJ = thisYearYosan.ToString & "/10/" & dayFirst.ToString
            MonthFirstK = thisYearYosan.ToString & "/11/" & dayFirst.ToString
            MonthFirst = thisYearYosan.ToString & "/12/" & dayFirst.ToString
            MonthFirstLast = (thisYearYosan + 1).ToString & "/01/" & dayFirst.ToString
        Else
            ' Any yiflag other than 0 or 1, including the 2 passed by the next button, moves
            ' forward one year.
            thisYearYosan += 1
            dayFirst = Convert.ToDateTime(mainForm.monthStartDay).Day

            MonthFirstA = thisYearYosan.ToString & "/01/" & dayFirst.ToString
            MonthFirstB = thisYearYosan.ToString & "/02/" & dayFirst.ToString
            MonthFirstC = thisYearYosan.ToString & "/03/" & dayFirst.ToString
            MonthFirstD = thisYearYosan.ToString & "/04/" & dayFirst.ToString
            MonthFirstE = thisYearYosan.ToString & "/05/" & dayFirst.ToString
            MonthFirstF = thisYearYosan.ToString & "/06/" & dayFirst.ToString
            MonthFirstG = thisYearYosan.ToString & "/07/" & dayFirst.ToString
            MonthFirstH = thisYearYosan.ToString & "/08/" & dayFirst.ToString
            MonthFirstI = thisYearYosan.ToString & "/09/" & dayFirst.ToString
            MonthFirstJ = thisYearYosan.ToString & "/10/" & dayFirst.ToString
            MonthFirstK = thisYearYosan.ToString & "/11/" & dayFirst.ToString
            MonthFirst = thisYearYosan.ToString & "/12/" & dayFirst.ToString
            MonthFirstLast = (thisYearYosan + 1).ToString & "/01/" & dayFirst.ToString
        End If

        '年額予算内容を構成するSQL文
        sqlStr = "select atable.category_name,IIF(isnull(in_out_money),0,in_out_money),IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys),IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys)," &
        "IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys),IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys),IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys),IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys)," &
        "IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys),IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys),IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys),IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys)," &
        "IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys),IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys)," &
        "(IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys) + IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys) +" &
        " IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys) + IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys) +" &
        " IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys) + IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys) +" &
        " IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys) + IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys) +" &
        " IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys) + IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys) +" &
        " IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys) +IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys)) as 年間計 from " &
        "((((((((((((((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" &
        " left join (select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable" &
        " on atable.category_name = btable.category_name)" &
        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstA & _
        "# AND input_date < #" & MonthFirstB & "# GROUP By category_name)" &
        " as a1table on atable.category_name = a1table.category_name)" &
        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstB & _
        "# AND input_date < #" & MonthFirstC & "# GROUP By category_name)" &
        " as a2table on atable.category_name = a2table.category_name)" &
        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstC & _
        "# AND input_date < #" & MonthFirstD & "# GROUP By category_name)" &
        " as a3table on atable.category_name = a3table.category_name)" &
        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstD & _
        "# AND input_date < #" & MonthFirstE & "# GROUP By category_name)" &
        " as a4table on atable.category_name = a4table.category_name)" &
        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstE & _
        "# AND input_date < #" & MonthFirstF & "# GROUP By category_name)" &
        " as a5table on atable.category_name = a5table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstF & _
        "# AND input_date < #" & MonthFirstG & "# GROUP By category_name)" &
        " as a6table on atable.category_name = a6table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstG & _
        "# AND input_date < #" & MonthFirstH & "# GROUP By category_name)" &
        " as a7table on atable.category_name = a7table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstH & _
        "# AND input_date < #" & MonthFirstI & "# GROUP By category_name)" &
        " as a8table on atable.category_name = a8table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstI & _
        "# AND input_date < #" & MonthFirstJ & "# GROUP By category_name)" &
        " as a9table on atable.category_name = a9table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstJ & _
        "# AND input_date < #" & MonthFirstK & "# GROUP By category_name)" &
        " as a10table on atable.category_name = a10table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstK & _
        "# AND input_date < #" & MonthFirst & "# GROUP By category_name)" &
        " as a11table on atable.category_name = a11table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirst & _
        "# AND input_date < #" & MonthFirstLast & "# GROUP By category_name)" &
        " as a12table on atable.category_name = a12table.category_name)"
        '年額予算グリッド作成
        mainForm.dc.setDatagrid(sqlStr, dgYosanA)

        ' dgYosanA now holds one row per 支出 category: the name, its 予算支出 amount, and twelve
        ' monthly sums of 収支 that leave out 予算支出 rows and '99 口座間移動', each 0 when the month had
        ' none. The row ends with 年間計, the sum of the twelve months. Access SQL needs each chained
        ' join wrapped in its own parentheses, hence the run of opening brackets before the first
        ' SELECT.
        mainForm.progressBar.PerformStep()
        ' The totals query reuses the same joins and boundaries but sums every column across
        ' categories into one 合計 row, with null sums turned into 0. Its fifteen columns therefore
        ' line up with the category grid's, ending with the year's overall total.
        sqlStr = "select '合計',IIF(isnull(sum(btable.in_out_money)),0,sum(btable.in_out_money)),IIF(isnull(sum(a1table.in_out_moneys)),0,sum(a1table.in_out_moneys)),IIF(isnull(sum(a2table.in_out_moneys)),0,sum(a2table.in_out_moneys))," &
        "IIF(isnull(sum(a3table.in_out_moneys)),0,sum(a3table.in_out_moneys)),IIF(isnull(sum(a4table.in_out_moneys)),0,sum(a4table.in_out_moneys)),IIF(isnull(sum(a5table.in_out_moneys)),0,sum(a5table.in_out_moneys)),IIF(isnull(sum(a6table.in_out_moneys)),0,sum(a6table.in_out_moneys)),IIF(isnull(sum(a7table.in_out_moneys)),0,sum(a7table.in_out_moneys)),IIF(isnull(sum(a8table.in_out_moneys)),0,sum(a8table.in_out_moneys)),IIF(isnull(sum(a9table.in_out_moneys)),0,sum(a9table.in_out_moneys)),IIF(isnull(sum(a10table.in_out_moneys)),0,sum(a10table.in_out_moneys))," &
        "IIF(isnull(sum(a11table.in_out_moneys)),0,sum(a11table.in_out_moneys)),IIF(isnull(sum(a12table.in_out_moneys)),0,sum(a12table.in_out_moneys))," &
        "sum((IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys) + IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys) + IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys) + IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys) + IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys) + IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys) + IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys) + IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys) + IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys) + IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys) + IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys) +IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys))) from ((((((((((((((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable" &
        " left join (select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable" &
        " on atable.category_name = btable.category_name)" &
        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstA & _
        "# AND input_date < #" & MonthFirstB & "# GROUP By category_name)" &
        " as a1table on atable.category_name = a1table.category_name)" &
        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstB & _
        "# AND input_date < #" & MonthFirstC & "# GROUP By category_name)" &
        " as a2table on atable.category_name = a2table.category_name)" &
        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstC & _
        "# AND input_date < #" & MonthFirstD & "# GROUP By category_name)" &
        " as a3table on atable.category_name = a3table.category_name)" &
        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstD & _
        "# AND input_date < #" & MonthFirstE & "# GROUP By category_name)" &
        " as a4table on atable.category_name = a4table.category_name)" &
        " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstE & _
        "# AND input_date < #" & MonthFirstF & "# GROUP By category_name)" &
        " as a5table on atable.category_name = a5table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstF & _
        "# AND input_date < #" & MonthFirstG & "# GROUP By category_name)" &
        " as a6table on atable.category_name = a6table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstG & _
        "# AND input_date < #" & MonthFirstH & "# GROUP By category_name)" &
        " as a7table on atable.category_name = a7table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstH & _
        "# AND input_date < #" & MonthFirstI & "# GROUP By category_name)" &
        " as a8table on atable.category_name = a8table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstI & _
        "# AND input_date < #" & MonthFirstJ & "# GROUP By category_name)" &
        " as a9table on atable.category_name = a9table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstJ & _
        "# AND input_date < #" & MonthFirstK & "# GROUP By category_name)" &
        " as a10table on atable.category_name = a10table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirstK & _
        "# AND input_date < #" & MonthFirst & "# GROUP By category_name)" &
        " as a11table on atable.category_name = a11table.category_name)" &
         " left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支" &
        " where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & MonthFirst & _
        "# AND input_date < #" & MonthFirstLast & "# GROUP By category_name)" &
        " as a12table on atable.category_name = a12table.category_name)"
        '年額予算グリッド作成
        mainForm.dc.setDatagrid(sqlStr, dgYosanB)
        ' Layout for the yearly grids is applied after both are filled, as the monthly path does
        ' with dg_design_yosan_a.
        mainForm.dc.dg_design_yosan_year()
        ' The heading shows only the year, such as 2024年, even when the start day puts part of the
        ' December period in January of the following year.
        lb_yosan_index.Text = "予算と実績一覧（ 表示期間：" & thisYearYosan & "年 ）"

    End Sub

End Class
