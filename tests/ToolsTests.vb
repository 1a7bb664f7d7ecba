''' <summary>
''' The ツール menu dialogs: accounts, categories and details, account types, the month
''' start, the user settings and the table colours, each opened as the user opens it.
''' </summary>
<TestFixture>
Public Class ToolsTests

    ''' <summary>
    ''' Main form from FirstStart, which leaves one account, 財布, of type 現金 with 12000.
    ''' </summary>
    Private m As caldelix.mainForm

    <SetUp>
    Public Sub SetUp()
        NewDataFolder()
        m = StartupTests.FirstStart()
    End Sub

    <TearDown>
    Public Sub TearDown()
        CloseMain()
    End Sub

    ''' <summary>
    ''' First row of the query, fields joined with commas, or "" when none.
    ''' </summary>
    Private Shared Function Db(ByVal sql As String) As String
        Return StartupTests.Db(sql)
    End Function

    <Test>
    Public Sub AccountIsAddedWithItsInitialMoneyThenDeleted()
        ' Registered before the menu click. The act runs in the dialog's own loop, so message
        ' boxes it raises are answered rather than left waiting.
        StartupTests.OnDialogLater(Of caldelix.account_add)(
            Sub(f)
                f.tx_account_name.Text = "銀行"
                f.cb_account_category.Text = "普通預金"
                f.nu_initial_money.Value = 50000
                f.bt_add.PerformClick()
                f.bt_close.PerformClick()
            End Sub)
        m.口座の登録削除ToolStripMenuItem.PerformClick()

        Assert.That(Db("SELECT account_name,account_category,initial_money FROM 口座 WHERE account_name = '銀行'"), [Is].EqualTo("銀行,普通預金,50000"))
        ' Existing account first, then the new one.
        Assert.That(m.account_list.Select(Function(a) a.account_name), [Is].EqualTo({"財布", "銀行"}))
        ' 12,000 plus the new 50,000 gives 62,000.
        Assert.That(m.HomeControl.lb_total.Text, [Is].EqualTo("62,000 円"))
        Assert.That(m.InputControl.cb_account.Items, Has.Member("銀行"))

        StartupTests.OnDialogLater(Of caldelix.account_add)(
            Sub(f)
                f.lb_account.SelectedItem = "銀行"
                f.bt_delete.PerformClick()
                f.bt_close.PerformClick()
            End Sub)
        ' The same dialog, reached this time from the home tab's button.
        m.HomeControl.home_account_edit.PerformClick()

        Assert.That(Messages, Has.Member("口座「銀行」を削除します。よろしいですか？"))
        Assert.That(Db("SELECT count(*) FROM 口座"), [Is].EqualTo("1"))
        ' Back to the first account's 12,000 once 銀行 is gone.
        Assert.That(m.HomeControl.lb_total.Text, [Is].EqualTo("12,000 円"))
    End Sub

    ' An empty or taken name is refused, a delete needs a selection, the last account can't go, and a
    ' typed new account type joins the list once.
    <Test>
    Public Sub AccountRulesRefuseEmptyDuplicateAndTheLastOne()
        StartupTests.OnDialogLater(Of caldelix.account_add)(
            Sub(f)
                ' Steps in order: empty name, taken name, delete with nothing selected, delete of
                ' the only account; each is refused with its own message.
                f.bt_add.PerformClick()
                f.tx_account_name.Text = "財布"
                f.bt_add.PerformClick()
                f.bt_delete.PerformClick()
                f.lb_account.SelectedItem = "財布"
                f.bt_delete.PerformClick()
                ' Two accounts with a new type, 普通預金, typed twice.
                For Each name As String In {"銀行A", "銀行B"}
                    f.tx_account_name.Text = name
                    f.cb_account_category.Text = "普通預金"
                    f.bt_add.PerformClick()
                Next
                f.bt_close.PerformClick()
            End Sub)
        m.口座の登録削除ToolStripMenuItem.PerformClick()

        Assert.That(Messages, Has.Member("口座名を入力してください"))
        Assert.That(Messages, Has.Member("同じ口座名が既に登録されています"))
        Assert.That(Messages, Has.Member("削除する口座を選択してください"))
        Assert.That(Messages, Has.Member("口座が1つも無いと家計簿を付けられないため、最後の口座は削除できません"))
        ' 財布 plus the two new accounts makes 3.
        Assert.That(Db("SELECT count(*) FROM 口座"), [Is].EqualTo("3"))
        ' The type typed twice is stored once.
        Assert.That(Db("SELECT count(*) FROM 口座種別 WHERE account_category = '普通預金'"), [Is].EqualTo("1"))
    End Sub

    <Test>
    Public Sub CategoryWithTwoDetailsIsAddedForTheInputTab()
        StartupTests.OnDialogLater(Of caldelix.category_detail_edit)(
            Sub(f)
                f.tx_category.Text = "01 食費"
                f.rb_out.Checked = True
                ' The detail is filled before the category is added, since a category is added
                ' together with its first detail.
                f.tx_detail.Text = "外食"
                f.bt_category_add.PerformClick()
                f.tx_detail.Text = "自炊"
                f.bt_detail_add.PerformClick()
                f.bt_close.PerformClick()
            End Sub)
        m.費目内訳の編集ToolStripMenuItem.PerformClick()

        Assert.That(Db("SELECT category_name,category_division FROM 費目設定テーブル WHERE category_name = '01 食費'"), [Is].EqualTo("01 食費,支出"))
        Assert.That(Db("SELECT count(*) FROM 内訳設定テーブル WHERE category_slave = '01 食費'"), [Is].EqualTo("2"))
        ' Choosing the category fills the detail list on the input tab.
        m.InputControl.cb_category.SelectedItem = "01 食費"
        Assert.That(m.InputControl.cb_detail.Items.Cast(Of String)(), [Is].EquivalentTo({"外食", "自炊"}))
    End Sub

    ' Names: empty, taken (the transfer category too) and a category without its first detail are
    ' refused; the last detail can't go; a rename carries into the details and the entries.
    <Test>
    Public Sub CategoryRulesAndRenames()
        Dim division As String = ""
        StartupTests.OnDialogLater(Of caldelix.category_detail_edit)(
            Sub(f)
                ' Order of refusals: the transfer name is taken, 給与 has no detail yet, the second
                ' add of 給与 is taken, 本業 again is a taken detail, its delete would leave no
                ' detail, and an empty name can't be a rename.
                f.tx_category.Text = "99 口座間移動"
                f.bt_category_add.PerformClick()
                f.tx_category.Text = "給与"
                f.bt_category_add.PerformClick()
                f.rb_in.Checked = True
                f.tx_detail.Text = "本業"
                f.bt_category_add.PerformClick()
                f.bt_category_add.PerformClick()
                f.bt_detail_add.PerformClick()
                f.lb_detail.SelectedItem = "本業"
                f.bt_detail_delete.PerformClick()
                f.tx_category.Text = ""
                f.bt_category_rename.PerformClick()
                f.tx_category.Text = "01 給与"
                f.bt_category_rename.PerformClick()
                ' Read inside the dialog, after the rename, while it is still open.
                division = f.rb_in.Checked.ToString
                f.bt_close.PerformClick()
            End Sub)
        ' Runs before the dialog opens, so this entry already exists when 給与 is renamed to 01 給与.
        Main.cdc.exec_param_sql("INSERT INTO 収支 (input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) VALUES (?,?,?,?,?,?,?)", Date.Today, 1000, "財布", "給与", "本業", "", "収入")
        m.HomeControl.home_category_edit.PerformClick()

        Assert.That(Messages.Where(Function(s) s = "同じ費目が既に登録されています").Count(), [Is].EqualTo(2))
        Assert.That(Messages, Has.Member("費目の最初の内訳を入力してください"))
        Assert.That(Messages, Has.Member("同じ内訳が既に登録されています"))
        Assert.That(Messages, Has.Member("費目には内訳が1つ以上必要です。費目ごと削除する時は費目の削除を使ってください"))
        Assert.That(Messages, Has.Member("費目を入力してください"))
        Assert.That(division, [Is].EqualTo("True"))
        Assert.That(Db("SELECT category_name,category_division FROM 費目設定テーブル WHERE category_division = '収入'"), [Is].EqualTo("01 給与,収入"))
        Assert.That(Db("SELECT category_slave FROM 内訳設定テーブル"), [Is].EqualTo("01 給与"))
        ' The rename reaches the entry's category while its detail stays.
        Assert.That(Db("SELECT category_name,detail_name FROM 収支"), [Is].EqualTo("01 給与,本業"))
    End Sub

    <Test>
    Public Sub AccountTypeIsAddedOfferedAndRenamedIntoTheAccounts()
        Dim offered As New List(Of String)
        StartupTests.OnDialogLater(Of caldelix.account_category_edit)(
            Sub(f)
                ' Add, then an empty name and a duplicate (both refused), then rename 現金.
                f.tx_category.Text = "クレジットカード"
                f.bt_add.PerformClick()
                f.tx_category.Text = ""
                f.bt_add.PerformClick()
                f.tx_category.Text = "クレジットカード"
                f.bt_add.PerformClick()
                f.lb_category.SelectedItem = "現金"
                f.tx_category.Text = "手元の現金"
                f.bt_rename.PerformClick()
                f.bt_close.PerformClick()
            End Sub)
        m.口座種別の編集ToolStripMenuItem.PerformClick()
        StartupTests.OnDialogLater(Of caldelix.account_add)(
            Sub(f)
                offered.AddRange(f.cb_account_category.Items.Cast(Of String)())
                f.bt_close.PerformClick()
            End Sub)
        m.口座の登録削除ToolStripMenuItem.PerformClick()

        Assert.That(Messages, Has.Member("口座種別を入力してください"))
        Assert.That(Messages, Has.Member("同じ口座種別が既に登録されています"))
        ' Only two types are offered, so the old name 現金 is gone.
        Assert.That(offered, [Is].EquivalentTo({"クレジットカード", "手元の現金"}))
        ' The rename carries into the account that used the type.
        Assert.That(Db("SELECT account_category FROM 口座 WHERE account_name = '財布'"), [Is].EqualTo("手元の現金"))
    End Sub

    <Test>
    Public Sub MonthStartMovesTheHomePeriod()
        StartupTests.OnDialogLater(Of caldelix.set_month_start)(
            Sub(f)
                f.nu_start_month.Value = 25
                f.bt_update.PerformClick()
            End Sub)
        m.月初めの設定ToolStripMenuItem.PerformClick()

        ' The period runs from the 25th to the day before the next 25th: today the 10th gives the
        ' previous month's 25th to this month's 24th.
        Dim start As Date = If(Date.Today.Day < 25, Date.Today.AddMonths(-1), Date.Today)
        start = New Date(start.Year, start.Month, 25)
        Dim expected As String = "今月の収支一覧(" & start.ToString("yyyy/MM/dd") & "～" & start.AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & ")"
        Assert.That(m.HomeControl.lb_input_index.Text, [Is].EqualTo(expected))
        Assert.That(Db("SELECT start_month FROM ユーザ設定"), [Is].EqualTo("25"))
    End Sub

    <Test>
    Public Sub UserNameChangeShowsInTheTitle()
        StartupTests.OnDialogLater(Of caldelix.user_edit)(
            Sub(f)
                f.tx_username.Text = "次郎"
                f.bt_update.PerformClick()
            End Sub)
        m.ユーザ設定の編集ToolStripMenuItem.PerformClick()

        Assert.That(m.Text, Does.StartWith("次郎さんの家計簿"))
        Assert.That(m.HomeControl.hello_label.Text, Does.StartWith("次郎さん"))
    End Sub

    ' A password set here is shown when the dialog opens again; turning it off clears it.
    <Test>
    Public Sub PasswordIsSetShownAgainAndTurnedOff()
        ' Turning the password on needs both the radio and the text.
        StartupTests.OnDialogLater(Of caldelix.user_edit)(
            Sub(f)
                f.rb_yes.Checked = True
                f.tx_password.Text = "pw"
                f.bt_update.PerformClick()
            End Sub)
        m.ユーザ設定の編集ToolStripMenuItem.PerformClick()
        Assert.That(Db("SELECT use_password,pass_word FROM ユーザ設定 WHERE id = 1"), [Is].EqualTo("True,pw"))

        Dim shown As String = ""
        StartupTests.OnDialogLater(Of caldelix.user_edit)(
            Sub(f)
                ' Read when the dialog opens again, before anything is changed.
                shown = f.rb_yes.Checked & "," & f.tx_password.Text
                f.rb_no.Checked = True
                f.bt_update.PerformClick()
            End Sub)
        m.ユーザ設定の編集ToolStripMenuItem.PerformClick()

        Assert.That(shown, [Is].EqualTo("True,pw"))
        ' Off stores False and an empty password.
        Assert.That(Db("SELECT use_password,pass_word FROM ユーザ設定 WHERE id = 1"), [Is].EqualTo("False,"))
    End Sub

    <Test>
    Public Sub ColourSchemeIsAppliedToTheTabs()
        StartupTests.OnDialogLater(Of caldelix.color_setting)(
            Sub(f)
                ' Scheme 1 is picked, and the dialog closes through bt_cancel; the checks below
                ' expect the scheme to be applied all the same.
                f.cb_color.SelectedIndex = 1
                f.bt_cancel.PerformClick()
            End Sub)
        m.HomeControl.home_user_edit.PerformClick()

        ' The scheme reaches the search grid, the memo, the home panel and the calendar's Sunday
        ' colour.
        Assert.That(m.SearchControl.dgSearchIndex.BackgroundColor.ToArgb(), [Is].EqualTo(Color.Black.ToArgb()))
        Assert.That(m.MemoControl.tx_memo_area.BackColor.ToArgb(), [Is].EqualTo(Color.Black.ToArgb()))
        Assert.That(m.HomeControl.pl_summary.BackColor.ToArgb(), [Is].EqualTo(Color.Black.ToArgb()))
        Assert.That(m.HomeControl.Cdn_calendar1.sunday_color.ToArgb(), [Is].EqualTo(Color.FromArgb(184, 20, 73).ToArgb()))
    End Sub

End Class
