' Runs the search screen of a household ledger: it turns the range and option controls into a
' query through mainForm.csm.searchSqlMake, fills dgSearchIndex with the rows and dgSearchSum with
' their total, then styles both grids and updates the result label, the page buttons and any
' chart. The search, previous and next buttons differ mainly in the argument passed to
' searchSqlMake. Edit and delete re-run mainForm.sqlStr, which holds the last query from any of
' the three buttons. Much of the state sits on mainForm: sqlStr, search_range, search_option,
' updatedTrueFalse, the progress bar and the refresh flags.
Imports System.ComponentModel
Public Class SearchControl

    ''' <summary>
    ''' The check states must be copied to mainForm before searchSqlMake runs. The bar is set to 100
    ''' in steps of 20. This handler performs two steps, so the bar reaches 40 before it is hidden.
    ''' </summary>
    Private Sub bt_search_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_search.Click
        mainForm.search_range = ch_range.CheckState
        mainForm.search_option = ch_option.CheckState
        mainForm.status_bar.Text = "実行中"
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100
        mainForm.progressBar.Step = 20

        Try
            ' Argument 0 is used by the search button; the previous and next buttons pass 1 and 2.
            mainForm.sqlStr = mainForm.csm.searchSqlMake(0)

            ' Only the search button keeps this copy. Delete and edit re-run sqlStr, which the
            ' previous and next buttons overwrite.
            mainForm.sqlSearchString = mainForm.sqlStr

            ' The grid has to be filled first, because every later step reads its column count,
            ' row count or DataSource.
            mainForm.dc.set_datagrid(mainForm.sqlStr, dgSearchIndex)

            Dim sqlStrSum As String
            ' The search query becomes a subquery, so it must return an in_out_money column. The
            ' result is one row: the label 収支合計 and the sum. For example, rows of 1000 and -300
            ' give 700. If the search returns no rows, the sum is whatever SQL SUM yields for an
            ' empty set.
            sqlStrSum = "select '収支合計',sum(in_out_money) from (" & mainForm.sqlStr & ")"
            mainForm.dc.set_datagrid(sqlStrSum, dgSearchSum)
            mainForm.progressBar.PerformStep()

            ' The column count of the new result picks the styling. More than 3 columns uses the
            ' design/inout_color4 pair; 3 or fewer uses design2/inout_color2. The sum grid follows
            ' the same test below.
            If dgSearchIndex.Columns.Count > 3 Then
                mainForm.dc.dg_search_design()
                mainForm.dc.dg_search_inout_color4()
            Else
                mainForm.dc.dg_search_design2()
                mainForm.dc.dg_search_inout_color2()
            End If

            If dgSearchIndex.Columns.Count > 3 Then
                mainForm.dc.dg_search_sum_design()
                mainForm.dc.dg_search_sum_color()
            Else
                mainForm.dc.dg_search_sum_design2()
                mainForm.dc.dg_search_sum_color()
            End If
            ' The day-of-week styling is applied only when none of the month, year, 費目, det or acc
            ' groupings is checked. rb_date_group is not in the test, so date grouping still gets
            ' it.
            If rb_month_group.Checked = False And rb_year_group.Checked = False And rb_cat.Checked = False And rb_det.Checked = False And rb_acc.Checked = False Then
                mainForm.dc.dg_sunday_saturday(dgSearchIndex)
            End If


            ' The label is built from dgSearchIndex.Rows.Count and lbIsRange, so it must come
            ' after the grid is refilled.
            mainForm.SearchControl.setSearchResult()

            mainForm.SearchControl.enDisBottun()
            graphChange()
            ' Only this button saves and reloads the keyword list; previous and next leave the
            ' keyword combo unchanged.
            If rb_keyword.Checked = True Then
                mainForm.cb.saveComboKeywordSearch()
                mainForm.cb.setComboKeywordSearch()
            End If
            ' Print preview is offered only when the result has more than two columns.
            If dgSearchIndex.Columns.Count > 2 Then
                mainForm.印刷プレビューToolStripMenuItem.Enabled = True
            Else
                mainForm.印刷プレビューToolStripMenuItem.Enabled = False

            End If
            ' The grid may select a row while it is filled. Clearing the selection here means the
            ' context menu starts out with nothing selected.
            dgSearchIndex.ClearSelection()

        Catch ex As Exception
            ' A failure at any step ends the try block, so later steps such as the label and the
            ' chart keep their old state. The status and progress reset below still runs.
            MsgBox("抽出実行時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
        mainForm.progressBar.PerformStep()
        mainForm.progressBar.Visible = False
        mainForm.status_bar.Text = "完了"
        ' Timer1 is enabled after every run, whether or not an error occurred.
        mainForm.Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Repeats the search flow with searchSqlMake(1). It leaves sqlSearchString, the keyword list
    ''' and the print-preview menu item unchanged.
    ''' </summary>
    Private Sub bt_preview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_preview.Click
        mainForm.search_range = ch_range.CheckState
        mainForm.search_option = ch_option.CheckState
        mainForm.status_bar.Text = "実行中"
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100
        mainForm.progressBar.Step = 20
        Try
            mainForm.sqlStr = mainForm.csm.searchSqlMake(1)
            mainForm.dc.set_datagrid(mainForm.sqlStr, dgSearchIndex)

            Dim sqlStrSum As String
            sqlStrSum = "select '収支合計',sum(in_out_money) from (" & mainForm.sqlStr & ")"
            mainForm.dc.set_datagrid(sqlStrSum, dgSearchSum)


            mainForm.progressBar.PerformStep()
            If dgSearchIndex.Columns.Count > 3 Then
                mainForm.dc.dg_search_design()
                mainForm.dc.dg_search_inout_color4()
            Else
                mainForm.dc.dg_search_design2()
                mainForm.dc.dg_search_inout_color2()
            End If
            If dgSearchIndex.Columns.Count > 3 Then
                mainForm.dc.dg_search_sum_design()
                mainForm.dc.dg_search_sum_color()
            Else
                mainForm.dc.dg_search_sum_design2()
                mainForm.dc.dg_search_sum_color()
            End If

            If rb_month_group.Checked = False And rb_year_group.Checked = False And rb_cat.Checked = False And rb_det.Checked = False And rb_acc.Checked = False Then
                mainForm.dc.dg_sunday_saturday(dgSearchIndex)
            End If

            mainForm.SearchControl.setSearchResult()
            mainForm.SearchControl.enDisBottun()
            graphChange()

            dgSearchIndex.ClearSelection()

        Catch ex As Exception
            MsgBox("抽出実行時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
        mainForm.progressBar.PerformStep()
        mainForm.progressBar.Visible = False
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Repeats the search flow with searchSqlMake(2) and has the same omissions as the previous
    ''' button.
    ''' </summary>
    Private Sub bt_next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_next.Click
        mainForm.search_range = ch_range.CheckState
        mainForm.search_option = ch_option.CheckState

        mainForm.status_bar.Text = "実行中"
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True
        mainForm.progressBar.Maximum = 100
        mainForm.progressBar.Step = 20
        Try
            mainForm.sqlStr = mainForm.csm.searchSqlMake(2)
            mainForm.dc.set_datagrid(mainForm.sqlStr, dgSearchIndex)

            Dim sqlStrSum As String
            sqlStrSum = "select '収支合計',sum(in_out_money) from (" & mainForm.sqlStr & ")"
            mainForm.dc.set_datagrid(sqlStrSum, dgSearchSum)


            mainForm.progressBar.PerformStep()
            If dgSearchIndex.Columns.Count > 3 Then
                mainForm.dc.dg_search_design()
                mainForm.dc.dg_search_inout_color4()
            Else
                mainForm.dc.dg_search_design2()
                mainForm.dc.dg_search_inout_color2()
            End If
            If dgSearchIndex.Columns.Count > 3 Then
                mainForm.dc.dg_search_sum_design()
                mainForm.dc.dg_search_sum_color()
            Else
                mainForm.dc.dg_search_sum_design2()
                mainForm.dc.dg_search_sum_color()
            End If

            If rb_month_group.Checked = False And rb_year_group.Checked = False And rb_cat.Checked = False And rb_det.Checked = False And rb_acc.Checked = False Then
                mainForm.dc.dg_sunday_saturday(dgSearchIndex)
            End If

            mainForm.SearchControl.setSearchResult()
            mainForm.SearchControl.enDisBottun()
            graphChange()

            dgSearchIndex.ClearSelection()

        Catch ex As Exception
            MsgBox("抽出実行時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
        mainForm.progressBar.PerformStep()
        mainForm.progressBar.Visible = False
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Handles ch_option. Checking it enables the keyword/group choice and defaults to keyword
    ''' mode. Unchecking it clears and disables every grouping control.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ch_option.CheckedChanged
        If ch_option.Checked = True Then
            rb_keyword.Enabled = True
            rb_group.Enabled = True
            rb_keyword.Checked = True
            cb_search_keyword.Enabled = True
            ch_remove.Enabled = True
        Else
            rb_det.Checked = False
            rb_acc.Checked = False
            rb_group.Checked = False
            rb_keyword.Checked = False
            rb_date_group.Checked = False
            rb_month_group.Checked = False
            rb_year_group.Checked = False
            ' Setting rb_cat to True and then to False leaves it unchecked. In WinForms, checking
            ' a RadioButton with AutoCheck also clears its siblings in the same container.
            rb_cat.Checked = True
            rb_cat.Checked = False
            ' Previous/next are disabled only when both checkboxes are off. Otherwise their state
            ' is left to enDisBottun.
            If ch_range.Checked = False Then
                bt_preview.Enabled = False
                bt_next.Enabled = False
            End If
            cb_search_keyword.Enabled = False
            rb_keyword.Enabled = False
            rb_group.Enabled = False
            rb_cat.Enabled = False
            rb_det.Enabled = False
            rb_acc.Enabled = False
            rb_date_group.Enabled = False
            rb_month_group.Enabled = False
            rb_year_group.Enabled = False
            ch_remove.Enabled = False
        End If
        ' Search stays available while at least one of range or option is checked.
        If ch_range.Checked = False And ch_option.Checked = False Then
            bt_search.Enabled = False
        Else
            bt_search.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Handles ch_range. Checking it enables the period choices and selects rb_today as the
    ''' default. Unchecking it also disables the custom date pickers.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ch_range.CheckedChanged
        If ch_range.Checked = True Then
            rb_month.Enabled = True
            rb_year.Enabled = True
            all_range.Enabled = True
            rb_today.Enabled = True
            rb_week.Enabled = True
            rb_custom.Enabled = True
            rb_today.Checked = True
        Else
            rb_month.Enabled = False
            rb_year.Enabled = False
            all_range.Enabled = False
            rb_today.Enabled = False
            rb_week.Enabled = False
            rb_custom.Enabled = False
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
            If ch_option.Checked = False Then
                bt_preview.Enabled = False
                bt_next.Enabled = False
            End If
        End If
        If ch_option.Checked = False And ch_range.Checked = False Then
            bt_search.Enabled = False
        Else
            bt_search.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The date pickers and their labels are usable only in custom mode. Previous/next are then
    ''' re-evaluated from lbIsRange.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_custom.CheckedChanged
        If rb_custom.Checked = True Then
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
            lb_range_start.Enabled = True
            lb_range_end.Enabled = True
        Else
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
            lb_range_start.Enabled = False
            lb_range_end.Enabled = False
        End If
        mainForm.SearchControl.enDisBottun()
    End Sub

    ''' <summary>
    ''' It does not test rb_keyword.Checked, so it runs the same way when the button is unchecked.
    ''' The final enabled state therefore also depends on rb_group's handler.
    ''' </summary>
    Private Sub rb_keyword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_keyword.CheckedChanged
        cb_search_keyword.Enabled = True
        ch_remove.Enabled = True
        rb_cat.Enabled = False
        rb_det.Enabled = False
        rb_acc.Enabled = False
        rb_date_group.Enabled = False
        rb_month_group.Enabled = False
        rb_year_group.Enabled = False

    End Sub

    ''' <summary>
    ''' Like the keyword handler, this runs on both check and uncheck. Either way it enables the
    ''' grouping radios and disables the keyword box and ch_remove.
    ''' </summary>
    Private Sub rb_group_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_group.CheckedChanged
        rb_cat.Enabled = True
        rb_det.Enabled = True
        rb_acc.Enabled = True
        ' Grouping defaults to 費目 when rb_group is checked. When it is unchecked the grouping
        ' choice is cleared, as turning the option off does, so keyword searches group nothing.
        rb_cat.Checked = True
        If rb_group.Checked = False Then rb_cat.Checked = False
        rb_date_group.Enabled = True
        rb_month_group.Enabled = True
        rb_year_group.Enabled = True
        cb_search_keyword.Enabled = False
        ch_remove.Enabled = False
    End Sub

    ''' <summary>
    ''' Switching to or from the whole-period option re-evaluates previous/next from lbIsRange.
    ''' </summary>
    Private Sub all_range_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles all_range.CheckedChanged
        mainForm.SearchControl.enDisBottun()
    End Sub
    ''' <summary>
    ''' After a user sort, only the row colouring and the day-of-week styling are reapplied; the
    ''' column design is left as it was. The same column-count and grouping tests as the search flow
    ''' choose which methods run.
    ''' </summary>
    Private Sub dg_search_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSearchIndex.Sorted
        Try
            If dgSearchIndex.Columns.Count > 3 Then
                mainForm.dc.dg_search_inout_color4()
            Else
                mainForm.dc.dg_search_inout_color2()
            End If

            If rb_month_group.Checked = False And rb_year_group.Checked = False And rb_cat.Checked = False And rb_det.Checked = False And rb_acc.Checked = False Then
                mainForm.dc.dg_sunday_saturday(dgSearchIndex)
            End If
        Catch ex As Exception
            MsgBox("抽出結果一覧のsort時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Refreshes a chart only when rb_graph is checked. det uses ReportViewer2, acc uses
    ''' ReportViewer3, and the date, month or year groupings and every other case use ReportViewer1.
    ''' Each report must have at least one data source, because Item(0) is replaced with the grid's
    ''' DataSource. Unlike rb_graph_CheckedChanged, it leaves the grid's visibility alone.
    ''' </summary>
    Public Sub graphChange()
        If rb_graph.Checked = True Then
            If rb_det.Checked = True Then
                ReportViewer2.Visible = True
                ReportViewer1.Visible = False
                ReportViewer3.Visible = False
                ReportViewer2.LocalReport.DataSources.Item(0).Value = dgSearchIndex.DataSource
                ReportViewer2.RefreshReport()
            ElseIf rb_acc.Checked = True Then
                ReportViewer1.Visible = False
                ReportViewer2.Visible = False
                ReportViewer3.Visible = True
                ReportViewer3.LocalReport.DataSources.Item(0).Value = dgSearchIndex.DataSource
                ReportViewer3.RefreshReport()
            ElseIf rb_date_group.Checked = True Or rb_month_group.Checked = True Or rb_year_group.Checked = True Then
                ReportViewer1.Visible = True
                ReportViewer2.Visible = False
                ReportViewer3.Visible = False
                ReportViewer1.LocalReport.DataSources.Item(0).Value = dgSearchIndex.DataSource
                ReportViewer1.RefreshReport()
            Else
                ReportViewer2.Visible = False
                ReportViewer3.Visible = False
                ReportViewer1.Visible = True
                ReportViewer1.LocalReport.DataSources.Item(0).Value = dgSearchIndex.DataSource
                ReportViewer1.RefreshReport()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When chart mode is turned on, the grid is hidden and one viewer is shown, chosen as in
    ''' graphChange. Turning it off restores the grid and hides all three viewers.
    ''' </summary>
    Public Sub rb_graph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_graph.CheckedChanged
        If rb_graph.Checked = True Then
            mainForm.status_bar.Text = "処理中"
            ' Update repaints the status strip now, so 処理中 appears before the report refresh
            ' blocks the UI thread.
            mainForm.StatusStrip1.Update()
            mainForm.progressBar.Value = 0
            mainForm.progressBar.Visible = True
            mainForm.progressBar.Maximum = 100
            ' Two steps of 50 take the bar from 0 to 100: one inside whichever branch runs and one
            ' after the branches.
            mainForm.progressBar.Step = 50

            If rb_det.Checked = True Then
                mainForm.progressBar.PerformStep()
                ReportViewer1.Visible = False
                ReportViewer2.Visible = True
                ReportViewer3.Visible = False
                dgSearchIndex.Visible = False

                ReportViewer2.LocalReport.DataSources.Item(0).Value = dgSearchIndex.DataSource
                ReportViewer2.RefreshReport()
            ElseIf rb_acc.Checked = True Then
                mainForm.progressBar.PerformStep()
                ReportViewer1.Visible = False
                ReportViewer2.Visible = False
                ReportViewer3.Visible = True
                dgSearchIndex.Visible = False

                ReportViewer3.LocalReport.DataSources.Item(0).Value = dgSearchIndex.DataSource
                ReportViewer3.RefreshReport()
            ElseIf rb_date_group.Checked = True Or rb_month_group.Checked = True Or rb_year_group.Checked = True Then
                mainForm.progressBar.PerformStep()
                ReportViewer1.Visible = True
                ReportViewer2.Visible = False
                ReportViewer3.Visible = False
                dgSearchIndex.Visible = False

                ReportViewer1.LocalReport.DataSources.Item(0).Value = dgSearchIndex.DataSource
                ReportViewer1.RefreshReport()

            Else
                mainForm.progressBar.PerformStep()
                ReportViewer1.Visible = True
                ReportViewer2.Visible = False
                ReportViewer3.Visible = False
                dgSearchIndex.Visible = False

                ReportViewer1.LocalReport.DataSources.Item(0).Value = dgSearchIndex.DataSource
                ReportViewer1.RefreshReport()
            End If
            mainForm.progressBar.PerformStep()
            mainForm.progressBar.Visible = False
            mainForm.status_bar.Text = "完了"
            mainForm.Timer1.Enabled = True

        Else
            dgSearchIndex.Visible = True
            ReportViewer1.Visible = False
            ReportViewer2.Visible = False
            ReportViewer3.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Any other lbIsRange value, including "all" and "custom", disables both page buttons.
    ''' </summary>
    Public Sub enDisBottun()
        '「今日」「今週」「今月」「今年」選択時のみ活性化
        If lbIsRange.Text = "today" Or lbIsRange.Text = "week" Or lbIsRange.Text = "month" Or lbIsRange.Text = "year" Then
            bt_preview.Enabled = True
            bt_next.Enabled = True
        Else
            bt_preview.Enabled = False
            bt_next.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Re-runs a given query with the same grid, sum, styling, label and chart steps as the search
    ''' button, but without a Try. Errors therefore reach the caller; the delete handler catches
    ''' them. It does not reset the progress bar or clear the selection.
    ''' </summary>
    Public Sub refreshSearchIndex(ByVal sqlStr As String)

        mainForm.dc.set_datagrid(sqlStr, dgSearchIndex)
        Dim sqlStrSum As String
        ' The wrapped form requires the query to return an in_out_money column, as in the search
        ' handlers.
        sqlStrSum = "select '収支合計',sum(in_out_money) from (" & sqlStr & ")"

        mainForm.dc.set_datagrid(sqlStrSum, dgSearchSum)
        mainForm.progressBar.PerformStep()
        If dgSearchIndex.Columns.Count > 3 Then
            mainForm.dc.dg_search_design()
            mainForm.dc.dg_search_inout_color4()
        Else
            mainForm.dc.dg_search_design2()
            mainForm.dc.dg_search_inout_color2()
        End If
        If dgSearchIndex.Columns.Count > 3 Then
            mainForm.dc.dg_search_sum_design()
            mainForm.dc.dg_search_sum_color()
        Else
            mainForm.dc.dg_search_sum_design2()
            mainForm.dc.dg_search_sum_color()
        End If

        If rb_month_group.Checked = False And rb_year_group.Checked = False And rb_cat.Checked = False And rb_det.Checked = False And rb_acc.Checked = False Then
            mainForm.dc.dg_sunday_saturday(dgSearchIndex)
        End If
        setSearchResult()
        enDisBottun()
        graphChange()
        If dgSearchIndex.Columns.Count > 2 Then
            mainForm.印刷プレビューToolStripMenuItem.Enabled = True
        Else
            mainForm.印刷プレビューToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the heading from the row count and the period in lbIsRange. lbSqlDate holds the
    ''' period start. Each Substring(0, 10) takes the first ten characters, which assumes the date
    ''' text starts with a ten-character date in the current culture.
    ''' </summary>
    Public Sub setSearchResult()
        Select Case lbIsRange.Text
            Case "today"
                lb_search_result.Text = "抽出結果一覧( 抽出件数： " & dgSearchIndex.Rows.Count & "件、 抽出期間：" & lbSqlDate.Text.Substring(0, 10) & " )"
            Case "week"
                ' A week ends six days after its start, so a 7-day span is shown. A start on day 1
                ' shows 1 to 7.
                lb_search_result.Text = "抽出結果一覧( 抽出件数： " & dgSearchIndex.Rows.Count & "件、 抽出期間：" & lbSqlDate.Text.Substring(0, 10) & " ～ " & Convert.ToDateTime(lbSqlDate.Text).AddDays(6).ToString.Substring(0, 10) & " )"
            Case "month"
                ' The end date is one month after the start, minus one day. A start on the 1st of
                ' a 30-day month ends on the 30th.
                lb_search_result.Text = "抽出結果一覧( 抽出件数： " & dgSearchIndex.Rows.Count & "件、 抽出期間：" & lbSqlDate.Text.Substring(0, 10) & " ～ " & Convert.ToDateTime(lbSqlDate.Text).AddMonths(1).AddDays(-1).ToString.Substring(0, 10) & " )"
            Case "year"
                ' Only the first four characters of lbSqlDate are shown, giving the year alone.
                lb_search_result.Text = "抽出結果一覧( 抽出件数： " & dgSearchIndex.Rows.Count & "件、 抽出期間：" & lbSqlDate.Text.Substring(0, 4) & " )"
            Case "all"
                lb_search_result.Text = "抽出結果一覧( 抽出件数： " & dgSearchIndex.Rows.Count & "件、 抽出期間：全期間" & " )"
            Case "custom"
                lb_search_result.Text = "抽出結果一覧( 抽出件数： " & dgSearchIndex.Rows.Count & "件、 抽出期間：" & DateTimePicker1.Value.ToString.Substring(0, 10) & " ～ " & DateTimePicker2.Value.ToString.Substring(0, 10) & " )"
            Case Else
                ' An unrecognised range is labelled as the whole period, the same as "all".
                lb_search_result.Text = "抽出結果一覧( 抽出件数： " & dgSearchIndex.Rows.Count & "件、 抽出期間：全期間" & " )"
        End Select
        If rb_keyword.Checked = True Then
            ' The keyword is appended after a full-width space, and only in keyword mode.
            lb_search_result.Text = lb_search_result.Text & "　(キーワード：" & cb_search_keyword.Text & ")"
        End If
    End Sub


    ''' <summary>
    ''' A class-level loop counter shared by the edit, delete and context-menu loops. Each For
    ''' resets it, so no value carries over between handlers.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Opens inputedUpdate with inputOrSearch = 2 and the record ids of the selected rows taken
    ''' from column 6. One row fills recordIds(0). Any other count, including zero, fills
    ''' recordIdsSearch. After the dialog closes, the current results are refreshed if
    ''' mainForm.updatedTrueFalse is set.
    ''' </summary>
    Private Sub 修正ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修正ToolStripMenuItem.Click
        Try
            If dgSearchIndex.SelectedRows.Count = 1 Then
                Dim inputedUpdateForm As inputedUpdate = New inputedUpdate(dgSearchIndex.SelectedRows.Count)
                inputedUpdateForm.inputOrSearch = 2
                Dim rc_str As String = dgSearchIndex.SelectedRows(0).Cells(6).Value.ToString
                Dim kin As String = dgSearchIndex.SelectedRows(0).Cells(4).Value.ToString
                Dim cat As String = dgSearchIndex.SelectedRows(0).Cells(3).Value.ToString
                ' Convert.ToInt32 throws on non-numeric id text. The catch below then reports it.
                inputedUpdateForm.recordIds(0) = Convert.ToInt32(rc_str)
                inputedUpdateForm.ShowDialog()
                inputedUpdateForm.Dispose()
            Else
                Dim inputedUpdateForm As inputedUpdate = New inputedUpdate(dgSearchIndex.SelectedRows.Count)
                inputedUpdateForm.inputOrSearch = 2

                For i = 0 To dgSearchIndex.SelectedRows.Count - 1
                    inputedUpdateForm.recordIdsSearch(i) = Convert.ToInt32(dgSearchIndex.SelectedRows(i).Cells(6).Value)
                Next

                inputedUpdateForm.ShowDialog()
                inputedUpdateForm.Dispose()
            End If

            ' The dialog reports a change through mainForm.updatedTrueFalse. Only then is
            ' mainForm.sqlStr re-run, so the grid keeps the filter and period of the last search,
            ' previous or next.
            If mainForm.updatedTrueFalse = True Then
                mainForm.dc.set_datagrid(mainForm.sqlStr, dgSearchIndex)
                mainForm.dc.set_datagrid("select '収支合計',sum(in_out_money) from (" & mainForm.sqlStr & ")", dgSearchSum)

                If dgSearchIndex.Columns.Count > 3 Then
                    mainForm.dc.dg_search_design()
                    mainForm.dc.dg_search_inout_color4()
                Else
                    mainForm.dc.dg_search_design2()
                    mainForm.dc.dg_search_inout_color2()
                End If

                If dgSearchIndex.Columns.Count > 3 Then
                    mainForm.dc.dg_search_sum_design()
                    mainForm.dc.dg_search_sum_color()
                Else
                    mainForm.dc.dg_search_sum_design2()
                    mainForm.dc.dg_search_sum_color()
                End If

                If rb_month_group.Checked = False And rb_year_group.Checked = False And rb_cat.Checked = False And rb_det.Checked = False And rb_acc.Checked = False Then
                    mainForm.dc.dg_sunday_saturday(dgSearchIndex)
                End If
                setSearchResult()
                enDisBottun()
                graphChange()

            End If
            ' These flags are set whether or not anything changed, so the other screens will
            ' reload on their next use.
            mainForm.home_need_refresh = True
            mainForm.yosan_need_refresh = True
            mainForm.input_need_refresh = True

            mainForm.progressBar.PerformStep()
            mainForm.progressBar.Visible = False
            mainForm.status_bar.Text = "完了"
            mainForm.Timer1.Enabled = True

        Catch ex As Exception
            MsgBox("レコード修正時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Deletes each selected row by the id in column 6, one statement per row, after a single
    ''' confirmation. Each delete runs on its own. If one throws, the loop stops, rows already
    ''' deleted stay deleted, and the refresh below is skipped.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        ' VB array bounds are upper bounds, so this holds SelectedRows.Count + 1 slots. Only
        ' indexes 0 to Count - 1 are written.
        Dim arrayRecordId(dgSearchIndex.SelectedRows.Count) As String
        Dim deleteSqlStr As String

        Try
            mainForm.status_bar.Text = "実行中"
            mainForm.StatusStrip1.Update()
            mainForm.progressBar.Value = 0
            mainForm.progressBar.Visible = True

            ' One step per selected row. The extra PerformStep calls after the loop stop at the
            ' maximum.
            mainForm.progressBar.Maximum = dgSearchIndex.SelectedRows.Count
            mainForm.progressBar.Step = 1

            If MsgBox(dgSearchIndex.SelectedRows.Count & "件のレコードを削除します。よろしいですか？", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then

                For i = 0 To dgSearchIndex.SelectedRows.Count - 1

                    arrayRecordId(i) = dgSearchIndex.SelectedRows(i).Cells(6).Value.ToString

                    ' Val reads the leading number from the cell text (text with no leading number
                    ' gives 0), and CLng turns it into a Long. The statement therefore contains
                    ' only a number.
                    deleteSqlStr = "DELETE FROM 収支 WHERE id = " & CLng(Val(arrayRecordId(i)))
                    mainForm.cdc.exec_sql(deleteSqlStr)
                    mainForm.progressBar.PerformStep()
                    ' Set inside the loop, so the refresh below runs only when at least one delete
                    ' completed. If Cancel is chosen, the flag keeps its previous value.
                    mainForm.updatedTrueFalse = True
                Next
            End If
            If mainForm.updatedTrueFalse = True Then
                refreshSearchIndex(mainForm.sqlStr)
                mainForm.progressBar.PerformStep()
                mainForm.home_need_refresh = True
                mainForm.yosan_need_refresh = True
                mainForm.input_need_refresh = True
                ' Reset here so that a later delete that deletes nothing does not trigger another
                ' refresh.
                mainForm.updatedTrueFalse = False
            End If
            mainForm.progressBar.PerformStep()
            mainForm.progressBar.Visible = False
            mainForm.status_bar.Text = "完了"
            mainForm.Timer1.Enabled = True
        Catch ex As Exception
            MsgBox("抽出結果一覧からのレコード削除時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Items 0 and 2 are disabled when nothing is selected or the result has exactly two columns.
    ''' Otherwise both are enabled, and item 0 is then turned off again if any selected row's column
    ''' 1 reads 99 口座間移動.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If dgSearchIndex.SelectedRows.Count = 0 Or dgSearchIndex.Columns.Count = 2 Then
            ContextMenuStrip1.Items.Item(0).Enabled = False
            ContextMenuStrip1.Items.Item(2).Enabled = False
        Else
            ContextMenuStrip1.Items.Item(0).Enabled = True
            ContextMenuStrip1.Items.Item(2).Enabled = True
            For i = 0 To dgSearchIndex.SelectedRows.Count - 1
                If dgSearchIndex.SelectedRows(i).Cells(1).Value.ToString = "99 口座間移動" Then
                    ContextMenuStrip1.Items.Item(0).Enabled = False
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The next eight handlers swap button images: pressed uses the _on image, hover uses _hover,
    ''' and release or leaving uses the plain image. After a release the plain image shows even
    ''' though the pointer is still over the button.
    ''' </summary>
    Private Sub bt_search_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_search.MouseDown
        bt_search.BackgroundImage = My.Resources.bt_st_on
    End Sub
    Private Sub bt_search_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_search.MouseUp
        bt_search.BackgroundImage = My.Resources.bt_st
    End Sub
    Private Sub bt_preview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_preview.MouseDown
        bt_preview.BackgroundImage = My.Resources.bt_page_nav_on
    End Sub
    Private Sub bt_preview_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_preview.MouseUp
        bt_preview.BackgroundImage = My.Resources.bt_page_nav
    End Sub
    Private Sub bt_next_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_next.MouseDown
        bt_next.BackgroundImage = My.Resources.bt_page_nav_on
    End Sub
    Private Sub bt_next_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_next.MouseUp
        bt_next.BackgroundImage = My.Resources.bt_page_nav
    End Sub
    Private Sub bt_search_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_search.MouseEnter
        bt_search.BackgroundImage = My.Resources.bt_st_hover
    End Sub
    Private Sub bt_search_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_search.MouseLeave
        bt_search.BackgroundImage = My.Resources.bt_st
    End Sub
    Private Sub bt_preview_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_preview.MouseEnter
        bt_preview.BackgroundImage = My.Resources.bt_page_nav_hover
    End Sub
    Private Sub bt_preview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_preview.MouseLeave
        bt_preview.BackgroundImage = My.Resources.bt_page_nav
    End Sub
    Private Sub bt_next_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_next.MouseEnter
        bt_next.BackgroundImage = My.Resources.bt_page_nav_hover
    End Sub
    Private Sub bt_next_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_next.MouseLeave
        bt_next.BackgroundImage = My.Resources.bt_page_nav
    End Sub

    Private Sub SearchControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
