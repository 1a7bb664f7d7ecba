' Builds a year-by-month income and spending table for one calendar year. It first works out
' thirteen period boundaries from the year and the configured month start day. One OleDb query
' then left-joins per-period sums from 収支 onto every 支出 or 収入 category in 費目設定テーブル, and each
' result row becomes a top-level TreeGridView1 node that is passed on to addCategoryRow. A second
' query built on the same joins collapses all categories into a single 合計 row, which goes through
' mainForm.dc.setDatagrid with dgYosanB. The displayed year is kept in the shared field
' thisYearYosan, which flag 0 resets and the other flags shift, so each call depends on the year
' left by the previous one.
Imports VB = Microsoft.VisualBasic
Imports caldelix.CommonModule
Imports System
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms

Partial Public Class YosanControl
    Inherits System.Windows.Forms.UserControl

#Region "宣言"

#End Region


#Region "set_ex_in_out(int yiflag)（指定年の収支テーブル一覧を表示する）"

    ''' <summary>
    ''' yiflag picks the year. 0 sets it to the current year. 1 moves thisYearYosan back one year
    ''' from its present value, and any other value moves it forward one year. For example, if
    ''' thisYearYosan holds Y, a call with 1 shows Y-1 and a following call with 2 shows Y again.
    ''' The rest of the method runs the same way in all three cases.
    ''' </summary>
    Sub set_ex_in_out(ByVal yiflag As Integer)
        ' The status text and progress bar are set before the slow queries run. Update forces the
        ' status strip to repaint now, since the UI thread stays busy until this method returns.
        mainForm.status_bar.Text = "処理中"
        mainForm.StatusStrip1.Update()
        mainForm.progressBar.Value = 0
        mainForm.progressBar.Visible = True

        ' Existing nodes are removed so that calling again, for example after changing the year,
        ' replaces the grid instead of appending a second set of category rows.
        TreeGridView1.Nodes.Clear()

        ' AddStrip cuts the strip into images whose width equals ImageSize, so the 16x16 size and
        ' the Magenta transparency must be set before the strip is added.
        ImageList1.ImageSize = New Size(16, 16)
        ImageList1.TransparentColor = Color.Magenta
        ImageList1.ImageSize = New Size(16, 16)
        ' The strip's first image becomes index 0, which every category node is given below.
        ImageList1.Images.AddStrip(My.Resources.Resources.newGroupPostIconStrip)
        Me.TreeGridView1.ImageList = ImageList1


        ' These hold the start of each of the twelve monthly periods plus the start of the next
        ' year's first period. Each month is queried as the half-open range from its boundary up
        ' to, but not including, the next boundary.
        Dim firstMonth, secondMonth, thirdMonth, fourthMonth, fifthMonth, sixthMonth, seventhMonth, eighthMonth, ninthMonth, tenthMonth, eleventhMonth, twelfthMonth, nextMonth As String

        If yiflag = 0 Then
            ' The current year is used whatever thisYearYosan held before, so flag 0 also recovers
            ' from any earlier shifts.
            thisYearYosan = Today.Year

            'monthStartDayの設定を読み込む
            Dim startDay As Integer
            ' Only the day part of the stored monthStartDay value is used; its year and month are
            ' ignored. Convert.ToDateTime throws if the setting cannot be read as a date, and that
            ' aborts the whole refresh.
            startDay = System.Convert.ToDateTime(mainForm.monthStartDay).Day

            ' Each boundary is plain text of the form year/month/day, for example Y/01/25 when the
            ' start day is 25. With that start day, January's period runs from Y/01/25 up to
            ' Y/02/25. These strings are pasted between # marks as Access date literals in the SQL
            ' below.
            firstMonth = thisYearYosan.ToString() + "/01/" & startDay.ToString
            secondMonth = thisYearYosan.ToString() + "/02/" & startDay.ToString
            thirdMonth = thisYearYosan.ToString() + "/03/" & startDay.ToString
            fourthMonth = thisYearYosan.ToString() + "/04/" & startDay.ToString
            fifthMonth = thisYearYosan.ToString() + "/05/" & startDay.ToString
            sixthMonth = thisYearYosan.ToString() + "/06/" & startDay.ToString
            seventhMonth = thisYearYosan.ToString() + "/07/" & startDay.ToString
            eighthMonth = thisYearYosan.ToString() + "/08/" & startDay.ToString
            ninthMonth = thisYearYosan.ToString() + "/09/" & startDay.ToString
            tenthMonth = thisYearYosan.ToString() + "/10/" & startDay.ToString
            eleventhMonth = thisYearYosan.ToString() + "/11/" & startDay.ToString
            twelfthMonth = thisYearYosan.ToString() + "/12/" & startDay.ToString
            ' The December period ends at the first boundary of the following year, so the twelve
            ' periods together cover exactly one year from firstMonth.
            nextMonth = (thisYearYosan + 1).ToString() + "/01/" & startDay.ToString

        ElseIf yiflag = 1 Then '年フィルタ前
            ' This is relative to the current field value rather than Today, so repeated calls
            ' keep stepping back one year each time.
            thisYearYosan -= 1

            'monthStartDayの設定を読み込む
            Dim startDay As Integer
            startDay = System.Convert.ToDateTime(mainForm.monthStartDay).Day

            firstMonth = thisYearYosan.ToString() + "/01/" & startDay.ToString
            secondMonth = thisYearYosan.ToString() + "/02/" & startDay.ToString
            thirdMonth = thisYearYosan.ToString() + "/03/" & startDay.ToString
            fourthMonth = thisYearYosan.ToString() + "/04/" & startDay.ToString
            fifthMonth = thisYearYosan.ToString() + "/05/" & startDay.ToString
            sixthMonth = thisYearYosan.ToString() + "/06/" & startDay.ToString
            seventhMonth = thisYearYosan.ToString() + "/07/" & startDay.ToString
            eighthMonth = thisYearYosan.ToString() + "/08/" & startDay.ToString
            ninthMonth = thisYearYosan.ToString() + "/09/" & startDay.ToString
            tenthMonth = thisYearYosan.ToString() + "/10/" & startDay.ToString
            eleventhMonth = thisYearYosan.ToString() + "/11/" & startDay.ToString
            twelfthMonth = thisYearYosan.ToString() + "/12/" & startDay.ToString
            nextMonth = (thisYearYosan + 1).ToString() + "/01/" & startDay.ToString
        Else
            '年フィルタ後
            thisYearYosan += 1

            'monthStartDayの設定を読み込む
            Dim startDay As Integer
            startDay = System.Convert.ToDateTime(mainForm.monthStartDay).Day

            firstMonth = thisYearYosan.ToString() + "/01/" & startDay.ToString
            secondMonth = thisYearYosan.ToString() + "/02/" & startDay.ToString
            thirdMonth = thisYearYosan.ToString() + "/03/" & startDay.ToString
            fourthMonth = thisYearYosan.ToString() + "/04/" & startDay.ToString
            fifthMonth = thisYearYosan.ToString() + "/05/" & startDay.ToString
            sixthMonth = thisYearYosan.ToString() + "/06/" & startDay.ToString
            seventhMonth = thisYearYosan.ToString() + "/07/" & startDay.ToString
            eighthMonth = thisYearYosan.ToString() + "/08/" & startDay.ToString
            ninthMonth = thisYearYosan.ToString() + "/09/" & startDay.ToString
            tenthMonth = thisYearYosan.ToString() + "/10/" & startDay.ToString
            eleventhMonth = thisYearYosan.ToString() + "/11/" & startDay.ToString
            twelfthMonth = thisYearYosan.ToString() + "/12/" & startDay.ToString
            nextMonth = (thisYearYosan + 1).ToString() + "/01/" & startDay.ToString
        End If

        ' atable lists every category whose division is 支出 or 収入. Each aNtable sums in_out_money
        ' per category for one period, excluding '99 口座間移動' rows and 予算支出 rows. LEFT JOIN keeps
        ' categories with no entries, and IIF(isnull(...)) turns their missing sums into 0. Column
        ' 14, 年間計, adds the twelve month values. For example, a category with entries of 1000 and
        ' 500 only in March's period gives 1500 in column 3, 0 elsewhere, and 1500 as the total.
        ' The nested parentheses around each join are the form Access requires for more than one
        ' join.
        sqlStr = "select atable.category_name," & _
                        "IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys)," & _
                        "IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys)," & _
                        "IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys)," & _
                        "IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys)," & _
                        "IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys)," & _
                        "IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys)," & _
                        "IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys)," & _
                        "IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys)," & _
                        "IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys)," & _
                        "IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys)," & _
                        "IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys)," & _
                        "IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys)," & _
                        "(IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys) + " & _
                        "IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys) + " & _
                        "IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys) + " & _
                        "IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys) + " & _
                        "IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys) + " & _
                        "IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys) + " & _
                        "IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys) + " & _
                        "IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys) + " & _
                        "IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys) + " & _
                        "IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys) + " & _
                        "IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys) +" & _
                        "IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys)) as 年間計 " & _
                  "from " & _
                        "(((((((((((((SELECT category_name from 費目設定テーブル where category_division = '支出' or category_division = '収入') as atable " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & firstMonth & "# AND input_date < #" & secondMonth & "# " & _
                                    "GROUP By category_name) as a1table on atable.category_name = a1table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & secondMonth & "# AND input_date < #" & thirdMonth & "# " & _
                                    "GROUP By category_name) as a2table on atable.category_name = a2table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & thirdMonth & "# AND input_date < #" & fourthMonth & "# " & _
                                    "GROUP By category_name) as a3table on atable.category_name = a3table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & fourthMonth & "# AND input_date < #" & fifthMonth & "# " & _
                                    "GROUP By category_name) as a4table on atable.category_name = a4table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & fifthMonth & "# AND input_date < #" & sixthMonth & "# " & _
                                    "GROUP By category_name) as a5table on atable.category_name = a5table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & sixthMonth & "# AND input_date < #" & seventhMonth & "# " & _
                                    "GROUP By category_name) as a6table on atable.category_name = a6table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & seventhMonth & "# AND input_date < #" & eighthMonth & "# " & _
                                    "GROUP By category_name) as a7table on atable.category_name = a7table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & eighthMonth & "# AND input_date < #" & ninthMonth & "# " & _
                                    "GROUP By category_name) as a8table on atable.category_name = a8table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & ninthMonth & "# AND input_date < #" & tenthMonth & "# " & _
                                    "GROUP By category_name) as a9table on atable.category_name = a9table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & tenthMonth & "# AND input_date < #" & eleventhMonth & "# " & _
                                    "GROUP By category_name) as a10table on atable.category_name = a10table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & eleventhMonth & "# AND input_date < #" & twelfthMonth & "# " & _
                                    "GROUP By category_name) as a11table on atable.category_name = a11table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & twelfthMonth & "# AND input_date < #" & nextMonth & "# " & _
                                    "GROUP By category_name) as a12table on atable.category_name = a12table.category_name) " & _
                        "order by atable.category_name"

        Dim ds As DataSet
        Dim da As OleDbDataAdapter
        Dim exData As Integer
        Dim row As Integer
        ' The result is loaded into a table named 家計簿 over the shared connection mainForm.cdc.cn.
        ' The code reads it back through Tables(0).
        ds = New DataSet("家計簿")
        da = New OleDbDataAdapter(sqlStr, mainForm.cdc.cn)
        da.Fill(ds, "家計簿")

        exData = ds.Tables(0).Rows.Count
        row = ds.Tables(0).Rows.Count

        ' One progress step is taken per category row. With no rows, Maximum is 0 and the loop
        ' body never runs.
        mainForm.progressBar.Maximum = exData
        mainForm.progressBar.Step = 1

        For i As Integer = 0 To exData - 1
            ' The fourteen cells are the category name, twelve month amounts and the annual total,
            ' in query column order. That order must match the TreeGridView1 column layout.
            ' Convert.ToDecimal is applied to values the query has already made non-null.
            Dim node As AdvancedDataGridView.TreeGridNode = Me.TreeGridView1.Nodes.Add(ds.Tables(0).Rows(i).Item(0).ToString(), Convert.ToDecimal(ds.Tables(0).Rows(i).Item(1)), Convert.ToDecimal(ds.Tables(0).Rows(i).Item(2)), Convert.ToDecimal(ds.Tables(0).Rows(i).Item(3)), Convert.ToDecimal(ds.Tables(0).Rows(i).Item(4)), _
                                                     Convert.ToDecimal(ds.Tables(0).Rows(i).Item(5)), _
                                                     Convert.ToDecimal(ds.Tables(0).Rows(i).Item(6)), _
                                                     Convert.ToDecimal(ds.Tables(0).Rows(i).Item(7)), _
                                                     Convert.ToDecimal(ds.Tables(0).Rows(i).Item(8)), _
                                                     Convert.ToDecimal(ds.Tables(0).Rows(i).Item(9)), _
                                                     Convert.ToDecimal(ds.Tables(0).Rows(i).Item(10)), _
                                                     Convert.ToDecimal(ds.Tables(0).Rows(i).Item(11)), _
                                                     Convert.ToDecimal(ds.Tables(0).Rows(i).Item(12)), _
                                                     Convert.ToDecimal(ds.Tables(0).Rows(i).Item(13)) _
                                                     )
            node.ImageIndex = 0
            ' This is called once per category, right after its node exists. It gets the category
            ' name, the new node, the original flag and the year already settled in thisYearYosan.
            addCategoryRow(ds.Tables(0).Rows(i).Item(0).ToString(), node, yiflag, thisYearYosan)

            mainForm.progressBar.PerformStep()
        Next

        ' This is one step beyond the per-row count. ProgressBar caps Value at Maximum, so the bar
        ' simply ends full.
        mainForm.progressBar.PerformStep()

        ' This uses the same FROM clause and period boundaries as the per-category query but has
        ' no GROUP BY. Each outer sum therefore adds one month across all categories. The outer
        ' IIF covers a month where no category had entries, where the sum is null rather than 0.
        ' The last column adds every category's annual total. Income and spending categories are
        ' summed together as stored, and the literal '合計' fills the name column. Any change to the
        ' filters or boundaries above must be mirrored here, or the totals will stop matching the
        ' rows.
        sqlStr = "select '合計'," & _
                        "IIF(isnull(sum(a1table.in_out_moneys)),0,sum(a1table.in_out_moneys))," & _
                        "IIF(isnull(sum(a2table.in_out_moneys)),0,sum(a2table.in_out_moneys))," & _
                        "IIF(isnull(sum(a3table.in_out_moneys)),0,sum(a3table.in_out_moneys))," & _
                        "IIF(isnull(sum(a4table.in_out_moneys)),0,sum(a4table.in_out_moneys))," & _
                        "IIF(isnull(sum(a5table.in_out_moneys)),0,sum(a5table.in_out_moneys))," & _
                        "IIF(isnull(sum(a6table.in_out_moneys)),0,sum(a6table.in_out_moneys))," & _
                        "IIF(isnull(sum(a7table.in_out_moneys)),0,sum(a7table.in_out_moneys))," & _
                        "IIF(isnull(sum(a8table.in_out_moneys)),0,sum(a8table.in_out_moneys))," & _
                        "IIF(isnull(sum(a9table.in_out_moneys)),0,sum(a9table.in_out_moneys))," & _
                        "IIF(isnull(sum(a10table.in_out_moneys)),0,sum(a10table.in_out_moneys))," & _
                        "IIF(isnull(sum(a11table.in_out_moneys)),0,sum(a11table.in_out_moneys))," & _
                        "IIF(isnull(sum(a12table.in_out_moneys)),0,sum(a12table.in_out_moneys))," & _
                        "sum((IIF(isnull(a1table.in_out_moneys),0,a1table.in_out_moneys) + " & _
                        "IIF(isnull(a2table.in_out_moneys),0,a2table.in_out_moneys) + " & _
                        "IIF(isnull(a3table.in_out_moneys),0,a3table.in_out_moneys) + " & _
                        "IIF(isnull(a4table.in_out_moneys),0,a4table.in_out_moneys) + " & _
                        "IIF(isnull(a5table.in_out_moneys),0,a5table.in_out_moneys) + " & _
                        "IIF(isnull(a6table.in_out_moneys),0,a6table.in_out_moneys) + " & _
                        "IIF(isnull(a7table.in_out_moneys),0,a7table.in_out_moneys) + " & _
                        "IIF(isnull(a8table.in_out_moneys),0,a8table.in_out_moneys) + " & _
                        "IIF(isnull(a9table.in_out_moneys),0,a9table.in_out_moneys) + " & _
                        "IIF(isnull(a10table.in_out_moneys),0,a10table.in_out_moneys) + " & _
                        "IIF(isnull(a11table.in_out_moneys),0,a11table.in_out_moneys) +" & _
                        "IIF(isnull(a12table.in_out_moneys),0,a12table.in_out_moneys))) " & _
                  "from " & _
                        "(((((((((((((SELECT category_name from 費目設定テーブル where category_division = '支出' or category_division = '収入') as atable " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & firstMonth & "# AND input_date < #" & secondMonth & "# " & _
                                    "GROUP By category_name) as a1table on atable.category_name = a1table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & secondMonth & "# AND input_date < #" & thirdMonth & "# " & _
                                    "GROUP By category_name) as a2table on atable.category_name = a2table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & thirdMonth & "# AND input_date < #" & fourthMonth & "# " & _
                                    "GROUP By category_name) as a3table on atable.category_name = a3table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & fourthMonth & "# AND input_date < #" & fifthMonth & "# " & _
                                    "GROUP By category_name) as a4table on atable.category_name = a4table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & fifthMonth & "# AND input_date < #" & sixthMonth & "# " & _
                                    "GROUP By category_name) as a5table on atable.category_name = a5table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & sixthMonth & "# AND input_date < #" & seventhMonth & "# " & _
                                    "GROUP By category_name) as a6table on atable.category_name = a6table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & seventhMonth & "# AND input_date < #" & eighthMonth & "# " & _
                                    "GROUP By category_name) as a7table on atable.category_name = a7table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & eighthMonth & "# AND input_date < #" & ninthMonth & "# " & _
                                    "GROUP By category_name) as a8table on atable.category_name = a8table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & ninthMonth & "# AND input_date < #" & tenthMonth & "# " & _
                                    "GROUP By category_name) as a9table on atable.category_name = a9table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & tenthMonth & "# AND input_date < #" & eleventhMonth & "# " & _
                                    "GROUP By category_name) as a10table on atable.category_name = a10table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & eleventhMonth & "# AND input_date < #" & twelfthMonth & "# " & _
                                    "GROUP By category_name) as a11table on atable.category_name = a11table.category_name) " & _
                             "left join (SELECT category_name,sum(in_out_money) as in_out_moneys FROM 収支 " & _
                                    "where category_name <> '99 口座間移動' and category_division <> '予算支出' and input_date >= #" & twelfthMonth & "# AND input_date < #" & nextMonth & "# " & _
                                    "GROUP By category_name) as a12table on atable.category_name = a12table.category_name)"

        ' Unlike the category rows, the totals query is not filled here. It is handed with the
        ' dgYosanB grid to mainForm.dc.setDatagrid.
        mainForm.dc.setDatagrid(sqlStr, Me.dgYosanB)

        mainForm.dc.tg_design()

        ' These final UI updates run only if nothing above threw. A failed date conversion or
        ' query leaves the progress bar visible and the status at 処理中.
        mainForm.progressBar.Visible = False
        mainForm.status_bar.Text = "完了"
        mainForm.Timer1.Enabled = True

        ' The label shows thisYearYosan after any shift by yiflag, so it names the year the
        ' queries actually covered.
        lb_yosan_index.Text = "[Extra] - 年間収支一覧（ 表示期間：" & thisYearYosan & "年 ）"
    End Sub

#End Region

End Class
