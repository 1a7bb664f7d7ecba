' Fills a tree grid with one row per detail item of a category, giving twelve monthly totals and a
' yearly sum, and keeps three grids from showing a selection. addCategoryRow works out thirteen
' month boundaries from the year it is given and the day of mainForm.monthStartDay. It then runs
' one Access query that lists the category's configured details and left-joins a money sum for
' each month. Each result row becomes a gray child node under the node passed in. The call leaves
' its year in thisYearYosan and its query text in sqlStr, fields shared with the rest of the
' class.
Imports System.Data.OleDb
Partial Public Class YosanControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Adds the query's rows as children of node. The caller's own reference is unchanged, because
    ''' node is passed ByVal and is only reassigned locally.
    ''' </summary>
    Sub addCategoryRow(ByVal categoryName As String, ByVal node As AdvancedDataGridView.TreeGridNode, ByVal yiflag As Integer, ByVal thisYears As Integer)
        ' The year is stored on the control rather than in a local, so it outlasts this call.
        thisYearYosan = thisYears

        ' Only the day part of monthStartDay is used, so every period starts on that day of its
        ' month. With day 25, the January period runs from Y/01/25 up to but not including
        ' Y/02/25.
        Dim yms As Integer = Convert.ToDateTime(mainForm.monthStartDay).Day
        Dim st1 As String = thisYearYosan.ToString & "/" & "01" & "/" & yms.ToString
        Dim st2 As String = thisYearYosan.ToString & "/" & "02" & "/" & yms.ToString
        Dim st3 As String = thisYearYosan.ToString & "/" & "03" & "/" & yms.ToString
        Dim st4 As String = thisYearYosan.ToString & "/" & "04" & "/" & yms.ToString
        Dim st5 As String = thisYearYosan.ToString & "/" & "05" & "/" & yms.ToString
        Dim st6 As String = thisYearYosan.ToString & "/" & "06" & "/" & yms.ToString
        Dim st7 As String = thisYearYosan.ToString & "/" & "07" & "/" & yms.ToString
        Dim st8 As String = thisYearYosan.ToString & "/" & "08" & "/" & yms.ToString
        Dim st9 As String = thisYearYosan.ToString & "/" & "09" & "/" & yms.ToString
        Dim st10 As String = thisYearYosan.ToString & "/" & "10" & "/" & yms.ToString
        Dim st11 As String = thisYearYosan.ToString & "/" & "11" & "/" & yms.ToString
        Dim st12 As String = thisYearYosan.ToString & "/" & "12" & "/" & yms.ToString
        ' A thirteenth boundary, January of the next year, is needed to close the twelfth period.
        ' Thirteen boundaries give twelve half-open ranges.
        Dim st13 As String = (thisYearYosan + 1).ToString & "/" & "01" & "/" & yms.ToString

        ' atable lists the detail names set up for the category in 内訳設定テーブル. Each aNtable sums
        ' in_out_money from 収支 per detail for input_date in [stN, stN+1). The LEFT JOINs keep
        ' details with no entries in a month, and IIf(IsNull(...),0,...) turns those gaps into 0.
        ' 年間計 repeats the same twelve terms, because an alias cannot be reused in the same SELECT.
        ' The dates go in as # literals, while the category goes in through positional ? markers.
        ' The nested parentheses are the form Access requires for chained joins.
        sqlStr = "SELECT atable.detail_name, " & _
"IIf(IsNull(a1table.in_out_moneys),0,a1table.in_out_moneys) AS 式1, " & _
"IIf(IsNull(a2table.in_out_moneys),0,a2table.in_out_moneys) AS 式2, " & _
"IIf(IsNull(a3table.in_out_moneys),0,a3table.in_out_moneys) AS 式3, " & _
"IIf(IsNull(a4table.in_out_moneys),0,a4table.in_out_moneys) AS 式4, " & _
"IIf(IsNull(a5table.in_out_moneys),0,a5table.in_out_moneys) AS 式5, " & _
"IIf(IsNull(a6table.in_out_moneys),0,a6table.in_out_moneys) AS 式6, " & _
"IIf(IsNull(a7table.in_out_moneys),0,a7table.in_out_moneys) AS 式7, " & _
"IIf(IsNull(a8table.in_out_moneys),0,a8table.in_out_moneys) AS 式8, " & _
"IIf(IsNull(a9table.in_out_moneys),0,a9table.in_out_moneys) AS 式9, " & _
"IIf(IsNull(a10table.in_out_moneys),0,a10table.in_out_moneys) AS 式10, " & _
"IIf(IsNull(a11table.in_out_moneys),0,a11table.in_out_moneys) AS 式11, " & _
"IIf(IsNull(a12table.in_out_moneys),0,a12table.in_out_moneys) AS 式12, " & _
"(IIf(IsNull(a1table.in_out_moneys),0,a1table.in_out_moneys)+" & _
"IIf(IsNull(a2table.in_out_moneys),0,a2table.in_out_moneys)+" & _
"IIf(IsNull(a3table.in_out_moneys),0,a3table.in_out_moneys)+" & _
"IIf(IsNull(a4table.in_out_moneys),0,a4table.in_out_moneys)+" & _
"IIf(IsNull(a5table.in_out_moneys),0,a5table.in_out_moneys)+" & _
"IIf(IsNull(a6table.in_out_moneys),0,a6table.in_out_moneys)+" & _
"IIf(IsNull(a7table.in_out_moneys),0,a7table.in_out_moneys)+" & _
"IIf(IsNull(a8table.in_out_moneys),0,a8table.in_out_moneys)+" & _
"IIf(IsNull(a9table.in_out_moneys),0,a9table.in_out_moneys)+" & _
"IIf(IsNull(a10table.in_out_moneys),0,a10table.in_out_moneys)+" & _
"IIf(IsNull(a11table.in_out_moneys),0,a11table.in_out_moneys)+" & _
"IIf(IsNull(a12table.in_out_moneys),0,a12table.in_out_moneys)) AS 年間計 " & _
"FROM ((((((((((((SELECT detail_name from 内訳設定テーブル where category_slave = ?)  AS atable " & _
"LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st1 & "# AND input_date < #" & st2 & "# GROUP By detail_name)  AS a1table " & _
"ON atable.detail_name = a1table.detail_name) LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st2 & "# AND input_date < #" & st3 & "# GROUP By detail_name)  AS a2table " & _
"ON atable.detail_name = a2table.detail_name) LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st3 & "# AND input_date < #" & st4 & "# GROUP By detail_name)  AS a3table " & _
"ON atable.detail_name = a3table.detail_name) LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st4 & "# AND input_date < #" & st5 & "# GROUP By detail_name)  AS a4table " & _
"ON atable.detail_name = a4table.detail_name) LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st5 & "# AND input_date < #" & st6 & "# GROUP By detail_name)  AS a5table " & _
"ON atable.detail_name = a5table.detail_name) LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st6 & "# AND input_date < #" & st7 & "# GROUP By detail_name)  AS a6table " & _
"ON atable.detail_name = a6table.detail_name) LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st7 & "# AND input_date < #" & st8 & "# GROUP By detail_name)  AS a7table " & _
"ON atable.detail_name = a7table.detail_name) LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st8 & "# AND input_date < #" & st9 & "# GROUP By detail_name)  AS a8table " & _
"ON atable.detail_name = a8table.detail_name) LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st9 & "# AND input_date < #" & st10 & "# GROUP By detail_name)  AS a9table " & _
"ON atable.detail_name = a9table.detail_name) LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st10 & "# AND input_date < #" & st11 & "# GROUP By detail_name)  AS a10table " & _
"ON atable.detail_name = a10table.detail_name) LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st11 & "# AND input_date < #" & st12 & "# GROUP By detail_name)  AS a11table " & _
"ON atable.detail_name = a11table.detail_name) LEFT JOIN " & _
"(SELECT detail_name,sum(in_out_money) as in_out_moneys FROM 収支 where category_name = ? and input_date >= #" & st12 & "# AND input_date < #" & st13 & "# GROUP By detail_name)  AS a12table " & _
"ON atable.detail_name = a12table.detail_name  order by atable.detail_name"


        Dim adapter As OleDbDataAdapter
        Dim dataset As DataSet
        Dim i As Integer
        Dim iii As Integer

        dataset = New DataSet("家計簿")
        adapter = New OleDb.OleDbDataAdapter(sqlStr, mainForm.cdc.cn)
        ' OLE DB ? markers are filled by position, not by name. This query has thirteen of them:
        ' one in atable and one in each of the twelve month subqueries. So exactly thirteen values
        ' must be added, all the same category. A Nothing category is sent as an empty string.
        For i = 1 To 13
            adapter.SelectCommand.Parameters.AddWithValue("?", If(categoryName, String.Empty))
        Next
        adapter.Fill(dataset, "家計簿")
        ' The row count is kept so the sibling loop below knows where to stop.
        iii = dataset.Tables(0).Rows.Count

        i = dataset.Tables(0).Rows.Count
        ' Column 0 is the detail name, columns 1 to 12 are the monthly totals, and column 13 is
        ' the yearly total. The first row is added as a child of the passed node, and node is then
        ' pointed at that new child. Rows(0) needs at least one detail for the category; an empty
        ' result throws here.
        node = node.Nodes.Add(dataset.Tables(0).Rows(0).Item(0).ToString(), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(1)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(2)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(3)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(4)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(5)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(6)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(7)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(8)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(9)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(10)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(11)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(12)), _
                                    Convert.ToDecimal(dataset.Tables(0).Rows(0).Item(13)))
        ' Gray text and image 1 mark these rows as detail lines under the category row.
        node.ImageIndex = 1
        node.DefaultCellStyle.ForeColor = Color.Gray
        ' The loop starts at 1 because row 0 was already added above. With three details, i takes
        ' the values 1 and 2.
        For i = 1 To iii - 1
            ' node now points at the last child added, so node.Parent is the original category
            ' node. Each further row therefore becomes a sibling of the first, not a grandchild.
            node = node.Parent.Nodes.Add(dataset.Tables(0).Rows(i).Item(0).ToString(), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(1)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(2)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(3)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(4)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(5)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(6)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(7)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(8)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(9)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(10)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(11)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(12)), _
                                Convert.ToDecimal(dataset.Tables(0).Rows(i).Item(13)))
            node.ImageIndex = 1
            node.DefaultCellStyle.ForeColor = Color.Gray
        Next

    End Sub
    Private Sub YosanControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Clearing on every SelectionChanged keeps the tree grid from showing highlighted cells after
    ''' a click.
    ''' </summary>
    Private Sub TreeGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeGridView1.SelectionChanged
        TreeGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' dgYosanA drops any selection as soon as one is made, so it stays display-only.
    ''' </summary>
    Private Sub dgYosanA_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgYosanA.SelectionChanged
        dgYosanA.ClearSelection()
    End Sub

    ''' <summary>
    ''' dgYosanB drops its selection in the same way as dgYosanA.
    ''' </summary>
    Private Sub dgYosanB_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgYosanB.SelectionChanged
        dgYosanB.ClearSelection()
    End Sub
End Class
