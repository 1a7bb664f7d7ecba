' Builds the yearly spending view: a tree grid with one row per spending category and its totals
' for each of twelve monthly periods plus a yearly total, and a separate grid holding the column
' totals. set_ex_out first picks the year in the shared field thisYearYosan, then builds thirteen
' boundary dates from it and the day of mainForm.monthStartDay. It runs one Access query for the
' category rows and a second for the totals row. The category name, the flag and the year are
' handed to addCategoryRow for each root node. Progress and status are shown on mainForm's
' progress bar and status strip while it runs.
Partial Public Class YosanControl
    Inherits System.Windows.Forms.UserControl

    '年間支出・常に呼ばれる一覧作成関数
    Public Sub set_ex_out(ByVal yiflag As Integer)

        ' Update forces the status strip to repaint at once; the queries below run on the UI
        ' thread, so without it the text could stay unpainted until the method returns.
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()

        ' The bar is reset here and its Maximum is set later, once the number of category rows is
        ' known.
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True

        ' Clearing first means each call rebuilds the tree rather than appending to the rows of
        ' the previous call.
        Me.TreeGridView1.Nodes.Clear()   'TreeGridView1の初期化

        Dim i, n, no_lines As Integer
        Dim c2, c3, c4, c5, c6, c7, c8, c9, c10, c11, c12, c13, c14 As String
        Dim root As AdvancedDataGridView.TreeGridNode


        '------------gridview設定-------------
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        ' Magenta pixels in the strip become transparent, and AddStrip cuts the strip into 16x16
        ' images, so index 0 is the strip's first icon.
        Me.ImageList1.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.Images.AddStrip(My.Resources.newGroupPostIconStrip)
        Me.TreeGridView1.ImageList = Me.ImageList1
        '-----------------------------------------------------



        '年のセット-------
        If yiflag = 0 Then
            ' Flag 0 resets the year to the current calendar year, 1 moves the shared field one
            ' year back and any other value one year forward; stepping from year Y with flag 1
            ' twice gives Y-2, because the field keeps its value between calls.
            thisYearYosan = CDate(Today).Year
        ElseIf yiflag = 1 Then
            thisYearYosan -= 1
        Else
            thisYearYosan += 1
        End If


        ' Only the day of monthStartDay is used; its month and year are ignored, so each monthly
        ' period starts on that day of the month.
        Dim monthStartDayDt As Date = Convert.ToDateTime(mainForm.monthStartDay)
        Dim monthstartday As Integer = monthStartDayDt.Day
        ' Each boundary is a "year/month/day" string later placed inside #...# Access date
        ' literals; with a start day of 25, c2 is "Y/01/25" and c3 is "Y/02/25", so period 1
        ' covers the 25th of January up to but not including the 25th of February.
        c2 = thisYearYosan.ToString & "/01/" & monthstartday.ToString
        c3 = thisYearYosan.ToString & "/02/" & monthstartday.ToString
        c4 = thisYearYosan.ToString & "/03/" & monthstartday.ToString
        c5 = thisYearYosan.ToString & "/04/" & monthstartday.ToString
        c6 = thisYearYosan.ToString & "/05/" & monthstartday.ToString
        c7 = thisYearYosan.ToString & "/06/" & monthstartday.ToString
        c8 = thisYearYosan.ToString & "/07/" & monthstartday.ToString
        c9 = thisYearYosan.ToString & "/08/" & monthstartday.ToString
        c10 = thisYearYosan.ToString & "/09/" & monthstartday.ToString
        c11 = thisYearYosan.ToString & "/10/" & monthstartday.ToString
        c12 = thisYearYosan.ToString & "/11/" & monthstartday.ToString
        c13 = thisYearYosan.ToString & "/12/" & monthstartday.ToString
        ' The thirteenth boundary falls in the next year, so period 12 runs from the start day in
        ' December of Y to the day before the start day in January of Y+1.
        c14 = (thisYearYosan + 1).ToString & "/01/" & monthstartday.ToString
        '-----------

        'SQL文セット
        sqlStr = "select atable.category_name,IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys),IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys),IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys),IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys),IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys),IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys),IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys),IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys),IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys),IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys),IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys),IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys),(IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys) + IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys) + IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys) + IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys) + IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys) + IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys) + IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys) + IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys) + IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys) + IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys) + IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys) +IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys)) as 年間計 from (((((((((((((SELECT category_name from 費目設定テーブル where category_division = '支出') as atable left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c2 & "# AND input_date < #" & c3 & "# GROUP By category_name) as a1table on " _
        & "atable.category_name = a1table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c3 & "# AND input_date < #" & c4 & "# GROUP By category_name) as a2table on atable.category_name = a2table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c4 & "# AND input_date < #" & c5 & "# GROUP By category_name) as a3table on atable.category_name = a3table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c5 & "# AND input_date < #" & c6 & "# GROUP By category_name) as a4table on a" _
        & "table.category_name = a4table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c6 & "# AND input_date < #" & c7 & "# GROUP By category_name) as a5table on atable.category_name = a5table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c7 & "# AND input_date < #" & c8 & "# GROUP By category_name) as a6table on atable.category_name = a6table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c8 & "# AND input_date < #" & c9 & "# GROUP By category_name) as a7table on atable.category_name = a7table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 wher" _
        & "e category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c9 & "# AND input_date < #" & c10 & "# GROUP By category_name) as a8table on atable.category_name = a8table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c10 & "# AND input_date < #" & c11 & "# GROUP By category_name) as a9table on atable.category_name = a9table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c11 & "# AND input_date < #" & c12 & "# GROUP By category_name) as a10table on atable.category_name = a10table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c12 & "# AND input_date < #" & c13 & "# GROU" _
        & "P By category_name) as a11table on atable.category_name = a11table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c13 & "# AND input_date < #" & c14 & "# GROUP By category_name) as a12table on atable.category_name = a12table.category_name) order by atable.category_name"


        ' Fill loads the result into a table named 家計簿, which is Tables(0) below. The adapter
        ' opens the connection for the call if it is closed and closes it again afterwards.
        Dim ds As New DataSet("家計簿")
        Dim da As New OleDb.OleDbDataAdapter(sqlStr, mainForm.cdc.cn)
        da.Fill(ds, "家計簿")

        'TreeGridViewにデータセットを追加-------------------------------
        no_lines = ds.Tables(0).Rows.Count
        i = ds.Tables(0).Rows.Count


        ' One step is taken per category row, so the bar is full when the loop ends.
        mainForm.progressBar.Maximum = no_lines
        mainForm.progressBar.Step = 1

        ' If there are no spending categories, the loop body never runs and the tree stays empty.
        For n = 0 To no_lines - 1
            'root ノードの追加
            root = Me.TreeGridView1.Nodes.Add(ds.Tables(0).Rows(n).Item(0).ToString, CDec(ds.Tables(0).Rows(n).Item(1)), CDec(ds.Tables(0).Rows(n).Item(2)), CDec(ds.Tables(0).Rows(n).Item(3)), CDec(ds.Tables(0).Rows(n).Item(4)), CDec(ds.Tables(0).Rows(n).Item(5)), CDec(ds.Tables(0).Rows(n).Item(6)), CDec(ds.Tables(0).Rows(n).Item(7)), CDec(ds.Tables(0).Rows(n).Item(8)), CDec(ds.Tables(0).Rows(n).Item(9)), CDec(ds.Tables(0).Rows(n).Item(10)), CDec(ds.Tables(0).Rows(n).Item(11)), CDec(ds.Tables(0).Rows(n).Item(12)), CDec(ds.Tables(0).Rows(n).Item(13)))
            'ImageIndex プロパティで取得する ImageList のインデックスを指定
            root.ImageIndex = 0

            ' The root node, the same flag and the year chosen above are passed on, so
            ' addCategoryRow works on the same year as the root row's figures.
            addCategoryRow(ds.Tables(0).Rows(n).Item(0).ToString, root, yiflag, Me.thisYearYosan)

            mainForm.progressBar.PerformStep()
        Next n

        ' WinForms keeps Value at or below Maximum, so this step after the loop leaves the bar at
        ' its full value.
        mainForm.progressBar.PerformStep()


        '合計行の一覧表示--------------------------------------
        sqlStr = "select '合計',IIF(isnull(sum(a1table.in_out_moneys)),0,sum(a1table.in_out_moneys)),IIF(isnull(sum(a2table.in_out_moneys)),0,sum(a2table.in_out_moneys)),IIF(isnull(sum(a3table.in_out_moneys)),0,sum(a3table.in_out_moneys)),IIF(isnull(sum(a4table.in_out_moneys)),0,sum(a4table.in_out_moneys)),IIF(isnull(sum(a5table.in_out_moneys)),0,sum(a5table.in_out_moneys)),IIF(isnull(sum(a6table.in_out_moneys)),0,sum(a6table.in_out_moneys)),IIF(isnull(sum(a7table.in_out_moneys)),0,sum(a7table.in_out_moneys)),IIF(isnull(sum(a8table.in_out_moneys)),0,sum(a8table.in_out_moneys)),IIF(isnull(sum(a9table.in_out_moneys)),0,sum(a9table.in_out_moneys)),IIF(isnull(sum(a10table.in_out_moneys)),0,sum(a10table.in_out_moneys)),IIF(isnull(sum(a11table.in_out_moneys)),0,sum(a11table.in_out_moneys)),IIF(isnull(sum(a12table.in_out_moneys)),0,sum(a12table.in_out_moneys)),sum((IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys) + IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys) + IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys) + IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys) + IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys) + IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys) + IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys) + IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys) + IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys) + IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys) + IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys) +IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys))) from (((((((((((((SELECT category_name from 費目設定テーブル" _
        & " where category_division = '支出') as atable left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c2 & "# AND input_date < #" & c3 & "# GROUP By category_name) as a1table on " _
        & "atable.category_name = a1table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c3 & "# AND input_date < #" & c4 & "# GROUP By category_name) as a2table on atable.category_name = a2table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c4 & "# AND input_date < #" & c5 & "# GROUP By category_name) as a3table on atable.category_name = a3table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c5 & "# AND input_date < #" & c6 & "# GROUP By category_name) as a4table on a" _
        & "table.category_name = a4table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c6 & "# AND input_date < #" & c7 & "# GROUP By category_name) as a5table on atable.category_name = a5table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c7 & "# AND input_date < #" & c8 & "# GROUP By category_name) as a6table on atable.category_name = a6table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c8 & "# AND input_date < #" & c9 & "# GROUP By category_name) as a7table on atable.category_name = a7table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 wher" _
        & "e category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c9 & "# AND input_date < #" & c10 & "# GROUP By category_name) as a8table on atable.category_name = a8table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c10 & "# AND input_date < #" & c11 & "# GROUP By category_name) as a9table on atable.category_name = a9table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c11 & "# AND input_date < #" & c12 & "# GROUP By category_name) as a10table on atable.category_name = a10table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c12 & "# AND input_date < #" & c13 & "# GROU" _
        & "P By category_name) as a11table on atable.category_name = a11table.category_name) left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & c13 & "# AND input_date < #" & c14 & "# GROUP By category_name) as a12table on atable.category_name = a12table.category_name)"

        ' The totals row is shown in dgYosanB, separate from TreeGridView1, using the query built
        ' just above.
        mainForm.dc.setDatagrid(sqlStr, dgYosanB)

        mainForm.dc.tg_design()    '体裁調整
        '----------------------------------------------------------


        mainForm.progressBar.Visible = False


        'ステータスバー表示
        mainForm.status_bar.Text = "完了"

        'タイマースタート
        mainForm.Timer1.Enabled = True

        ' The heading shows the year that was actually queried, after any step back or forward.
        lb_yosan_index.Text = "[Extra] - 年間支出一覧（ 表示期間：" & thisYearYosan & "年 ）"

    End Sub


End Class
