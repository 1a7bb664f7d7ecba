' Builds a yearly income table: one tree row per income category with twelve monthly sums and an
' annual total, followed by a separate one-row grand total in dgYosanB. Each month runs from the
' configured start day of that month up to the start day of the next, so the twelve windows cover
' the year with no gaps and no overlap. The class field thisYearYosan holds the shown year between
' calls, and the flag passed in moves it, so "previous" and "next" views are relative to whatever
' year was displayed last. Progress and status are reported through mainForm's status strip and
' progress bar while the queries run.
Partial Public Class YosanControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Rebuilds the whole view. yiflag 0 jumps to the current calendar year, 1 steps back one year
    ''' from the stored year, and any other value steps forward one year.
    ''' </summary>
    Sub set_ex_in(ByVal yiflag As Integer)

        ' The status text is set and the strip repainted at once, because the queries below run on
        ' the UI thread and nothing else would repaint until the method returns.
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()

        ' Reset before the loop so that the bar reflects only this rebuild; Maximum is set later,
        ' once the row count is known.
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True

        ' Clears earlier rows so that repeated calls, such as stepping year by year, replace the
        ' table instead of appending to it.
        TreeGridView1.Nodes.Clear()

        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        ' Magenta pixels in the icon strip are drawn as transparent.
        Me.ImageList1.TransparentColor = System.Drawing.Color.Magenta

        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        ' AddStrip cuts the strip bitmap into 16x16 images, so the strip's height must equal the
        ' image height and its width must be a multiple of 16. Each call appends the strip again,
        ' and index 0 still points to its first icon.
        Me.ImageList1.Images.AddStrip(My.Resources.newGroupPostIconStrip)

        Me.TreeGridView1.ImageList = ImageList1


        ' Must run before the boundary strings are built, since all thirteen of them and the label
        ' at the end read thisYearYosan. For example, if the field holds Y, flag 1 leaves Y-1 and
        ' flag 2 leaves Y+1.
        If yiflag = 0 Then
            thisYearYosan = Today.Year
        ElseIf yiflag = 1 Then
            thisYearYosan -= 1
        Else
            thisYearYosan += 1
        End If

        'ここに月のスタート日を反映
        Dim monthStartDay As Date = System.Convert.ToDateTime(mainForm.monthStartDay)


        ' Only the day of the configured start date is kept; its month and year are ignored. A day
        ' of 25 gives window boundaries on the 25th of every month.
        Dim monthStartDayStr As Integer = monthStartDay.Day
        ' s1 to s9 are January to September, s01 to s03 are October to December, and s04 is
        ' January of the next year: thirteen boundaries for twelve half-open month windows.
        Dim s1, s2, s3, s4, s5, s6, s7, s8, s9, s01, s02, s03, s04 As String
        Dim s04_2 As Integer

        ' Built as year/month/day text so that it can be embedded between # signs as an Access
        ' date literal in the query. For a year Y and start day 25, s1 is "Y/01/25" and s2 is
        ' "Y/02/25".
        s1 = thisYearYosan.ToString & "/01/" & monthStartDayStr.ToString
        s2 = thisYearYosan.ToString & "/02/" & monthStartDayStr.ToString
        s3 = thisYearYosan.ToString & "/03/" & monthStartDayStr.ToString
        s4 = thisYearYosan.ToString & "/04/" & monthStartDayStr.ToString
        s5 = thisYearYosan.ToString & "/05/" & monthStartDayStr.ToString
        s6 = thisYearYosan.ToString & "/06/" & monthStartDayStr.ToString
        s7 = thisYearYosan.ToString & "/07/" & monthStartDayStr.ToString
        s8 = thisYearYosan.ToString & "/08/" & monthStartDayStr.ToString
        s9 = thisYearYosan.ToString & "/09/" & monthStartDayStr.ToString
        s01 = thisYearYosan.ToString & "/10/" & monthStartDayStr.ToString
        s02 = thisYearYosan.ToString & "/11/" & monthStartDayStr.ToString
        s03 = thisYearYosan.ToString & "/12/" & monthStartDayStr.ToString

        ' The last window needs an end point in the following year, so the year is increased
        ' before the January boundary string is built.
        s04_2 = thisYearYosan + 1
        s04 = s04_2.ToString & "/01/" & monthStartDayStr.ToString


        ' Every category whose division is 収入 is left-joined to twelve grouped subqueries. Each
        ' subquery sums in_out_money from 収支 for input_date in [s_k, s_k+1), leaving out '99
        ' 口座間移動' and '予算支出' rows. The left joins keep categories with no entries, and
        ' IIF(isnull(...),0,...) turns their missing sums into 0. The result is column 0 for the
        ' name, columns 1 to 12 for the months, and column 13 (年間計) for their sum. The nested
        ' parentheses are required by Access when more than two tables are joined.
        sqlStr = "select atable.category_name," &
            "IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys)," &
            "IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys)," &
            "IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys)," &
            "IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys)," &
            "IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys)," &
            "IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys)," &
            "IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys)," &
            "IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys)," &
            "IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys)," &
            "IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys)," &
            "IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys)," &
            "IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys)," &
            "(IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys)" &
            " + IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys)" &
            " + IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys)" &
            " + IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys)" &
            " + IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys)" &
            " + IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys)" &
            " + IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys)" &
            " + IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys)" &
            " + IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys)" &
            " + IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys)" &
              " + IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys)" &
            " +IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys))" &
               " as 年間計" &
            " from" &
            " (((((((((((((SELECT category_name from 費目設定テーブル" &
            " where category_division = '収入') as atable" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s1 & "# AND input_date < #" & s2 & "#" &
            " GROUP By category_name) as a1table" &
               " on atable.category_name = a1table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s2 & "# AND input_date < #" & s3 & "#" &
            " GROUP By category_name) as a2table" &
               " on atable.category_name = a2table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s3 & "# AND input_date < #" & s4 & "#" &
            " GROUP By category_name) as a3table" &
               " on atable.category_name = a3table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s4 & "# AND input_date < #" & s5 & "#" &
            " GROUP By category_name) as a4table" &
               " on atable.category_name = a4table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s5 & "# AND input_date < #" & s6 & "#" &
            " GROUP By category_name) as a5table" &
               " on atable.category_name = a5table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s6 & "# AND input_date < #" & s7 & "#" &
            " GROUP By category_name) as a6table" &
               " on atable.category_name = a6table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s7 & "# AND input_date < #" & s8 & "#" &
            " GROUP By category_name) as a7table" &
               " on atable.category_name = a7table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s8 & "# AND input_date < #" & s9 & "#" &
            " GROUP By category_name) as a8table" &
               " on atable.category_name = a8table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s9 & "# AND input_date < #" & s01 & "#" &
            " GROUP By category_name) as a9table" &
               " on atable.category_name = a9table.category_name)" &
           " left join" &
           " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
           " FROM 収支" &
           " where category_name <> '99 口座間移動'" &
           " and category_division <> '予算支出'" &
           " and input_date >= #" & s01 & "# AND input_date < #" & s02 & "#" &
           " GROUP By category_name) as a10table" &
              " on atable.category_name = a10table.category_name)" &
           " left join" &
           " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
           " FROM 収支" &
           " where category_name <> '99 口座間移動'" &
           " and category_division <> '予算支出'" &
           " and input_date >= #" & s02 & "# AND input_date < #" & s03 & "#" &
           " GROUP By category_name) as a11table" &
              " on atable.category_name = a11table.category_name)" &
           " left join" &
           " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
           " FROM 収支" &
           " where category_name <> '99 口座間移動'" &
           " and category_division <> '予算支出'" &
           " and input_date >= #" & s03 & "# AND input_date < #" & s04 & "#" &
           " GROUP By category_name) as a12table" &
              " on atable.category_name = a12table.category_name)" &
            " order by atable.category_name"

        Dim dataSt As New System.Data.DataSet("家計簿")
        ' The adapter runs the query on mainForm.cdc.cn; Fill opens and closes the connection
        ' itself if it is closed.
        Dim dataAd As New System.Data.OleDb.OleDbDataAdapter(sqlStr, mainForm.cdc.cn)
        dataAd.Fill(dataSt, "家計簿")
        Dim RowCount As Integer = dataSt.Tables(0).Rows.Count


        Dim i As Integer
        Dim kome As Integer

        kome = dataSt.Tables(0).Rows.Count

        ' One step per category row, so the bar is full when the last category has been added.
        mainForm.progressBar.Maximum = RowCount
        mainForm.progressBar.Step = 1

        ' Rows arrive ordered by category name, and the tree keeps that order.
        For i = 0 To RowCount - 1

            ' The arguments must follow the grid's column order: the name, then twelve monthly
            ' amounts, then the annual total from column 13. ToDecimal cannot fail on DBNull here
            ' because the query already replaced nulls with 0.
            Dim rowData As AdvancedDataGridView.TreeGridNode = TreeGridView1.Nodes.Add(dataSt.Tables(0).Rows(i).Item(0).ToString, System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(1)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(2)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(3)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(4)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(5)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(6)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(7)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(8)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(9)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(10)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(11)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(12)), System.Convert.ToDecimal(dataSt.Tables(0).Rows(i).Item(13)))

            ' Every category row uses the first icon from the strip loaded above.
            rowData.ImageIndex = 0

            ' Receives the node just created together with the already-adjusted year and the same
            ' flag, so it works with the year shown in this view.
            Call addCategoryRow(dataSt.Tables(0).Rows(i).Item(0).ToString,
                                    rowData, yiflag, thisYearYosan)


            ' Called after the category's row and its addCategoryRow call, so progress counts
            ' completed categories.
            mainForm.progressBar.PerformStep()

        Next

        ' This extra step does not go past Maximum, because PerformStep caps Value at Maximum.
        mainForm.progressBar.PerformStep()

        '*********** 下段の計を書く ***********************
        sqlStr = "select '合計'," &
            "IIF(isnull(sum(a1table.in_out_moneys)),0,sum(a1table.in_out_moneys))," &
            "IIF(isnull(sum(a2table.in_out_moneys)),0,sum(a2table.in_out_moneys))," &
            "IIF(isnull(sum(a3table.in_out_moneys)),0,sum(a3table.in_out_moneys))," &
            "IIF(isnull(sum(a4table.in_out_moneys)),0,sum(a4table.in_out_moneys))," &
            "IIF(isnull(sum(a5table.in_out_moneys)),0,sum(a5table.in_out_moneys))," &
            "IIF(isnull(sum(a6table.in_out_moneys)),0,sum(a6table.in_out_moneys))," &
            "IIF(isnull(sum(a7table.in_out_moneys)),0,sum(a7table.in_out_moneys))," &
            "IIF(isnull(sum(a8table.in_out_moneys)),0,sum(a8table.in_out_moneys))," &
            "IIF(isnull(sum(a9table.in_out_moneys)),0,sum(a9table.in_out_moneys))," &
            "IIF(isnull(sum(a10table.in_out_moneys)),0,sum(a10table.in_out_moneys))," &
            "IIF(isnull(sum(a11table.in_out_moneys)),0,sum(a11table.in_out_moneys))," &
            "IIF(isnull(sum(a12table.in_out_moneys)),0,sum(a12table.in_out_moneys))," &
            "sum((IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys)" &
            " + IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys)" &
            " + IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys)" &
            " + IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys)" &
            " + IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys)" &
            " + IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys)" &
            " + IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys)" &
            " + IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys)" &
            " + IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys)" &
            " + IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys)" &
              " + IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys)" &
            " +IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys)))" &
            " from" &
            " (((((((((((((SELECT category_name from 費目設定テーブル" &
            " where category_division = '収入') as atable" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s1 & "# AND input_date < #" & s2 & "#" &
            " GROUP By category_name) as a1table" &
               " on atable.category_name = a1table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s2 & "# AND input_date < #" & s3 & "#" &
            " GROUP By category_name) as a2table" &
               " on atable.category_name = a2table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s3 & "# AND input_date < #" & s4 & "#" &
            " GROUP By category_name) as a3table" &
               " on atable.category_name = a3table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s4 & "# AND input_date < #" & s5 & "#" &
            " GROUP By category_name) as a4table" &
               " on atable.category_name = a4table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s5 & "# AND input_date < #" & s6 & "#" &
            " GROUP By category_name) as a5table" &
               " on atable.category_name = a5table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s6 & "# AND input_date < #" & s7 & "#" &
            " GROUP By category_name) as a6table" &
               " on atable.category_name = a6table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s7 & "# AND input_date < #" & s8 & "#" &
            " GROUP By category_name) as a7table" &
               " on atable.category_name = a7table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s8 & "# AND input_date < #" & s9 & "#" &
            " GROUP By category_name) as a8table" &
               " on atable.category_name = a8table.category_name)" &
            " left join" &
            " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
            " FROM 収支" &
            " where category_name <> '99 口座間移動'" &
            " and category_division <> '予算支出'" &
            " and input_date >= #" & s9 & "# AND input_date < #" & s01 & "#" &
            " GROUP By category_name) as a9table" &
               " on atable.category_name = a9table.category_name)" &
           " left join" &
           " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
           " FROM 収支" &
           " where category_name <> '99 口座間移動'" &
           " and category_division <> '予算支出'" &
           " and input_date >= #" & s01 & "# AND input_date < #" & s02 & "#" &
           " GROUP By category_name) as a10table" &
              " on atable.category_name = a10table.category_name)" &
           " left join" &
           " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
           " FROM 収支" &
           " where category_name <> '99 口座間移動'" &
           " and category_division <> '予算支出'" &
           " and input_date >= #" & s02 & "# AND input_date < #" & s03 & "#" &
           " GROUP By category_name) as a11table" &
              " on atable.category_name = a11table.category_name)" &
           " left join" &
           " (SELECT category_name,sum(in_out_money) as in_out_moneys" &
           " FROM 収支" &
           " where category_name <> '99 口座間移動'" &
           " and category_division <> '予算支出'" &
           " and input_date >= #" & s03 & "# AND input_date < #" & s04 & "#" &
           " GROUP By category_name) as a12table" &
              " on atable.category_name = a12table.category_name)"
        ' The totals query uses the same joins as the category query but has no GROUP BY, so it
        ' returns a single row labelled 合計. Each month column sums over all income categories, and
        ' the final column sums every category's annual total. IIF(isnull(sum(...)),0,...) yields
        ' 0 when there are no income categories. The query and the dgYosanB grid are passed to
        ' mainForm.dc.setDatagrid, and tg_design runs next on mainForm.dc.
        mainForm.dc.setDatagrid(sqlStr, Me.dgYosanB)
        '収入部分
        mainForm.dc.tg_design()

        ' Reached only if both queries succeeded; an exception earlier leaves the bar visible and
        ' the status at 処理中.
        mainForm.progressBar.Visible = False
        mainForm.status_bar.Text = "完了"

        ' Turns mainForm's timer back on after both grids are filled.
        mainForm.Timer1.Enabled = True

        ' The header shows the year actually queried, which can differ from the current year after
        ' stepping back or forward.
        lb_yosan_index.Text = "[Extra] - 年間収入一覧（ 表示期間：" & thisYearYosan & "年 ）"

    End Sub

End Class
