''' <summary>
''' The program's data classes on a fresh account.mdb, grouped by the Jet features their statements
''' rest on. Expected values are what Jet returns for the same rows, worked out by hand.
''' </summary>
<TestFixture>
Public Class DatabaseTests

    Private T As Date

    <SetUp>
    Public Sub SetUp()
        NewDataFolder()
        T = Date.Today
    End Sub

    <TearDown>
    Public Sub TearDown()
        CloseMain()
    End Sub

    ' The input tab's INSERT, with the date as VB writes it (2026/12/15 9:05:33, or 2026/12/15 at midnight).
    Private Sub AddEntry(ByVal d As Date, ByVal money As Decimal, ByVal account As String, ByVal category As String, ByVal division As String)
        Main.cdc.exec_sql("INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) " _
                          & "VALUES('" & d & "'," & money & ",'" & account & "','" & category & "','','','" & division & "')")
    End Sub

    ' The budget tab's INSERT of a monthly budget.
    Private Sub AddBudget(ByVal category As String, ByVal money As Decimal)
        Main.cdc.exec_sql("INSERT INTO 収支(input_date,in_out_money,comment_area,category_name,category_division) VALUES(now()," & money & ",'','" & category & "','予算支出')")
    End Sub

    Private Sub AddCategories(ByVal division As String, ByVal ParamArray names() As String)
        For Each n As String In names
            Main.cdc.exec_param_sql("INSERT INTO 費目設定テーブル(category_name,category_division) VALUES(?,?)", n, division)
        Next
    End Sub

    Private Function SumOf(ByVal sql As String) As String
        Return Main.cdc.get_value("select sum(in_out_money) from (" & sql & ")")
    End Function

    '---------------------------------------------------- IIF/IsNull sums, #date# ranges, Date() + 1, 23:59:59 ends, nested LEFT JOINs

    <Test>
    Public Sub SetTotal_SumsUpToTomorrowMidnightAndToPeriodEnd_AndBudgetRemainder()
        AddCategories("支出", "食費", "住居", "光熱費")
        AddCategories("収入", "給与")
        AddEntry(T.AddDays(-4).AddSeconds(-1), 5000, "銀行", "給与", "収入")
        AddEntry(T.AddDays(-3), 1000, "銀行", "給与", "収入")
        AddEntry(T.AddHours(9).AddMinutes(5).AddSeconds(33), -300, "銀行", "食費", "支出")
        AddEntry(T.AddHours(12), -100, "銀行", "光熱費", "支出")
        AddEntry(T.AddDays(1), -200, "銀行", "食費", "支出")
        AddEntry(T.AddDays(1).AddSeconds(1), -50, "銀行", "食費", "支出")
        AddEntry(T.AddDays(6).AddSeconds(-1), 700, "銀行", "給与", "収入")
        AddEntry(T.AddDays(6), 9999, "銀行", "給与", "収入")
        AddBudget("食費", 3000)
        AddBudget("住居", 5000)

        Main.cic.setTotal(T.AddDays(-3).ToString(), T.AddDays(5).ToString("yyyy/MM/dd"))

        Dim h = Main.HomeControl
        Assert.AreEqual("1,000 円", h.lb_in.Text)
        Assert.AreEqual("(1700 円)", h.lb_in_future.Text)
        Assert.AreEqual("-600 円", h.lb_out.Text)
        Assert.AreEqual("(-650 円)", h.lb_out_future.Text)
        Assert.AreEqual("400 円", h.lb_inout.Text)
        Assert.AreEqual("(1050 円)", h.lb_inout_future.Text)
        ' 食費 3000 - 500, 住居 5000 with no spending, 光熱費 has no budget: 0.
        Assert.AreEqual("7,500 円", h.lb_yosan.Text)
        Assert.AreEqual("(7450 円)", h.lb_yosan_future.Text)
    End Sub

    <Test>
    Public Sub SetAccountList_TotalsBeforeTomorrowAndToMonthEnd()
        Main.cdc.exec_param_sql("INSERT INTO 口座(account_name,account_category,initial_money) VALUES(?,?,?)", "銀行", "普通預金", 10000)
        Main.cdc.exec_param_sql("INSERT INTO 口座(account_name,account_category,initial_money) VALUES(?,?,?)", "財布", "現金", 500)
        AddEntry(T.AddDays(-10).AddHours(10), 2000, "銀行", "給与", "収入")
        AddEntry(T.AddDays(1).AddSeconds(-1), -300, "銀行", "食費", "支出")
        AddEntry(T.AddDays(1), -200, "銀行", "食費", "支出")
        AddEntry(T.AddDays(2), -50, "財布", "食費", "支出")
        AddEntry(T.AddDays(4), -7, "財布", "食費", "支出")
        Main.monthEndDay = T.AddDays(3).ToString("yyyy/MM/dd")

        Main.cic.set_account_list()

        Dim bank = Main.account_list.Single(Function(a) a.account_name = "銀行")
        Dim wallet = Main.account_list.Single(Function(a) a.account_name = "財布")
        Assert.AreEqual({10000, 1700D, 1500D}, {bank.account_initial, bank.account_current_total, bank.account_future_total})
        Assert.AreEqual({500, 0D, -50D}, {wallet.account_initial, wallet.account_current_total, wallet.account_future_total})
    End Sub

    '---------------------------------------------------- parameters, Yes/No read back as Boolean

    <Test>
    Public Sub UserSettings_ParametersAndYesNoReadBack()
        Main.cdc.exec_param_sql("INSERT INTO ユーザ設定(id,user_name,use_password,pass_word,first_cache,start_month,forgot_password) VALUES(1,?,?,?,0,?,'')", "山田", True, "pw", 1)

        ' Form1_Load converts the text of the Yes/No value.
        Assert.AreEqual("True", Main.cdc.get_value("SELECT use_password FROM ユーザ設定 WHERE id = 1"))
        Assert.AreEqual(T.ToString("yyyy/MM") & "/01", Main.cic.setStartMonth())
        Assert.AreEqual(T.ToString("yyyy/MM/") & Date.DaysInMonth(T.Year, T.Month), Main.cic.setEndMonth())

        Dim f As New caldelix.User_edit
        f.Show()
        Assert.IsTrue(f.rb_yes.Checked)
        Assert.AreEqual("pw", f.tx_password.Text)
        f.tx_username.Text = "O'Brien"
        f.rb_no.Checked = True
        OnMessage(DialogResult.OK)
        f.bt_update.PerformClick()

        Dim ds As DataSet = Main.cdc.fill_dataset("SELECT user_name,use_password,pass_word,first_cache FROM ユーザ設定 WHERE id = 1")
        Assert.AreEqual({"O'Brien", False, "", 0L}, ds.Tables(0).Rows(0).ItemArray)
    End Sub

    '---------------------------------------------------- TOP, Expr1000 names, date columns read back as Date, Date parameters

    <Test>
    Public Sub TopLatestEntries_AndExportReadsDates()
        AddEntry(T.AddHours(9).AddMinutes(5).AddSeconds(33), -1, "銀行", "食費", "支出")
        AddEntry(T.AddHours(9).AddMinutes(5).AddSeconds(33), -2, "銀行", "食費", "支出")
        Main.cdc.exec_param_sql("INSERT INTO 収支(input_date,in_out_money,account_name,category_division) VALUES(?,?,?,?)", T.AddDays(-1).AddHours(8), 500D, "銀行", "収入")

        ' color_setting's sample rows: the newest first, then the higher id.
        Dim top As DataTable = Main.cdc.fill_dataset("SELECT TOP 2 mid(input_date,1,10),category_name,detail_name,account_name,in_out_money,comment_area,id FROM 収支 where (category_division = '収入' or category_division = '支出' or category_division = '口座間移動') ORDER BY input_date DESC,id DESC").Tables(0)
        Assert.AreEqual(2, top.Rows.Count)
        Assert.AreEqual("Expr1000", top.Columns(0).ColumnName)
        Assert.AreEqual({T.ToString("yyyy/MM/dd"), -2D, 2L}, {top.Rows(0)(0), top.Rows(0)(4), top.Rows(0)(6)})

        ' The XML/CSV export writes the date as the Date's text.
        Dim all As DataTable = Main.cdc.fill_dataset("SELECT input_date,category_name,detail_name,account_name,in_out_money,comment_area,id FROM 収支 WHERE (category_division = '収入' or category_division = '支出' or category_division = '口座間移動')").Tables(0)
        Assert.AreEqual(T.AddHours(9).AddMinutes(5).AddSeconds(33).ToString(), all.Rows(0)(0).ToString())
        Assert.AreEqual(T.AddDays(-1).AddHours(8), all.Rows(2)(0))
        Assert.AreEqual(500D, all.Rows(2)(4))
    End Sub

    '---------------------------------------------------- Mid(input_date,1,10) against dates, Year/Month/Day groups, subquery without alias

    <Test>
    Public Sub CalendarSelection_MidComparedWithDates_DayGroups_AndTotal()
        AddEntry(T.AddDays(-1).AddSeconds(-1), -100, "銀行", "食費", "支出")
        AddEntry(T.AddDays(-1), 1000, "銀行", "給与", "収入")
        AddEntry(T.AddDays(-1).AddHours(18), -200, "銀行", "食費", "支出")
        AddEntry(T.AddHours(9).AddMinutes(5).AddSeconds(33), -300, "銀行", "食費", "支出")
        AddEntry(T.AddDays(2).AddSeconds(-1), -400, "銀行", "食費", "支出")
        AddEntry(T.AddDays(2), -500, "銀行", "食費", "支出")
        ' HomeControl.cal_select with the 3 days from yesterday to tomorrow selected.
        Dim start_date As String = T.AddDays(-1).ToString().Substring(0, 10)
        Dim end_date As String = T.AddDays(1).ToString().Substring(0, 10)

        Assert.AreEqual("-100", Main.cdc.get_value("select IIf(IsNull(sum(in_out_money)),0,sum(in_out_money)) from 収支 where (category_division = '支出' or category_division = '収入') and mid(input_date,1,10) < #" & Convert.ToDateTime(start_date) & "#"))
        Assert.AreEqual("0", Main.cdc.get_value("select IIf(IsNull(sum(in_out_money)),0,sum(in_out_money)) from 収支 where (category_division = '支出' or category_division = '収入') and mid(input_date,1,10) < #" & Convert.ToDateTime(start_date).AddDays(-1) & "#"))

        Dim days As DataTable = Main.cdc.fill_dataset("select year(input_date),month(input_date),day(input_date),sum(in_out_money) from 収支 where (category_division = '支出' or category_division = '収入') and mid(input_date,1,10) > #" & Convert.ToDateTime(start_date).AddDays(-1) & "# and mid(input_date,1,10) < #" & Convert.ToDateTime(end_date).AddDays(1) & "# and account_name <> '' group by year(input_date),month(input_date),day(input_date)").Tables(0)
        Dim points = days.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "/" & r(1) & "/" & r(2) & "=" & CInt(r(3))).ToArray()
        Assert.AreEqual({Jet(T.AddDays(-1)) & "=800", Jet(T) & "=-300", Jet(T.AddDays(1)) & "=-400"}, points)

        Dim grid As String = "SELECT mid(input_date,1,10),category_name,detail_name,account_name,in_out_money,comment_area" &
                                " FROM 収支" &
                                " WHERE mid(input_date,1,10) > #" & Convert.ToDateTime(start_date).AddDays(-1) & "# and mid(input_date,1,10) < #" & Convert.ToDateTime(end_date).AddDays(1) & "# and (category_division = '収入' or category_division = '支出' or category_division = '口座間移動')" &
                                " ORDER BY input_date asc"
        Assert.AreEqual("100", Main.cdc.get_value("select sum(in_out_money) from ( " & grid & " ) "))
    End Sub

    Private Shared Function Jet(ByVal d As Date) As String
        Return d.Year & "/" & d.Month & "/" & d.Day
    End Function

    '---------------------------------------------------- LIKE on dates and #date# bounds of the search ranges

    <Test>
    Public Sub SearchRanges_LikeOnDatesAndDateBounds()
        Dim monday As Date = caldelix.cdn_exec_sql.firstDayOfThisWeek(T)
        Dim rows As New Dictionary(Of String, Date()) From {
            {"today", {T, T.AddHours(9).AddMinutes(5).AddSeconds(33), T.AddSeconds(-1), T.AddDays(1)}},
            {"thisYear", {New Date(T.Year, 1, 1), New Date(T.Year, 12, 31, 23, 59, 59), New Date(T.Year, 1, 1).AddSeconds(-1), New Date(T.Year + 1, 1, 1)}},
            {"thisWeek", {monday, monday.AddDays(7).AddSeconds(-1), monday.AddSeconds(-1), monday.AddDays(7)}},
            {"thisMonth", {#2024/01/05#, #2024/02/04#, #2024/02/04 00:00:01#, #2024/01/04 23:59:59#}}}
        For Each range In rows
            ' Only the first two of each range fall inside it: 1 + 2.
            For i As Integer = 0 To 3
                AddEntry(range.Value(i), 2 ^ i, "銀行", range.Key, "収入")
            Next
        Next

        For Each range As String In rows.Keys
            Dim sql As String = Main.ces.setSqlStrings("SELECT in_out_money FROM 収支 WHERE category_name = '" & range & "'", range, "2024/01/5", "2024/02/04")
            Assert.AreEqual("3", SumOf(sql), range & ": " & sql)
        Next
    End Sub

    '---------------------------------------------------- the budget tab's month graph (nested LEFT JOINs) and year graph (UNION)

    <Test>
    Public Sub BudgetGraphs_MonthJoinsAndYearUnion()
        AddCategories("支出", "食費", "住居")
        AddBudget("食費", 3000)
        Dim first As New Date(T.Year, T.Month, 1)
        AddEntry(first, -100, "銀行", "食費", "支出")
        AddEntry(first.AddDays(5), -50, "銀行", "住居", "支出")
        AddEntry(first.AddMonths(1), -1000, "銀行", "食費", "支出")
        Main.monthStartDay = first.ToString()
        Dim y = Main.YosanControl

        y.setYosanGraph(0)
        Dim month As DataTable = Main.ds.Tables(0)
        Dim byName = month.Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r("category_name")), Function(r) r.ItemArray.Skip(1).ToArray())
        Assert.AreEqual({3000D, -100D}, byName("食費"))
        Assert.AreEqual({DBNull.Value, -50D}, byName("住居"))

        y.setyosanindex(0)
        y.setYosanGraph(1)
        Dim year As DataTable = Main.ds.Tables(0)
        Assert.AreEqual(13, year.Rows.Count)
        Assert.AreEqual({"a", "月間予算", -3000D}, year.Rows(0).ItemArray)
        Assert.AreEqual({ChrW(AscW("a"c) + T.Month).ToString(), T.Month & "月", -150D}, year.Rows(T.Month).ItemArray)
    End Sub

End Class
