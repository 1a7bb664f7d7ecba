' Handles three buttons on the budget screen. Each one shows 処理中, runs a progress bar on the main
' form and ends with 完了 and Timer1 enabled. The set button writes the budget amount for one
' category into 収支 and refreshes the list. The view button chooses what to show from the
' graph/index radios and the view combo. The preview button moves the shown period back. The month
' views keep their period in the shared strings thisMonthYosan and thisMonthEnd, which preview
' shifts, and every query is built in sqlStr before the main form runs it.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms
Imports System.Text.RegularExpressions
Partial Public Class YosanControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Chooses between updating and inserting so that each category has one budget row, then resets
    ''' the inputs and marks the home view for refresh.
    ''' </summary>
    Private Sub bt_yosan_set_Click(sender As Object, e As EventArgs) Handles bt_yosan_set.Click

        '進捗表示設定
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100
        ' With Maximum 100 and Step 33, three PerformStep calls take the bar to 99 before it is
        ' hidden.
        mainForm.progressBar.Step = 33

        ' Single quotes are doubled in both texts because they are pasted inside quoted SQL
        ' literals, so a'b becomes a''b. A combo with no selection throws here, before anything is
        ' written.
        Dim c_cat As String = cb_yosan_cat.SelectedItem.ToString.Replace("'", "''")
        Dim c_com As String = Regex.Replace(tx_yosan_comment.Text.ToString, "'", "''")
        ' Convert.ToDecimal throws on an empty or non-numeric amount, so a bad amount stops the
        ' handler before any SQL runs.
        Dim c_mon As Decimal = Convert.ToDecimal(tb_yosan.Text)
        '予算額設定
        Dim chk_db As String

        mainForm.sqlStr = "select category_division from 収支 where category_name = '" & c_cat & "' and category_division = '予算支出'"
        ' The lookup gives back the division text only when a budget row for this category already
        ' exists. A second set for the same category therefore replaces the amount instead of
        ' adding another row.
        chk_db = mainForm.ces.execSqlReturn(mainForm.sqlStr)
        mainForm.progressBar.PerformStep()
        If chk_db = "予算支出" Then
            ' Updates every budget row of the category and stamps input_date with the current
            ' time, so the row records when the budget was last set.
            Me.sqlStr = "UPDATE 収支 SET input_date = now(),in_out_money = " & c_mon & ",comment_area = '" & c_com & "',category_name = '" & c_cat & "' WHERE category_division = '予算支出' and category_name = '" & c_cat & "'"
            mainForm.ces.execSql(sqlStr)
        Else
            ' First budget for this category: the row is created with the fixed division 予算支出,
            ' which the lookup above and the list queries filter on.
            Me.sqlStr = "INSERT INTO 収支(input_date,in_out_money,comment_area,category_name,category_division) VALUES(now()," & c_mon & ",'" & c_com & "','" & c_cat & "','予算支出')"
            mainForm.ces.execSql(sqlStr)
        End If

        '画面更新
        mainForm.progressBar.PerformStep()
        ' The refill runs after the write, so it reads the amount just stored.
        mainForm.YosanControl.refreshYosanIndex2()
        ' The refill makes new columns (Mono does not keep the old ones), so the list design is
        ' applied again, as the set-mode radio does after its refill.
        mainForm.dc.dg_design_yosan_b()

        ' The inputs go back to the first category and a zero amount. The set button stays
        ' disabled, so a repeated click cannot write the same amount twice.
        cb_yosan_cat.SelectedIndex = 0
        tb_yosan.Text = "0"

        bt_yosan_set.Enabled = False

        'ホームを正しい値に
        mainForm.home_need_refresh = True

        '完了メッセージ
        mainForm.progressBar.PerformStep()
        mainForm.progressBar.Visible = False
        mainForm.status_bar.Text = "完了"
        ' Timer1 is enabled once the work is done, after the status text reads 完了.
        mainForm.Timer1.Enabled = True
    End Sub 'bt_yosan_set_Click

    ''' <summary>
    ''' Fills and shows the current period for the chosen view. It also enables the preview and next
    ''' buttons, which step from that period.
    ''' </summary>
    Private Sub bt_yosan_view_Click(sender As Object, e As EventArgs) Handles bt_yosan_view.Click


        '進捗表示設定
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100
        mainForm.progressBar.Step = 33

        '更新
        If rb_yosan_graph.Checked = True Then
            ' Graph mode covers three cases. View 0 fills the month grid and shows the month
            ' graph. View 1 fills the year index and shows the year graph. Any other view shows
            ' the income index in the grid and switches the screen to index mode.
            If cb_yosan_view.SelectedIndex = 0 Then
                refresh_yosan_grid()
                mainForm.dc.dg_design_yosan_a()
                setYosanGraph(0)
                Me.yosanYearGraph.Visible = False
                Me.yosanMonthGraph.Visible = True
                dgYosanA.Visible = False

            Else

                If cb_yosan_view.SelectedIndex = 1 Then
                    setyosanindex(0)
                    setYosanGraph(1)
                    Me.yosanYearGraph.Visible = True
                    Me.yosanMonthGraph.Visible = False
                    dgYosanA.Visible = False
                Else
                    setyosanindex_income(0)
                    setYosanGraph(1)
                    Me.yosanYearGraph.Visible = False
                    Me.yosanMonthGraph.Visible = False
                    dgYosanA.Visible = True
                    ' Disabling both radios and checking the index radio means later preview
                    ' clicks for these views go to the index branch.
                    Me.rb_yosan_index.Enabled = False
                    Me.rb_yosan_graph.Enabled = False
                    Me.rb_yosan_index.Checked = True

                End If
            End If
        Else
            ' Index mode: views 0 and 1 use the flat grid and keep both radios usable. Views 2, 3
            ' and above use the tree grid and disable the radios.
            If cb_yosan_view.SelectedIndex = 0 Then
                refresh_yosan_grid()
                mainForm.dc.dg_design_yosan_a()
                rb_yosan_graph.Enabled = True
                rb_yosan_index.Enabled = True
                dgYosanA.Visible = True
                TreeGridView1.Visible = False
            Else
                If cb_yosan_view.SelectedIndex = 1 Then
                    setyosanindex(0)
                    rb_yosan_graph.Enabled = True
                    rb_yosan_index.Enabled = True
                    dgYosanA.Visible = True
                    TreeGridView1.Visible = False
                Else
                    If cb_yosan_view.SelectedIndex = 2 Then
                        set_ex_in(0)
                        rb_yosan_graph.Enabled = False
                        rb_yosan_index.Enabled = False
                        dgYosanA.Visible = False
                        TreeGridView1.Visible = True
                    Else
                        If cb_yosan_view.SelectedIndex = 3 Then
                            set_ex_out(0)
                            dgYosanA.Visible = False
                            TreeGridView1.Visible = True
                            rb_yosan_graph.Enabled = False
                            rb_yosan_index.Enabled = False
                        Else
                            set_ex_in_out(0)
                            dgYosanA.Visible = False
                            TreeGridView1.Visible = True
                            rb_yosan_graph.Enabled = False
                            rb_yosan_index.Enabled = False
                        End If
                    End If
                End If
            End If
            Me.yosanYearGraph.Visible = False
            Me.yosanMonthGraph.Visible = False
        End If

        bt_yosan_preview.Enabled = True
        bt_yosan_next.Enabled = True

        '完了メッセージ
        mainForm.progressBar.PerformStep()
        ' Only one step is taken in this handler, so the bar reaches 33 before it is hidden.
        mainForm.progressBar.Visible = False
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True
    End Sub 'bt_yosan_view_Click

    ''' <summary>
    ''' Steps the shown data back by one period. For view 0 it moves the month kept in
    ''' thisMonthYosan and rebuilds the grids here. The other views get argument 1 for the fill
    ''' methods that the view button calls with 0.
    ''' </summary>
    Private Sub bt_yosan_preview_Click(sender As Object, e As EventArgs) Handles bt_yosan_preview.Click

        '進捗表示設定
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100
        mainForm.progressBar.Step = 33


        If rb_yosan_graph.Checked = True Then
            If cb_yosan_view.SelectedIndex = 0 Then

                mainForm.progressBar.PerformStep()
                ' The start moves back one month and the end is set to one month after the new
                ' start. The range is a whole month, start included and end excluded: a start on
                ' the first of a month gives the previous calendar month.
                Me.thisMonthYosan = (Convert.ToDateTime(Me.thisMonthYosan)).AddMonths(-1).ToString
                Me.thisMonthEnd = (Convert.ToDateTime(Me.thisMonthYosan)).AddMonths(1).ToString
                ' One row per expense category from 費目設定テーブル. The columns are the budget (0 when
                ' there is none), the actual sum for the range (0 when there is none), and the
                ' budget plus that sum, which is 0 when no budget is set. Then come a literal %,
                ' which takes a column of its own, and the budget comment. Transfers (99 口座間移動)
                ' and budget rows are kept out of the actual sum.
                Me.sqlStr = "select atable.category_name,IIF(isnull(in_out_money),'0',in_out_money),IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys),IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0,(in_out_money + IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys))),'%',IIF(isnull(btable.comment_area),'',btable.comment_area) from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable  left join (select category_name,category_division,comment_area,in_out_money from 収支 where category_division = '予算支出') as btable on atable.category_name = btable.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動'  and category_division <> '予算支出' and input_date >= #" + Me.thisMonthYosan + "# AND input_date < #" + Me.thisMonthEnd + "# GROUP BY category_name ) as ctable on atable.category_name = ctable.category_name"

                mainForm.dc.setDatagrid(sqlStr, dgYosanA)
                mainForm.progressBar.PerformStep()
                ' The sums are joined on the category list, as in the per-category query, so
                ' spending in a category without a budget row also reaches the actual total.
                Me.sqlStr = "select '合計',sum(IIF(isnull(in_out_money),'0',in_out_money)),IIF(isnull(sum(ctable.in_out_moneys)),0,sum(ctable.in_out_moneys)),IIF(isnull((sum(IIF(isnull(in_out_money),0,in_out_money)))),0,sum(IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0,(in_out_money + IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys))))),'%' from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable  left join (select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable on atable.category_name = btable.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動'  and category_division <> '予算支出' and input_date >= #" + Me.thisMonthYosan + "# AND input_date < #" + Me.thisMonthEnd + "# GROUP BY category_name ) as ctable on atable.category_name = ctable.category_name"
                ' Total row labelled 合計 for the summary grid, built from the same joins and date
                ' range as the category list.
                mainForm.dc.setDatagrid(sqlStr, dgYosanB)
                mainForm.dc.dg_design_yosan_a()
                ' Remove(11, 7) keeps the first 11 characters of a date string whose time part is
                ' seven characters long, such as a date followed by 0:00:00. A shorter string
                ' throws. The end shown is thisMonthEnd minus one day, which is the last day
                ' inside the range.
                lb_yosan_index.Text = "予算と実績一覧（ 表示期間：" & Me.thisMonthYosan.Remove(11, 7) & "～" & (Convert.ToDateTime(Me.thisMonthEnd).AddDays(-1)).ToString.Remove(11, 7) & " ）"

                setYosanGraph(0)
                Me.yosanYearGraph.Visible = False
                Me.yosanMonthGraph.Visible = True
                dgYosanA.Visible = False
            Else
                ' The year view moves back through setyosanindex(1) and redraws the year graph
                ' with it.
                setyosanindex(1)
                setYosanGraph(1)
                Me.yosanYearGraph.Visible = True
                Me.yosanMonthGraph.Visible = False
                dgYosanA.Visible = False
            End If
        Else
            ' View 0 in index mode repeats the month shift and both queries of the graph branch,
            ' but draws no graph.
            If cb_yosan_view.SelectedIndex = 0 Then

                mainForm.progressBar.PerformStep()
                Me.thisMonthYosan = (Convert.ToDateTime(Me.thisMonthYosan)).AddMonths(-1).ToString
                Me.thisMonthEnd = (Convert.ToDateTime(Me.thisMonthYosan)).AddMonths(1).ToString
                Me.sqlStr = "select atable.category_name,IIF(isnull(in_out_money),'0',in_out_money),IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys),IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0,(in_out_money + IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys))),'%',IIF(isnull(btable.comment_area),'',btable.comment_area) from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable  left join (select category_name,category_division,comment_area,in_out_money from 収支 where category_division = '予算支出') as btable on atable.category_name = btable.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動'  and category_division <> '予算支出' and input_date >= #" + Me.thisMonthYosan + "# AND input_date < #" + Me.thisMonthEnd + "# GROUP BY category_name ) as ctable on atable.category_name = ctable.category_name"
                mainForm.dc.setDatagrid(sqlStr, dgYosanA)
                mainForm.progressBar.PerformStep()
                Me.sqlStr = "select '合計',sum(IIF(isnull(in_out_money),'0',in_out_money)),IIF(isnull(sum(ctable.in_out_moneys)),0,sum(ctable.in_out_moneys)),IIF(isnull((sum(IIF(isnull(in_out_money),0,in_out_money)))),0,sum(IIF(IIF(isnull(in_out_money),0,in_out_money) = 0,0,(in_out_money + IIF(isnull(ctable.in_out_moneys),0,ctable.in_out_moneys))))),'%' from ((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable  left join (select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable on atable.category_name = btable.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動'  and category_division <> '予算支出' and input_date >= #" + Me.thisMonthYosan + "# AND input_date < #" + Me.thisMonthEnd + "# GROUP BY category_name ) as ctable on atable.category_name = ctable.category_name"
                mainForm.dc.setDatagrid(sqlStr, dgYosanB)
                mainForm.dc.dg_design_yosan_a()
                lb_yosan_index.Text = "予算と実績一覧（ 表示期間：" & Me.thisMonthYosan.Remove(11, 7) & "～" & (Convert.ToDateTime(Me.thisMonthEnd).AddDays(-1)).ToString.Remove(11, 7) & " ）"
            Else
                ' Views 1 to 4 move back through their fill methods with argument 1, as in the
                ' graph branch.
                If cb_yosan_view.SelectedIndex = 1 Then
                    setyosanindex(1)
                Else
                    If cb_yosan_view.SelectedIndex = 2 Then
                        set_ex_in(1)
                    Else
                        If cb_yosan_view.SelectedIndex = 3 Then
                            set_ex_out(1)
                        Else
                            set_ex_in_out(1)
                        End If
                    End If

                End If
            End If
            Me.yosanYearGraph.Visible = False
            Me.yosanMonthGraph.Visible = False
            ' The [Ex] views (2 and above) show the tree grid, as the view button leaves them.
            dgYosanA.Visible = cb_yosan_view.SelectedIndex < 2
        End If
        '完了メッセージ
        mainForm.progressBar.PerformStep()
        mainForm.progressBar.Visible = False
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True
    End Sub 'bt_yosan_preview_Click


End Class
