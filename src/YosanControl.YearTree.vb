' Builds a year-at-a-glance spending grid. It clears TreeGridView1 and loads its icon strip, then
' derives thirteen month boundaries from the current year and the day of mainForm.monthStartDay.
' One OleDb query over mainForm.cdc.cn returns, for each expense category, twelve monthly sums and
' a yearly total. Each result row becomes a top-level node, and addCategoryRow is then called with
' that node and the class field thisYearYosan.
Option Strict On
Partial Public Class YosanControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills the grid in one pass. The query runs and the adapter fills the DataSet before any node
    ''' is added, so the loop below works only on rows already in memory.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Created only after sqlStr is built, because the command text is passed to its
        ' constructor.
        Dim da As System.Data.OleDb.OleDbDataAdapter

        ' Removes the nodes from any earlier run, so each click shows a single set of category
        ' rows.
        TreeGridView1.Nodes.Clear()
        ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        'TreeGridViewのImagesList1をTrreeGridViewのImageList1にセットする
        ImageList1.TransparentColor = Color.Magenta
        ' AddStrip cuts the strip into square tiles using ImageSize, so the 16x16 size must be set
        ' before the strip is added.
        ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        ' Pixels matching the Magenta TransparentColor set above are drawn transparent in each
        ' tile.
        ImageList1.Images.AddStrip(My.Resources.newGroupPostIconStrip)
        ' Once the list is attached, a node's ImageIndex points into the tiles cut from the strip.
        TreeGridView1.ImageList = ImageList1


        Dim i As Integer
        ' This is the calendar year, not a fiscal year. It is stored in the shared field so
        ' addCategoryRow receives the same year the query used.
        thisYearYosan = Today.Year
        'mainFormのmonthStartDayから日付を取得する
        Dim monthStartDayRecord As Integer = Convert.ToDateTime(mainForm.monthStartDay).Day

        ' Every boundary reuses the same day of month, taken from monthStartDay, so each month
        ' column runs from one start day to the next. For example, with year Y and a start day of
        ' 25, month 1 covers Y/01/25 up to, but not including, Y/02/25.
        Dim dateStr1 As String = thisYearYosan.ToString & "/01/" & monthStartDayRecord.ToString
        Dim dateStr2 As String = thisYearYosan.ToString & "/02/" & monthStartDayRecord.ToString
        Dim dateStr3 As String = thisYearYosan.ToString & "/03/" & monthStartDayRecord.ToString
        Dim dateStr4 As String = thisYearYosan.ToString & "/04/" & monthStartDayRecord.ToString
        Dim dateStr5 As String = thisYearYosan.ToString & "/05/" & monthStartDayRecord.ToString
        Dim dateStr6 As String = thisYearYosan.ToString & "/06/" & monthStartDayRecord.ToString
        Dim dateStr7 As String = thisYearYosan.ToString & "/07/" & monthStartDayRecord.ToString
        Dim dateStr8 As String = thisYearYosan.ToString & "/08/" & monthStartDayRecord.ToString
        Dim dateStr9 As String = thisYearYosan.ToString & "/09/" & monthStartDayRecord.ToString
        Dim dateStr10 As String = thisYearYosan.ToString & "/10/" & monthStartDayRecord.ToString
        Dim dateStr11 As String = thisYearYosan.ToString & "/11/" & monthStartDayRecord.ToString
        Dim dateStr12 As String = thisYearYosan.ToString & "/12/" & monthStartDayRecord.ToString
        ' This thirteenth boundary falls in January of the next year and closes the twelfth range.
        ' In the query that follows, each month's subquery uses input_date >= its own boundary and
        ' < the next one, so no entry is counted in two months. Within the # date delimiters of
        ' Jet SQL, the strings are read as dates. Expense categories come from 費目設定テーブル rows whose
        ' division is '支出'. Each is left-joined to the twelve monthly sums, so a category with no
        ' entries in a month still returns a row. The sums leave out the '99 口座間移動' category and
        ' the '予算支出' division. Jet needs the chain of joins nested in parentheses, which is why
        ' the FROM clause opens twelve of them.
        Dim dateStr13 As String = (thisYearYosan + 1).ToString & "/01/" & monthStartDayRecord.ToString

        '一度に年間データを表示
        sqlStr = "select atable.category_name," _
            & "IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys)," _
            & "IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys)," _
            & "IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys)," _
            & "IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys)," _
            & "IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys)," _
            & "IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys)," _
            & "IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys)," _
            & "IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys)," _
            & "IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys)," _
            & "IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys)," _
            & "IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys)," _
            & "IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys)," _
            & "(IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys) + IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys) + " _
            & "IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys) + IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys) + " _
            & "IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys) + IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys) + " _
            & "IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys) + IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys) + " _
            & "IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys) + IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys) + " _
            & "IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys) +" _
            & "IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys)) as 年間計 " _
        & "from ((((((((((((" _
            & "(SELECT category_name from 費目設定テーブル where category_division = '支出') as atable left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr1 & "# AND input_date < #" & dateStr2 & "# GROUP By category_name) as a1table " _
            & "on atable.category_name = a1table.category_name) left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr2 & "# AND input_date < #" & dateStr3 & "# GROUP By category_name) as a2table " _
            & "on atable.category_name = a2table.category_name) left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr3 & "# AND input_date < #" & dateStr4 & "# GROUP By category_name) as a3table " _
            & "on atable.category_name = a3table.category_name) left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr4 & "# AND input_date < #" & dateStr5 & "# GROUP By category_name) as a4table " _
            & "on atable.category_name = a4table.category_name) left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr5 & "# AND input_date < #" & dateStr6 & "# GROUP By category_name) as a5table " _
            & "on atable.category_name = a5table.category_name) left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr6 & "# AND input_date < #" & dateStr7 & "# GROUP By category_name) as a6table " _
            & "on atable.category_name = a6table.category_name) left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr7 & "# AND input_date < #" & dateStr8 & "# GROUP By category_name) as a7table " _
            & "on atable.category_name = a7table.category_name) left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr8 & "# AND input_date < #" & dateStr9 & "# GROUP By category_name) as a8table " _
            & "on atable.category_name = a8table.category_name) left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr9 & "# AND input_date < #" & dateStr10 & "# GROUP By category_name) as a9table " _
            & "on atable.category_name = a9table.category_name) left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr10 & "# AND input_date < #" & dateStr11 & "# GROUP By category_name) as a10table " _
            & "on atable.category_name = a10table.category_name) left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr11 & "# AND input_date < #" & dateStr12 & "# GROUP By category_name) as a11table " _
            & "on atable.category_name = a11table.category_name) left join " _
            & "(SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & dateStr12 & "# AND input_date < #" & dateStr13 & "# GROUP By category_name) as a12table " _
            & "on atable.category_name = a12table.category_name)"

        'DataSetオブジェクトの作成
        Dim ds As New DataSet("家計簿")
        'データベースに接続する
        da = New System.Data.OleDb.OleDbDataAdapter(sqlStr, mainForm.cdc.cn)
        'データセットに追加
        da.Fill(ds, "家計簿")


        ' The result has fourteen columns: the category name, then months 1 to 12, then 年間計.
        ' IIF(isnull(...),0,...) turns a month with no matching entries into 0, so every cell
        ' shows a number.
        Dim cnt As Integer
        'データ数を取得
        cnt = ds.Tables(0).Rows.Count
        i = ds.Tables(0).Rows.Count
        ' When the query returns no rows, cnt is 0 and the loop body never runs, which leaves the
        ' grid empty after the Clear above.
        For i = 0 To cnt - 1
            '行を追加する
            Dim theNode As AdvancedDataGridView.TreeGridNode = _
              TreeGridView1.Nodes.Add(ds.Tables(0).Rows(i).Item(0).ToString, ds.Tables(0).Rows(i).Item(1).ToString, ds.Tables(0).Rows(i).Item(2).ToString, ds.Tables(0).Rows(i).Item(3).ToString, ds.Tables(0).Rows(i).Item(4).ToString, ds.Tables(0).Rows(i).Item(5).ToString, ds.Tables(0).Rows(i).Item(6).ToString, ds.Tables(0).Rows(i).Item(7).ToString, ds.Tables(0).Rows(i).Item(8).ToString, ds.Tables(0).Rows(i).Item(9).ToString, ds.Tables(0).Rows(i).Item(10).ToString, ds.Tables(0).Rows(i).Item(11).ToString, ds.Tables(0).Rows(i).Item(12).ToString, ds.Tables(0).Rows(i).Item(13).ToString)
            ' Index 0 is the first 16x16 tile cut from newGroupPostIconStrip.
            theNode.ImageIndex = 0
            ' Receives the category name, the new node, 0 and the year used for the boundaries, so
            ' any rows it adds belong under this category's node.
            addCategoryRow(ds.Tables(0).Rows(i).Item(0).ToString, theNode, 0, thisYearYosan)
        Next i
    End Sub

End Class
