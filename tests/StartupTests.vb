''' <summary>
''' Start-up and closing: the first start through first_step, the password login through
''' LoginForm1, and the window size, position and colours kept through cdn_setting.ini.
''' </summary>
<TestFixture>
Public Class StartupTests

    <SetUp>
    Public Sub SetUp()
        NewDataFolder()
    End Sub

    <TearDown>
    Public Sub TearDown()
        CloseMain()
    End Sub

    ''' <summary>Starts the program on the fresh data folder, answering first_step as a new user does.</summary>
    Friend Shared Function FirstStart(Optional ByVal password As String = "") As caldelix.mainForm
        OnDialog(Of caldelix.first_step)(
            Sub(f)
                f.tx_username.Text = "花子"
                If password <> "" Then
                    f.rb_yes.Checked = True
                    f.tx_password.Text = password
                End If
                f.tx_account_name.Text = "財布"
                f.cb_account_category.Text = "現金"
                f.nu_initial_money.Value = 12000
                f.bt_start.PerformClick()
            End Sub)
        Return StartMain()
    End Function

    ''' <summary>
    ''' OnDialog, with act run from the dialog's own message loop once the harness has handed it over:
    ''' Mono doesn't tick the harness timer again while its tick runs, so a message box the act opens
    ''' would wait there for an answer.
    ''' </summary>
    Friend Shared Sub OnDialogLater(Of T As Form)(ByVal act As Action(Of T))
        OnDialog(Of T)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub() Answer(f, Sub(d) act(DirectCast(d, T))))))
    End Sub

    ''' <summary>The first row of the query, its fields joined with commas (read through the program's own connection class).</summary>
    Friend Shared Function Db(ByVal sql As String) As String
        Dim t As DataTable = New caldelix.cdn_db_connection().fill_dataset(sql).Tables(0)
        Return If(t.Rows.Count = 0, "", String.Join(",", t.Rows(0).ItemArray))
    End Function

    <Test>
    Public Sub FirstStartSetsUpTheUserAndTheFirstAccount()
        Dim m = FirstStart()

        Assert.That(m.Visible, [Is].True)
        Assert.That(m.Text, Does.StartWith("花子さんの家計簿"))
        Assert.That(m.HomeControl.lb_total.Text, [Is].EqualTo("12,000 円"))
        Assert.That(Db("SELECT user_name,use_password,pass_word,start_month FROM ユーザ設定 WHERE id = 1"), [Is].EqualTo("花子,False,,1"))
        Assert.That(Db("SELECT account_name,account_category,initial_money FROM 口座"), [Is].EqualTo("財布,現金,12000"))
        Assert.That(Db("SELECT account_category FROM 口座種別"), [Is].EqualTo("現金"))
        Assert.That(Messages, Has.None.Contains("ロード時にエラー"))
    End Sub

    <Test>
    Public Sub PasswordLoginRefusesAWrongPasswordThenOpens()
        FirstStart("himitsu")
        CloseMain()
        Dim after_wrong As Boolean
        OnDialogLater(Of caldelix.LoginForm1)(
            Sub(f)
                f.PasswordTextBox.Text = "hamitsu"
                f.OK.PerformClick()
                after_wrong = f.Visible
                f.PasswordTextBox.Text = "himitsu"
                f.OK.PerformClick()
            End Sub)
        Dim m = StartMain()

        Assert.That(after_wrong, [Is].True)
        Assert.That(Messages, Has.Member("パスワードが違います"))
        Assert.That(m.user_pass, [Is].EqualTo("himitsu"))
        Assert.That(m.Visible, [Is].True)
        Assert.That(m.Text, Does.StartWith("花子さんの家計簿"))
    End Sub

    <Test>
    Public Sub CloseAndReopenKeepsSizePositionAndColours()
        Dim m = FirstStart()
        OnDialogLater(Of caldelix.color_setting)(
            Sub(f)
                f.cb_color.SelectedIndex = 2
                f.bt_cancel.PerformClick()
            End Sub)
        m.表の配色を変更ToolStripMenuItem.PerformClick()
        m.Size = New Size(900, 600)
        m.Location = New Point(40, 30)
        CloseMain()

        Assert.That(Db("SELECT forgot_password FROM ユーザ設定 WHERE id = 1"), [Is].EqualTo("normal,900,600,40,30"))
        m = StartMain()
        Assert.That(m.Size, [Is].EqualTo(New Size(900, 600)))
        Assert.That(m.Location, [Is].EqualTo(New Point(40, 30)))
        Assert.That(m.ccd.table_background.ToArgb(), [Is].EqualTo(Color.FromArgb(140, 140, 140).ToArgb()))
        Assert.That(m.ccd.table_text_in.ToArgb(), [Is].EqualTo(Color.FromArgb(0, 80, 0).ToArgb()))
        Assert.That(m.HomeControl.Cdn_calendar1.CalendarGridColor.ToArgb(), [Is].EqualTo(Color.FromArgb(200, 200, 200).ToArgb()))
    End Sub

    ' 開始 stays off until the name and the account (and the password when used) are filled; 終了 quits
    ' without writing anything.
    <Test>
    Public Sub FirstStepNeedsItsFieldsAndQuitsOnCancel()
        Dim enabled As New List(Of Boolean)
        OnDialog(Of caldelix.first_step)(
            Sub(f)
                enabled.Add(f.bt_start.Enabled)
                f.tx_username.Text = "花子"
                enabled.Add(f.bt_start.Enabled)
                f.tx_account_name.Text = "財布"
                enabled.Add(f.bt_start.Enabled)
                f.rb_yes.Checked = True
                enabled.Add(f.bt_start.Enabled)
                f.tx_password.Text = "pw"
                enabled.Add(f.bt_start.Enabled)
                f.bt_cancel.PerformClick()
            End Sub)
        Dim m = StartMain()
        Pump()

        Assert.That(enabled, [Is].EqualTo({False, False, True, False, True}))
        Assert.That(m.IsDisposed OrElse Not m.Visible, [Is].True)
        Assert.That(Db("SELECT count(*) FROM ユーザ設定"), [Is].EqualTo("0"))
        Assert.That(Db("SELECT count(*) FROM 口座"), [Is].EqualTo("0"))
        Assert.That(Messages, Has.None.Contains("ロード時にエラー"))
    End Sub

    <Test>
    Public Sub GivingUpAtTheLoginQuits()
        FirstStart("himitsu")
        CloseMain()
        '起動時の更新の確認は、サイトの最新バージョンのファイルを data に取ってくる
        Dim latest As String = Path.Combine("data", "cdn-01-latest-version.txt")
        File.Delete(latest)
        OnDialog(Of caldelix.LoginForm1)(Sub(f) f.Cancel.PerformClick())
        Dim m = StartMain()
        Pump()

        Assert.That(m.IsDisposed OrElse Not m.Visible, [Is].True)
        Assert.That(m.user_pass, [Is].Null)
        Assert.That(File.Exists(latest), [Is].False, "no update check after 終了")
    End Sub

End Class
