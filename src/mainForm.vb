' Runs the main window of a household account book: it loads window and table-colour settings from
' data/cdn_setting.ini, runs the login or first-run dialog against the ユーザ設定 table, and then
' builds the home, input, search, yosan and memo panels through the shared helper objects.
' Switching panels goes through tab_change, which records the shown panel in visibleTab. The home,
' input and yosan panels are rebuilt lazily on their next visit when their *_need_refresh flag is
' set. Menu handlers open modal dialogs, reload the account or category lists, and then redraw the
' grids that read them. On close, the form saves an edited memo, rewrites the ini file and stores
' the window state in the database; exports are written into the data folder first and then copied
' to the chosen path.
Imports System.ComponentModel

Public Class mainForm
    ''' <summary>
    ''' Resolved once, when the form is created, against the process's current working directory, so
    ''' the data folder depends on where the program was started from; GetFullPath keeps the
    ''' trailing separator, which lets file names be appended directly.
    ''' </summary>
    Public pathStr As String = System.IO.Path.GetFullPath("./data/")
    Public da As System.Data.OleDb.OleDbDataAdapter
    Public ds As System.Data.DataSet
    Public commandCn As System.Data.OleDb.OleDbCommand
    ''' <summary>
    ''' Read by Form1_Load after the login dialog closes; this form itself never assigns it.
    ''' </summary>
    Public user_pass As String = Nothing
    ''' <summary>
    ''' Helper objects shared through public fields: cdc gives database access, cic loads lists and
    ''' totals, cst builds each panel, ccd holds the table colours, and cdlg and cdbg redraw the
    ''' home graphs.
    ''' </summary>
    Public dc As New cdn_datagrid_class
    Public cb As New cdn_compo_class
    Public ces As New cdn_exec_sql
    Public cic As New cdn_initial_class
    Public cden As New cdn_dentaku
    Public csm As New cdn_sql_make
    Public cdc As New cdn_db_connection
    Public cct As New cdn_combo_tool
    Public cst As New cdn_set_tab
    Public ccd As New cdn_table_definition
    Public cdlg As New cdn_draw_line_graph
    Public cdbg As New cdn_draw_bar_graph

    Dim total_money As Long
    Private cb_item As String
    ''' <summary>
    ''' Form-wide counter reused by the export loops and right_menu_Opening; each of them sets it
    ''' before use.
    ''' </summary>
    Dim i As Integer
    Dim ds_record As Integer

    Public sqlStr As String
    Public sqlSearchString As String
    ''' <summary>
    ''' Sentinel: while title_user still holds this text, mainForm_FormClosing writes neither the
    ''' ini file nor the window state; this form never changes it.
    ''' </summary>
    Public title_user As String = "user_name_not_set"
    Dim usert_set_start_day As String
    Public monthStartDay As String
    Public monthEndDay As String
    ''' <summary>
    ''' Lazy-refresh flags: a handler that changes data sets a flag, and that tab's click handler
    ''' rebuilds the panel on the next visit instead of at once.
    ''' </summary>
    Public home_need_refresh As Boolean = False
    Public input_need_refresh As Boolean = False
    Public yosan_need_refresh As Boolean = False
    ''' <summary>
    ''' Set True only at the very end of a successful Form1_Load; mainForm_SizeChanged checks it
    ''' before redrawing the graphs, because set_system_info resizes the form earlier in the load,
    ''' before any panel is built.
    ''' </summary>
    Public is_finish_init As Boolean = False
    Public updatedTrueFalse As Boolean
    Public search_range As Integer
    Public search_option As Integer

    ''' <summary>
    ''' While True, mainForm_FormClosing first asks whether to save the memo, before anything else
    ''' happens.
    ''' </summary>
    Public memo_edit_view As Boolean = False
    Public cdnspl As New cdn_splash_screen

    ''' <summary>
    ''' account_list is read by dc.set_account_grid, always just after cic.set_account_list has run.
    ''' </summary>
    Public account_list As New List(Of cdn_account)
    Public category_list As New List(Of cdn_category)
    ''' <summary>
    ''' The value 1 turns on the automatic update check in set_system_info; it is read from and
    ''' written back to the ini key update_confirm.
    ''' </summary>
    Public update_confirm As Integer = 1


    ''' <summary>
    ''' Index of the panel tab_change last showed: 0 home, 1 input, 2 search, 3 yosan, 4 memo. The
    ''' starting value 100 matches no panel, so before the first tab_change every tab handler treats
    ''' its panel as hidden.
    ''' </summary>
    Private visibleTab As Integer = 100
    ''' <summary>
    ''' Defaults used when the ini file lacks the window keys; set_ini_value overwrites them, and
    ''' set_system_info applies them to the form.
    ''' </summary>
    Public window_width As Integer = 800
    Public window_height As Integer = 480
    Public window_x As Integer = 0
    Public window_y As Integer = 0

    ''' <summary>
    ''' Point lists that mainForm_SizeChanged redraws the two home graphs from once initialisation
    ''' has finished.
    ''' </summary>
    Public line_graph_list As New List(Of cdn_draw_line_graph.line_p)
    Public bar_graph_list As New List(Of cdn_draw_bar_graph.bar_p)

    Public account_initial_money_total As Integer = 0
    Public is_window_change As Boolean = False

    ''' <summary>
    ''' iniファイルの設定を行う関数
    ''' </summary>
    ''' <param name="arr">iniファイルを読み込んだ配列</param>
    ''' <remarks></remarks>
    Private Sub set_ini_value(ByVal arr() As String)
        ' Each array holds the key and the value of one "key=value" line. Keys that match no
        ' branch, such as section headers or blank lines, are ignored. A matching key whose line
        ' has no "=" makes arr(1) throw IndexOutOfRangeException.
        If Not (arr Is Nothing) Then
            If arr(0) = "update_confirm" Then
                ' The text is converted to Integer implicitly, so a non-numeric value throws
                ' InvalidCastException. Form1_Load calls the reader before its Try block, so that
                ' handler does not catch the error.
                update_confirm = arr(1)
            ElseIf arr(0) = "window_width" Then
                window_width = arr(1)
            ElseIf arr(0) = "window_height" Then
                window_height = arr(1)
            ElseIf arr(0) = "window_x" Then
                window_x = arr(1)
            ElseIf arr(0) = "window_y" Then
                window_y = arr(1)
            ElseIf arr(0) = "table_text" Then
                ' Colour values are parsed by ccd.get_color, while mainForm_FormClosing writes
                ' them with ccd.get_color_rgb, so the two formats have to agree.
                ccd.table_text = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_text_in" Then
                ccd.table_text_in = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_text_out" Then
                ccd.table_text_out = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_text_move" Then
                ccd.table_text_move = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_text_disable" Then
                ccd.table_text_disable = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_text_red" Then
                ccd.table_text_red = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_text_sunday" Then
                ccd.table_text_sunday = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_text_saturday" Then
                ccd.table_text_saturday = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_background" Then
                ccd.table_background = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_row" Then
                ccd.table_row = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_row_alt" Then
                ccd.table_row_alt = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_col_alt" Then
                ' The key is table_col_alt but the field is table_cal_alt; mainForm_FormClosing
                ' uses the same pairing, so renaming either side alone breaks the round trip.
                ccd.table_cal_alt = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_border" Then
                ccd.table_border = ccd.get_color(arr(1))
            ElseIf arr(0) = "table_cell_style" Then
                ' The border style is read back through set_cell_style, which reverses the
                ' get_cell_style mapping used when saving.
                ccd.table_cell_style = set_cell_style(arr(1))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads data/cdn_setting.ini as Shift_JIS, if it exists, and passes its lines to
    ''' set_ini_value; when the file is missing, every field keeps its declared default.
    ''' </summary>
    Public Sub is_exixts_inifile()
        If System.IO.File.Exists(pathStr & "/cdn_setting.ini") Then
            Dim s As String = ""
            Dim ar_tmp() As String
            Dim al As New ArrayList()
            ' Using closes the reader even if set_ini_value throws partway through the file.
            Using sr As System.IO.StreamReader = New System.IO.StreamReader(pathStr & "/cdn_setting.ini", System.Text.Encoding.GetEncoding("Shift_Jis"))
                ' The line read here, before the loop, is only collected into al. Parsing happens
                ' on the lines read inside the loop, starting with the second. The file
                ' mainForm_FormClosing writes starts with the "[system]" header, which
                ' set_ini_value ignores.
                s = sr.ReadLine()
                While s IsNot Nothing
                    'ファイルから読み込んだ一行を文字列のコレクションに追加
                    al.Add(s)
                    s = sr.ReadLine()
                    ' ReadLine returns Nothing at end of file, so this check keeps the final read
                    ' from being split.
                    If s IsNot Nothing Then
                        ' Splits on "=", so "window_width=1024" becomes {"window_width", "1024"};
                        ' only arr(1) is used, so a value that itself contains "=" is cut at that
                        ' point.
                        ar_tmp = s.Split("=")
                        set_ini_value(ar_tmp)
                    End If
                    Debug.WriteLine(s)
                End While
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Form1のロード時の処理
    ''' </summary>
    ''' <param name="sender">イベントを発生させたコントロール</param>
    ''' <param name="e">イベントのデータ</param>
    ''' <remarks></remarks>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The status strip is repainted at once, because the whole load runs on the UI thread and
        ' the text would otherwise not appear until the load ends.
        status_bar.Text = "処理中"
        Me.StatusStrip1.Update()
        cdnspl.Show()

        ' This must run before set_system_info further down, which applies the window size,
        ' position and update flag loaded here.
        is_exixts_inifile()

        cdnspl.ProgressBar1.Value = 0
        cdnspl.ProgressBar1.Maximum = 100
        ' This query runs outside the Try, so a database failure here is not shown by the message
        ' box at the end.
        Dim account_list_count As Integer = CInt(cdc.get_value("select count(*) from 口座"))
        Dim progress_max As Integer = account_list_count + 2
        ' Example: 3 accounts give progress_max 5, and 100 / 7 = 14.29 is rounded to a Step of 14
        ' when stored in the Integer property.
        cdnspl.ProgressBar1.Step = 100 / (2 + progress_max)

        Try
            dc = New cdn_datagrid_class
            ' A result of "1" means user settings exist; any other result sends the user to the
            ' first_step dialog instead of the login.
            sqlStr = "SELECT id FROM ユーザ設定"
            Dim is_exists_user_info As String = cdc.get_value(sqlStr)
            cdnspl.ProgressBar1.PerformStep()
            If is_exists_user_info = "1" Then
                Dim use_pass_word As Boolean
                sqlStr = "SELECT use_password FROM ユーザ設定 WHERE id = 1"
                ' Text that Convert.ToBoolean cannot parse throws, and the Catch below reports it.
                use_pass_word = System.Convert.ToBoolean(cdc.get_value(sqlStr))
                If use_pass_word = True Then
                    Dim login_form = New LoginForm1()
                    ' With Owner set, the dialog stays above this form and can reach it through
                    ' its Owner property.
                    login_form.Owner = Me
                    login_form.ShowDialog()
                    ' Closing from inside Load is followed by Exit Sub, so none of the panel setup
                    ' runs.
                    If login_form.DialogResult = System.Windows.Forms.DialogResult.No Then
                        Me.Close()
                        Exit Sub
                    Else
                        cdnspl.ProgressBar1.PerformStep()
                        ' In VB, a String compared with Nothing is also equal to "", so an empty
                        ' user_pass ends the startup just as Nothing does.
                        If user_pass = Nothing Then
                            Me.Close()
                            Exit Sub
                        End If
                        Me.Activate()
                    End If
                Else
                    Me.Activate()
                End If

            Else
                ' On first run, the first_step dialog has to end with OK; otherwise the form
                ' closes without building any panel.
                Dim first_step_form As New first_step
                first_step_form.ShowDialog()
                cdnspl.ProgressBar1.PerformStep()
                If first_step_form.DialogResult = Windows.Forms.DialogResult.OK Then
                    Me.Activate()
                Else
                    Me.Close()
                    Exit Sub
                End If
            End If




            'トップタブ用の処理

            '起動時の状態チェック
            set_system_info()
            HomeControl.Cdn_calendar1.CalendarInitial()
            HomeControl.Cdn_calendar1.today = cic.getTodayData(Today().Date)


            ' These are the inactive-tab images; tab_change later gives the chosen tab its active
            ' image.
            tab_home.BackgroundImage = My.Resources.tab_back2
            tab_input.BackgroundImage = My.Resources.tab_back2_large
            tab_search.BackgroundImage = My.Resources.tab_back2_small
            tab_yosan.BackgroundImage = My.Resources.tab_back2_small
            tab_memo.BackgroundImage = My.Resources.tab_back2_small

            ' The category and account lists are reloaded before any cst builder below runs.
            cic.set_category_list()
            cic.set_account_list()

            ' The calendar takes its colours from ccd, which set_ini_value may already have
            ' changed from the ini file.
            HomeControl.Cdn_calendar1.ButtonForeColor = Color.Black
            HomeControl.Cdn_calendar1.sunday_color = ccd.table_text_sunday
            HomeControl.Cdn_calendar1.saturday_color = ccd.table_text_saturday
            HomeControl.Cdn_calendar1.disable_color = ccd.table_text_disable
            HomeControl.Cdn_calendar1.CalendarCellColor = ccd.table_row
            HomeControl.Cdn_calendar1.CalendarGridColor = ccd.table_border

            cst.set_home_tab_basic_info()
            cst.set_home_tab()
            cdnspl.ProgressBar1.PerformStep()

            cst.set_input_tab()
            ' The input and yosan panels are built now but also flagged, so their click handlers
            ' rebuild them once more on the first visit.
            input_need_refresh = True
            cdnspl.ProgressBar1.PerformStep()

            cst.set_search_tab()
            cdnspl.ProgressBar1.PerformStep()

            cst.set_yosan_tab()
            yosan_need_refresh = True
            cdnspl.ProgressBar1.PerformStep()
            cst.set_memo_tab()
            cdnspl.ProgressBar1.PerformStep()

            Me.Update()

            ' Clears the grids' selections, then puts the focus on a label, so no grid shows a
            ' selected row or holds the focus on the first screen.
            datagridClearSelect()
            HomeControl.hello_label.Focus()
            ' This also sets visibleTab to 0, so clicking the home tab does nothing until another
            ' tab has been shown.
            tab_change("tab_home")

            cdnspl.Close()

            status_bar.Text = "起動完了"

            ' Timer1 works as a one-shot: Timer1_Tick clears the status text and turns itself off.
            Timer1.Enabled = True
            cdnspl.ProgressBar1.PerformStep()

            ' Example: a HomeControl 1000 wide and 600 high gives d_width (1000 - 380) / 2 = 310
            ' and bar_gra_y 600 - 216 = 384; a half result such as 310.5 rounds to the even 310.
            ' mainForm_SizeChanged repeats this layout, so change both places together.
            Dim d_width As Integer = (HomeControl.Size.Width - 342 - 38) / 2
            Dim bar_gra_y As Integer = HomeControl.Size.Height - 166 - 10 - 40
            Debug.WriteLine(d_width)
            Debug.WriteLine(bar_gra_y)

            HomeControl.dg_inout.Size = New Size(d_width, bar_gra_y)

            Debug.WriteLine(Me.HomeControl.dg_inout.Width)
            Debug.WriteLine(Me.HomeControl.dg_inout.Height)

            ' The bar graph is the line graph's width less the grid width and a 4-pixel gap, and
            ' it starts 162 pixels past the grid width: in the example, 314 narrower than the line
            ' graph and at x 472.
            Me.HomeControl.bar_graph.Size = New Size(Me.HomeControl.line_graph.Width - (Me.HomeControl.dg_inout.Width + 4), bar_gra_y)
            Me.HomeControl.bar_graph.Location = New System.Drawing.Point(Me.HomeControl.dg_inout.Width + 150 + 12, Me.HomeControl.bar_graph.Location.Y)

            ' The home edit links are enabled only when everything above has succeeded.
            Me.HomeControl.home_account_edit.Enabled = True
            Me.HomeControl.home_category_edit.Enabled = True
            Me.HomeControl.home_user_edit.Enabled = True
            ' From this point on, mainForm_SizeChanged redraws the graphs on every resize.
            is_finish_init = True
            HomeControl.Cdn_calendar1.cal_today_select()
        Catch ex As Exception
            ' A failure anywhere in the Try leaves is_finish_init False, so later resizes do not
            ' redraw the graphs.
            MsgBox("メインウインドウのロード時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns target_val as a percentage of the way from b_val to m_val: target 150, base 100 and
    ''' max 300 give 50 * 100 / 200 = 25. Values outside the range give results below 0 or above
    ''' 100. If m_val equals b_val, the divisor is zero, and converting the infinite or NaN result
    ''' to Integer throws OverflowException.
    ''' </summary>
    Private Function get_relative_val(ByVal target_val As Integer, ByVal b_val As Integer, ByVal m_val As Integer) As Integer
        get_relative_val = 0

        Dim base_val As Integer
        Dim max_val As Integer
        base_val = b_val
        max_val = m_val
        get_relative_val = ((target_val - base_val) * 100) / (max_val - base_val)
        Return get_relative_val
    End Function

    Private Function get_arr_max(ByVal arr() As Integer) As Integer
        ' The first element starts the running maximum. An empty array returns 0.
        Dim max_val As Integer = 0
        Dim arr_index As Integer
        For arr_index = 0 To arr.Length - 1
            ' Seeding from the first element instead of keeping 0 is what makes {-5, -2, -9}
            ' return -2; a Nothing array throws on arr.Length.
            If arr_index = 0 Then
                max_val = arr(arr_index)
            End If
            If max_val < arr(arr_index) Then
                max_val = arr(arr_index)
            End If
        Next
        Return max_val
    End Function

    Private Function get_arr_min(ByVal arr() As Integer) As Integer
        ' The first element starts the running minimum. An empty array returns 0.
        Dim min_val As Integer = 0
        Dim arr_index As Integer
        For arr_index = 0 To arr.Length - 1
            ' Example: {4, 7, 2} returns 2, whereas keeping the 0 seed would return 0.
            If arr_index = 0 Then
                min_val = arr(arr_index)
            End If
            If min_val > arr(arr_index) Then
                min_val = arr(arr_index)
            End If
        Next
        Return min_val
    End Function

    ''' <summary>
    ''' 費目内訳編集メニュー時の処理
    ''' </summary>
    ''' <param name="sender">イベントを発生させたコントロール</param>
    ''' <param name="e">>イベントのデータ</param>
    ''' <remarks>
    ''' 
    ''' </remarks>
    Private Sub 費目内訳の編集ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 費目内訳の編集ToolStripMenuItem.Click
        status_bar.Text = "処理中"
        Me.StatusStrip1.Update()
        progressBar.Value = 0
        progressBar.Visible = True
        progressBar.Maximum = 100
        ' Four steps of 25 fill the bar to exactly 100.
        progressBar.Step = 25
        Dim category_edit_form As New category_detail_edit

        ' ShowDialog blocks until the category dialog closes, so every reload below sees its
        ' changes.
        category_edit_form.ShowDialog()
        progressBar.PerformStep()
        cst.set_home_tab()
        progressBar.PerformStep()

        ' The category list is reloaded before the input and yosan panels are rebuilt from it.
        cic.set_category_list()
        progressBar.PerformStep()

        cst.set_input_tab()
        cst.set_yosan_tab()
        progressBar.PerformStep()

        progressBar.Visible = False
        status_bar.Text = "完了"
        Timer1.Enabled = True
    End Sub

    Private Sub 口座種別の編集ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 口座種別の編集ToolStripMenuItem.Click

        status_bar.Text = "処理中"
        Me.StatusStrip1.Update()
        progressBar.Value = 0
        progressBar.Visible = True
        progressBar.Maximum = 100
        ' Three steps of 33 end at 99, just short of Maximum.
        progressBar.Step = 33
        Dim account_category_edit_form As New account_category_edit

        account_category_edit_form.ShowDialog()
        ' The account list is reloaded first; the account grid, the home in/out grid, the totals
        ' for the current monthStartDay to monthEndDay range and the input grid are then redrawn
        ' from it.
        cic.set_account_list()
        dc.set_account_grid(account_list, HomeControl.dg_account)
        progressBar.PerformStep()
        HomeControl.set_home_inout_grid()
        cic.setTotal(monthStartDay, monthEndDay)
        progressBar.PerformStep()
        InputControl.refresh_input_grid()
        progressBar.PerformStep()

        progressBar.Visible = False
        status_bar.Text = "完了"
        Timer1.Enabled = True
    End Sub

    Private Sub 月初めの設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 月初めの設定ToolStripMenuItem.Click

        status_bar.Text = "処理中"
        Me.StatusStrip1.Update()
        progressBar.Value = 0
        progressBar.Visible = True
        progressBar.Maximum = 100
        progressBar.Step = 33
        ' Errors from the dialog or the reloads are shown in a message box, and the bar still
        ' steps and hides afterwards.
        Try


            Dim month_start_set As New set_month_start
            month_start_set.ShowDialog()
            progressBar.PerformStep()
            ' The month range is recomputed right after the dialog and before setTotal, which is
            ' passed the new values.
            monthStartDay = cic.setStartMonth()
            monthEndDay = cic.setEndMonth()

            cic.set_account_list()
            dc.set_account_grid(account_list, Me.HomeControl.dg_account)
            progressBar.PerformStep()
            HomeControl.set_home_inout_grid()
            cic.setTotal(monthStartDay, monthEndDay)
        Catch ex As Exception
            MsgBox("月初めの設定時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try

        progressBar.PerformStep()

        progressBar.Visible = False
        status_bar.Text = "完了"
        Timer1.Enabled = True
    End Sub

    Private Sub ユーザ設定の編集ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ユーザ設定の編集ToolStripMenuItem.Click
        status_bar.Text = "処理中"
        Me.StatusStrip1.Update()
        progressBar.Value = 0
        progressBar.Visible = True
        progressBar.Maximum = 100
        ' Four PerformStep calls of 33 follow, and PerformStep stops at Maximum, so the bar ends
        ' at 100 instead of 132.
        progressBar.Step = 33
        Try
            Dim user_edit_form As New user_edit
            user_edit_form.ShowDialog()
            progressBar.PerformStep()
            ' The basic user info is rebuilt before the rest of the home panel, the same order
            ' Form1_Load uses.
            cst.set_home_tab_basic_info()
            progressBar.PerformStep()
            cst.set_home_tab()
            progressBar.PerformStep()
        Catch ex As Exception
            MsgBox("ユーザ設定の編集時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try

        progressBar.PerformStep()

        progressBar.Visible = False
        status_bar.Text = "完了"
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' DayOfWeek counts Sunday as 0, so subtracting it lands on that week's Sunday: a Wednesday (3)
    ''' moves back 3 days, and a Sunday stays where it is.
    ''' </summary>
    Public Shared Function FirstDayOfThisWeek(ByVal d As Date) As Date

        Return d.AddDays(-d.DayOfWeek)

    End Function

    ''' <summary>
    ''' 指定した日付の週の土曜日を返す関数
    ''' </summary>
    ''' <param name="d">指定日</param>
    ''' <returns>the end day of week</returns>
    ''' <remarks></remarks>
    Public Shared Function endDayOfThisWeek(ByVal d As Date) As Date

        ' A Wednesday moves -3 + 6 = 3 days forward to Saturday, a Saturday (6) stays where it is,
        ' and a Sunday moves 6 days forward.
        Return d.AddDays(-d.DayOfWeek + 6)

    End Function


    ''' <summary>
    ''' Copies the database file data/account.mdb to a path the user picks; nothing is copied when
    ''' the dialog is cancelled.
    ''' </summary>
    Private Sub データのバックアップToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles データのバックアップToolStripMenuItem2.Click


        Dim dlg As New System.Windows.Forms.SaveFileDialog()

        ' The dialog opens in the user's documents folder with account.mdb as the name;
        ' FilterIndex is one-based, so its value 2 preselects the all-files entry instead of the
        ' .mdb one.
        dlg.Title = "データのバックアップ"
        '初期表示するディレクトリを指定する
        dlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        'デフォルトで表示されるファイル名を指定する
        dlg.FileName = "account.mdb"
        '表示されるファイルの種類を設定する
        dlg.Filter = _
            "ACCESS データベース|*.mdb|すべてのファイル|*.*"
        '最初に表示されるファイルの種類を指定する
        dlg.FilterIndex = 2
        'カレントディレクトリを復元するよう設定する
        dlg.RestoreDirectory = True
        '「ファイル名」の横にヘルプボタンを表示する
        dlg.ShowHelp = True


        'ファイルが存在しないときに新規作成するかを指定する
        dlg.CreatePrompt = False
        'ダイアログを表示する
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'OKボタンがクリックされたとき、data/account.mdb を選択されたファイル名にコピーする
            Dim s_copy As String = pathStr & "account.mdb"
            Dim t_copy As String = dlg.FileName
            FileCopy(s_copy, t_copy)
        End If

        ' The dialog is created with New rather than placed on the form, so it is disposed
        ' explicitly here.
        dlg.Dispose()


    End Sub

    Private Sub 終了ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles 終了ToolStripMenuItem2.Click
        ' Application.Exit raises FormClosing on this form, so an edited memo is still offered for
        ' saving and the settings are still written; answering Cancel there stops the exit.
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub バージョン情報ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles バージョン情報ToolStripMenuItem1.Click

        Dim ver_form As New caldelix_version
        ver_form.ShowDialog()

    End Sub

    Private Sub バグレポートToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles バグレポートToolStripMenuItem1.Click

        Dim bug_report_form As New bug_report
        bug_report_form.ShowDialog()

    End Sub

    ''' <summary>
    ''' Exports income, expense and transfer records as XML. The document is first saved to
    ''' data/account.xml and then copied to the chosen path, so that data-folder file is replaced on
    ''' every export, even when the dialog is cancelled.
    ''' </summary>
    Private Sub データのxml出力ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles データのxml出力ToolStripMenuItem.Click
        Try
            ' The column order matters: the loop below reads each row by position, from 0
            ' input_date through 6 id.
            sqlStr = "SELECT input_date,category_name,detail_name,account_name,in_out_money,comment_area,id FROM 収支 WHERE (category_division = '収入' or category_division = '支出' or category_division = '口座間移動')"
            ds = cdc.fill_dataset(sqlStr)


            Dim xml_doc As System.Xml.XmlDocument = New System.Xml.XmlDocument()
            ' XML宣言を作成する
            Dim xmldecl As System.Xml.XmlDeclaration = xml_doc.CreateXmlDeclaration("1.0", "UTF-8", Nothing)
            ' ドキュメントの先頭に追加する
            xml_doc.AppendChild(xmldecl)
            ' ルートノードを追加
            Dim xml_elm As System.Xml.XmlElement = xml_doc.CreateElement("家計簿データ")
            Dim ds_rows_cnt As Integer
            ds_rows_cnt = ds.Tables(0).Rows.Count
            i = ds.Tables(0).Rows.Count

            Dim elms_record(i) As System.Xml.XmlElement
            Dim elms_id(i) As System.Xml.XmlElement

            Dim elms_input_date(i) As System.Xml.XmlElement
            Dim elms_category(i) As System.Xml.XmlElement
            Dim elms_detail(i) As System.Xml.XmlElement
            Dim elms_account(i) As System.Xml.XmlElement
            Dim elms_in_out(i) As System.Xml.XmlElement
            Dim elms_comment(i) As System.Xml.XmlElement


            ' Each row becomes one レコード element with a 1-based No attribute, so the third row gets
            ' No="3", and its children always appear in the order 入力日, 費目, 内訳, 口座名称, 収支, 備考, id.
            For i = 0 To ds_rows_cnt - 1


                '要素を作成する
                '１レコード分の要素を作成
                elms_record(i) = xml_doc.CreateElement("レコード")

                Dim attr_no As System.Xml.XmlAttribute = xml_doc.CreateAttribute("No")
                attr_no.Value = (i + 1).ToString()
                elms_record(i).Attributes.Append(attr_no)


                elms_input_date(i) = xml_doc.CreateElement("入力日")
                ' ToString turns a DBNull column into an empty string, so a missing value gives an
                ' empty element rather than an error.
                elms_input_date(i).InnerText = ds.Tables(0).Rows(i)(0).ToString()

                elms_category(i) = xml_doc.CreateElement("費目")
                elms_category(i).InnerText = ds.Tables(0).Rows(i)(1).ToString()

                elms_detail(i) = xml_doc.CreateElement("内訳")
                elms_detail(i).InnerText = ds.Tables(0).Rows(i)(2).ToString()

                elms_account(i) = xml_doc.CreateElement("口座名称")
                elms_account(i).InnerText = ds.Tables(0).Rows(i)(3).ToString()

                elms_in_out(i) = xml_doc.CreateElement("収支")
                elms_in_out(i).InnerText = ds.Tables(0).Rows(i)(4).ToString()

                elms_comment(i) = xml_doc.CreateElement("備考")
                elms_comment(i).InnerText = ds.Tables(0).Rows(i)(5).ToString()

                elms_id(i) = xml_doc.CreateElement("id")
                elms_id(i).InnerText = ds.Tables(0).Rows(i)(6).ToString()

                elms_record(i).AppendChild(elms_input_date(i))
                elms_record(i).AppendChild(elms_category(i))
                elms_record(i).AppendChild(elms_detail(i))
                elms_record(i).AppendChild(elms_account(i))
                elms_record(i).AppendChild(elms_in_out(i))
                elms_record(i).AppendChild(elms_comment(i))
                elms_record(i).AppendChild(elms_id(i))
                xml_elm.AppendChild(elms_record(i))

            Next i

            'ドキュメントにルート要素を追加
            xml_doc.AppendChild(xml_elm)


            ' Save writes UTF-8 as the declaration states and replaces any earlier account.xml in
            ' the data folder.
            xml_doc.Save(pathStr & "account.xml")
            'ファイルの保存
            Dim dlg As New System.Windows.Forms.SaveFileDialog()

            ' As in the backup dialog, FilterIndex 2 preselects the all-files entry.
            dlg.Title = "データのxmlファイル出力"
            '初期表示するディレクトリを指定する
            dlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            'デフォルトで表示されるファイル名を指定する
            dlg.FileName = "account.xml"
            '表示されるファイルの種類を設定する
            dlg.Filter = _
                "xmlファイル|*.xml|すべてのファイル|*.*"
            '最初に表示されるファイルの種類を指定する
            dlg.FilterIndex = 2
            'カレントディレクトリを復元するよう設定する
            dlg.RestoreDirectory = True
            '「ファイル名」の横にヘルプボタンを表示する
            dlg.ShowHelp = True


            'ファイルが存在しないときに新規作成するかを指定する
            dlg.CreatePrompt = False
            'ダイアログを表示する
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'OKボタンがクリックされたとき、選択されたファイル名にコピーする
                Dim s_copy As String = pathStr & "account.xml"
                Dim t_copy As String = dlg.FileName
                FileCopy(s_copy, t_copy)
            End If
            dlg.Dispose()
        Catch ex As Exception
            ' Database, file and copy errors all end here; if the error comes before Save,
            ' data/account.xml keeps whatever an earlier export left there.
            MsgBox("データのxml出力中にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same records as the XML export to data/account.csv in Shift_JIS, then copies that
    ''' file to the chosen path.
    ''' </summary>
    Private Sub データのcsv出力ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles データのcsv出力ToolStripMenuItem.Click

        Try
            sqlStr = "SELECT input_date,category_name,detail_name,account_name,in_out_money,comment_area,id FROM 収支 WHERE (category_division = '収入' or category_division = '支出' or category_division = '口座間移動')"
            ds = cdc.fill_dataset(sqlStr)
            Dim ds_rows_cnt As Integer
            ds_rows_cnt = ds.Tables(0).Rows.Count
            i = ds.Tables(0).Rows.Count
            ' False overwrites any earlier account.csv instead of appending to it.
            Dim file As New System.IO.StreamWriter(pathStr & "/account.csv", False, System.Text.Encoding.GetEncoding("Shift_Jis"))
            ' The header names six columns; id is selected but never written, so each row also has
            ' six fields.
            file.WriteLine("入力日,費目,内訳,口座名称,収支,備考")
            ' A field holding a comma, a double quote or a line break is enclosed in double quotes,
            ' with its own double quotes doubled.
            Dim csv_field = Function(v As Object) If(v.ToString().IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0, v.ToString(), """" & v.ToString().Replace("""", """""") & """")
            For i = 0 To ds_rows_cnt - 1
                file.WriteLine(csv_field(ds.Tables(0).Rows(i)(0)) & "," & csv_field(ds.Tables(0).Rows(i)(1)) & "," & csv_field(ds.Tables(0).Rows(i)(2)) & "," & csv_field(ds.Tables(0).Rows(i)(3)) & "," & csv_field(ds.Tables(0).Rows(i)(4)) & "," & csv_field(ds.Tables(0).Rows(i)(5)))
            Next
            ' The writer must be closed before FileCopy below; otherwise buffered rows could be
            ' missing from the copy and the file could still be held open.
            file.Close()
            'ファイルの保存
            Dim dlg As New System.Windows.Forms.SaveFileDialog()

            dlg.Title = "データのcsvファイル出力"
            '初期表示するディレクトリを指定する
            dlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            'デフォルトで表示されるファイル名を指定する
            dlg.FileName = "account.csv"
            '表示されるファイルの種類を設定する
            dlg.Filter = _
                "csvファイル|*.csv|すべてのファイル|*.*"
            '最初に表示されるファイルの種類を指定する
            dlg.FilterIndex = 2
            'カレントディレクトリを復元するよう設定する
            dlg.RestoreDirectory = True
            '「ファイル名」の横にヘルプボタンを表示する
            dlg.ShowHelp = True


            'ファイルが存在しないときに新規作成するかを指定する
            dlg.CreatePrompt = False
            'ダイアログを表示する
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'OKボタンがクリックされたとき、選択されたファイル名にコピーする
                Dim s_copy As String = pathStr & "account.csv"
                Dim t_copy As String = dlg.FileName
                FileCopy(s_copy, t_copy)
            End If
            dlg.Dispose()
        Catch ex As Exception
            MsgBox("データのcsv出力中にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the shared context menu for whichever panel is showing. Item 0 gets its text per
    ''' panel (修正 on the grids, 名前の変更 otherwise), item 2 is enabled or disabled alongside it, and
    ''' item 1 is never changed here.
    ''' </summary>
    Private Sub right_menu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles right_menu.Opening
        If InputControl.Visible Then

            right_menu.Items.Item(0).Text = "修正"
            If InputControl.dgInputIndex.RowCount > 0 Then
                right_menu.Enabled = True
                right_menu.Items.Item(0).Enabled = True
                right_menu.Items.Item(2).Enabled = True
                For i = 0 To InputControl.dgInputIndex.SelectedRows.Count - 1
                    ' A selected row whose category cell reads "99 口座間移動" disables item 0 even
                    ' when the other selected rows are ordinary; item 2 stays enabled.
                    If InputControl.dgInputIndex.SelectedRows(i).Cells(1).Value.ToString() = "99 口座間移動" Then
                        right_menu.Items.Item(0).Enabled = False
                        Exit For
                    End If
                Next i
            Else
                right_menu.Enabled = False
            End If
        ElseIf SearchControl.Visible Then

            right_menu.Items.Item(0).Text = "修正"
            If SearchControl.dgSearchIndex.RowCount > 0 Then
                right_menu.Enabled = True
                ' A search grid with fewer than 3 columns disables items 0 and 2 but leaves the
                ' menu itself enabled.
                If SearchControl.dgSearchIndex.Columns.Count < 3 Then
                    right_menu.Items.Item(0).Enabled = False
                    right_menu.Items.Item(2).Enabled = False
                Else
                    right_menu.Items.Item(0).Enabled = True
                    right_menu.Items.Item(2).Enabled = True
                    For i = 0 To SearchControl.dgSearchIndex.SelectedRows.Count - 1
                        If SearchControl.dgSearchIndex.SelectedRows(i).Cells(1).Value.ToString() = "99 口座間移動" Then
                            right_menu.Items.Item(0).Enabled = False
                            Exit For
                        End If
                    Next i
                End If
            Else
                right_menu.Enabled = False
            End If

        Else
            ' This branch is reached for any panel other than input or search, including home and
            ' yosan, and is then decided only by the memo list: an empty list or no selection
            ' disables the whole menu.
            right_menu.Items.Item(0).Text = "名前の変更"
            If MemoControl.lv_index.Items.Count = 0 Then
                right_menu.Enabled = False
                right_menu.Items.Item(0).Enabled = False
                right_menu.Items.Item(2).Enabled = False
            ElseIf MemoControl.lv_index.SelectedItems.Count = 0 Then
                right_menu.Enabled = False
                right_menu.Items.Item(0).Enabled = False
                right_menu.Items.Item(2).Enabled = False
            Else
                right_menu.Enabled = True
                right_menu.Items.Item(0).Enabled = True
                right_menu.Items.Item(2).Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on every close, including Application.Exit and the Me.Close calls in Form1_Load, in
    ''' three stages: the memo save prompt, the ini rewrite, and storing the window state in the
    ''' database.
    ''' </summary>
    Private Sub mainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Yes writes the memo to data/memo/<memo_file_name>.txt in the system default
            ' encoding, No drops the edits, and Cancel stops the close before any settings are
            ' written.
            Select Case memo_edit_view
                Case True
                    Dim msg_result As MsgBoxResult = MsgBox("編集中のメモがあります。変更を保存しますか？", MsgBoxStyle.YesNoCancel)
                    If msg_result = MsgBoxResult.Yes Then
                        Using sw As System.IO.StreamWriter = New System.IO.StreamWriter(pathStr & "/memo/" & MemoControl.memo_file_name & ".txt", False, System.Text.Encoding.Default)
                            sw.Write(MemoControl.tx_memo_area.Text)
                        End Using
                    ElseIf msg_result = MsgBoxResult.No Then
                    Else
                        e.Cancel = True
                        Return
                    End If
            End Select

            ' While title_user still holds its sentinel, nothing further is saved.
            If title_user = "user_name_not_set" Then
            Else
                Dim form_w As Integer = Me.Width
                Dim form_h As Integer = Me.Height
                Dim form_x As Integer = Me.Location.X
                Dim form_y As Integer = Me.Location.Y
                ' The file is rewritten from scratch with section headers, and each key matches a
                ' branch of set_ini_value, so the next start reads it back.
                Using sw As System.IO.StreamWriter = New System.IO.StreamWriter(pathStr & "/cdn_setting.ini")
                    sw.Write("[system]" & vbCrLf)
                    sw.Write("update_confirm=" & update_confirm.ToString() & vbCrLf)
                    sw.Write(vbCrLf)

                    sw.Write("[window]" & vbCrLf)


                    ' These are the current Width and Height, so a maximized window saves its
                    ' maximized size.
                    sw.Write("window_width=" & Me.Width & vbCrLf)
                    sw.Write("window_height=" & Me.Height & vbCrLf)
                    sw.Write("window_x=" & form_x & vbCrLf)
                    sw.Write("window_y=" & form_y & vbCrLf)
                    sw.Write(vbCrLf)

                    sw.Write("[table color]" & vbCrLf)
                    Debug.WriteLine(ccd.get_color_rgb(ccd.table_text))
                    sw.Write("table_text=" & ccd.get_color_rgb(ccd.table_text) & vbCrLf)
                    Debug.WriteLine(ccd.get_color_rgb(ccd.table_text_in))
                    sw.Write("table_text_in=" & ccd.get_color_rgb(ccd.table_text_in) & vbCrLf)
                    sw.Write("table_text_out=" & ccd.get_color_rgb(ccd.table_text_out) & vbCrLf)
                    sw.Write("table_text_move=" & ccd.get_color_rgb(ccd.table_text_move) & vbCrLf)
                    sw.Write("table_text_disable=" & ccd.get_color_rgb(ccd.table_text_disable) & vbCrLf)
                    sw.Write("table_text_red=" & ccd.get_color_rgb(ccd.table_text_red) & vbCrLf)
                    sw.Write("table_text_sunday=" & ccd.get_color_rgb(ccd.table_text_sunday) & vbCrLf)
                    sw.Write("table_text_saturday=" & ccd.get_color_rgb(ccd.table_text_saturday) & vbCrLf)
                    sw.Write("table_background=" & ccd.get_color_rgb(ccd.table_background) & vbCrLf)
                    sw.Write("table_row=" & ccd.get_color_rgb(ccd.table_row) & vbCrLf)
                    sw.Write("table_row_alt=" & ccd.get_color_rgb(ccd.table_row_alt) & vbCrLf)
                    sw.Write("table_col_alt=" & ccd.get_color_rgb(ccd.table_cal_alt) & vbCrLf)
                    sw.Write("table_border=" & ccd.get_color_rgb(ccd.table_border) & vbCrLf)
                    sw.Write("table_cell_style=" & get_cell_style(ccd.table_cell_style) & vbCrLf)
                End Using

                '１．コマンドオブジェクトを作成する
                Dim com1 As System.Data.OleDb.OleDbCommand = cdc.cn.CreateCommand()
                ' 2.SQL文を指定する
                Dim sql1 As String = "select forgot_password from ユーザ設定 WHERE id = 1"
                com1.CommandText = sql1

                ' 3.データベースを開く
                cdc.cn.Open()
                ' ４．コマンドを実行する
                ' コマンドの実行結果で返された、先頭行の先頭列のデータを取得する
                Dim s As String = com1.ExecuteScalar().ToString()

                cdc.cn.Close()

                ' Of the stored value, only the sixth field, index 5, is carried over; the first
                ' five are replaced below.
                Dim strArray As String() = s.Split(",")

                Dim maximize_str As String
                If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
                    ' The maximized and minimized states keep empty size and position fields, so
                    ' the value always starts with five fields; a normal 900 x 600 window at 10,20
                    ' gives "normal,900,600,10,20".
                    maximize_str = "max,,,,"

                ElseIf Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then
                    maximize_str = "min,,,,"
                Else
                    maximize_str = "normal," & form_w & "," & form_h & "," & form_x & "," & form_y
                End If
                ' Example: a stored "normal,800,480,0,0,abc" splits into six parts, so closing
                ' while maximized writes "max,,,,,abc".
                If strArray.Length > 5 Then
                    maximize_str = maximize_str & "," & strArray(5)
                End If
                '１．コマンドオブジェクトを作成する
                Dim com2 As System.Data.OleDb.OleDbCommand = cdc.cn.CreateCommand()
                ' 2.SQL文を指定する
                sql1 = "UPDATE ユーザ設定 SET forgot_password = ? WHERE id = 1"
                com2.CommandText = sql1
                com2.Parameters.AddWithValue("forgot_password", maximize_str)

                ' 3.データベースを開く
                cdc.cn.Open()
                com2.ExecuteNonQuery()
                cdc.cn.Close()

            End If
        Catch ex As Exception
            ' e.Cancel stays False, so the form still closes after the message; whatever was
            ' written before the failure stays written.
            MsgBox("フォーム終了時にエラーが発生しました。" & vbCrLf & "エラー内容：" & ex.Message)
            Close()
        End Try


    End Sub

    ''' <summary>
    ''' Applies the ini values to the form. Form1_Load calls it after is_exixts_inifile and before
    ''' any panel is built. Setting Width and Height here raises mainForm_SizeChanged while
    ''' is_finish_init is still False.
    ''' </summary>
    Public Sub set_system_info()

        ' Widths below 800 are raised to 800, so a saved 640 starts at 800.
        If window_width < 800 Then
            window_width = 800
        End If

        If window_height = 500 Then
            window_height = 500
        End If
        Me.Width = window_width
        Me.Height = window_height

        ' The saved location is applied only when window_x is above 0 and window_y is non-zero;
        ' otherwise the designer's start position is kept.
        If window_x > 0 And window_y <> 0 Then
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = New Point(Convert.ToInt32(window_x), Convert.ToInt32(window_y))
        End If
        ' The startup check runs only when update_confirm is 1 and a network is available, so
        ' check_new_version's offline message never appears at startup.
        If update_confirm = 1 And System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then
            If update_confirm = 1 Then
                check_new_version("start")
            End If

        End If
    End Sub

    Private Sub mainForm_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Debug.WriteLine(Me.Width)
        ' With TabControl1.SelectedIndex 0, no columns are changed; with 1 the input grid is
        ' adjusted, and with 2 the search grids are.
        If TabControl1.SelectedIndex = 0 Then

        ElseIf TabControl1.SelectedIndex = 1 Then

            ' Widths are set only when rows exist, so the indexed columns are present.
            If InputControl.dgInputIndex.Rows.Count > 0 Then
                InputControl.dgInputIndex.Columns.Item(0).Width = 80
                InputControl.dgInputIndex.Columns.Item(4).Width = 80
            End If
        ElseIf TabControl1.SelectedIndex = 2 Then

            If SearchControl.dgSearchIndex.Rows.Count > 0 Then
                ' With more than two columns, columns 0 and 4 of the search grid are fixed at 80,
                ' as on the input grid.
                If SearchControl.dgSearchIndex.Columns.Count > 2 Then
                    SearchControl.dgSearchIndex.Columns.Item(0).Width = 80
                    SearchControl.dgSearchIndex.Columns.Item(4).Width = 80
                    ' The sum grid's first column spans the first four index columns plus 40:
                    ' widths 80, 120, 100 and 150 give 490.
                    SearchControl.dgSearchSum.Columns.Item(0).Width = 40 + SearchControl.dgSearchIndex.Columns.Item(0).Width + SearchControl.dgSearchIndex.Columns.Item(1).Width + SearchControl.dgSearchIndex.Columns.Item(2).Width + SearchControl.dgSearchIndex.Columns.Item(3).Width
                    SearchControl.dgSearchSum.Columns.Item(1).Width = 80
                End If

            End If


        End If
        ' This is the same layout calculation as at the end of Form1_Load; see the example there.
        Dim d_width As Integer = (HomeControl.Size.Width - 342 - 38) / 2
        Dim bar_gra_y As Integer = HomeControl.Size.Height - 166 - 10 - 40
        Debug.WriteLine(d_width)
        Debug.WriteLine(bar_gra_y)

        HomeControl.dg_inout.Size = New Size(d_width, bar_gra_y)

        Debug.WriteLine(Me.HomeControl.dg_inout.Width)
        Debug.WriteLine(Me.HomeControl.dg_inout.Height)

        Me.HomeControl.bar_graph.Size = New Size(Me.HomeControl.line_graph.Width - (Me.HomeControl.dg_inout.Width + 4), bar_gra_y)
        Me.HomeControl.bar_graph.Location = New System.Drawing.Point(Me.HomeControl.dg_inout.Width + 150 + 12, Me.HomeControl.bar_graph.Location.Y)


        ' Once initialisation has finished, both graphs are redrawn at the new size from the
        ' stored point lists; earlier resizes skip this.
        If is_finish_init Then

            cdlg.draw_line_graph(line_graph_list, 15)
            cdbg.draw_bar_graph(bar_graph_list)

        End If
        Me.Update()
    End Sub

    Private Sub CsvデータのインポートToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CsvデータのインポートToolStripMenuItem.Click
        ' Any dialog result other than OK leaves all panels as they were.
        Dim csv_import_form As New csv_import()
        csv_import_form.ShowDialog()
        ' 取り込んだ収支を各タブに反映する
        If csv_import_form.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Home and input are rebuilt now, while yosan is only flagged and is rebuilt by
            ' tab_yosan_MouseClick on its next visit.
            cst.set_home_tab()
            InputControl.refresh_input_grid()
            yosan_need_refresh = True
        End If
    End Sub

    Private Sub 印刷プレビューToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 印刷プレビューToolStripMenuItem.Click

        Dim cdnprint = New cdn_print()
        Dim cnt_col As Integer = SearchControl.dgSearchIndex.Columns.Count
        cdnprint.ReportViewer1.Visible = True
        ' The report's first data source receives whatever the search grid is bound to at this
        ' moment; the home and yosan tab clicks set that DataSource to Nothing.
        cdnprint.ReportViewer1.LocalReport.DataSources.Item(0).Value = SearchControl.dgSearchIndex.DataSource
        cdnprint.ShowDialog()
    End Sub

    Private Sub 口座の登録削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 口座の登録削除ToolStripMenuItem.Click

        status_bar.Text = "処理中"
        Me.StatusStrip1.Update()
        progressBar.Value = 0
        progressBar.Visible = True
        progressBar.Maximum = 100


        Dim account_list_count As Integer = account_list.Count + 6
        ' Example: with 5 accounts, account_list_count is 11 and the step is 100 / 15 = 6.67,
        ' stored as 7.
        progressBar.Step = 100 / (4 + account_list_count)
        progressBar.PerformStep()

        Dim aac_form = New account_add()

        aac_form.ShowDialog()


        ' The account list is reloaded before the grids, totals and combos below read it.
        cic.set_account_list()
        progressBar.PerformStep()
        cic.set_account_list()
        dc.set_account_grid(account_list, HomeControl.dg_account)

        progressBar.PerformStep()
        HomeControl.set_home_inout_grid()
        progressBar.PerformStep()
        cic.setTotal(monthStartDay, monthEndDay)

        InputControl.refresh_input_grid()
        progressBar.PerformStep()
        cct.setCategoryCombo(InputControl.cb_category)
        cct.setAccountCombo(InputControl.cb_account)
        progressBar.PerformStep()
        ' Resets both combos to their first entry; SelectedIndex 0 on an empty ComboBox throws
        ' ArgumentOutOfRangeException, so each combo needs at least one item after it is refilled.
        InputControl.cb_category.SelectedIndex = 0
        InputControl.cb_account.SelectedIndex = 0
        progressBar.PerformStep()
        progressBar.PerformStep()


        progressBar.Visible = False
        status_bar.Text = "完了"
        Timer1.Enabled = True

    End Sub

    Private Sub 最新バージョンのチェックToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 最新バージョンのチェックToolStripMenuItem.Click
        ' Passing "menu" makes check_new_version show its result even when no update is available.
        check_new_version("menu")
    End Sub

    ''' <summary>
    ''' Compares this program's ProductVersion with the first comma-separated field of a text file
    ''' downloaded from My.Settings.latest_version_url into the data folder.
    ''' </summary>
    Private Sub check_new_version(ByVal whenCall As String)
        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then
            Try
                Dim product_ver As Version = New Version(System.Windows.Forms.Application.ProductVersion)
                Dim now_ver_temp As String() = Split(product_ver.ToString(), ".")
                ' Building now_ver_int and ver_int reads four dot-separated parts, so a version
                ' with fewer parts throws and is reported by the Catch; the comparison itself uses
                ' Version objects.
                Dim now_ver_int As Integer = Convert.ToInt32(now_ver_temp(0) & now_ver_temp(1) & now_ver_temp(2) & now_ver_temp(3))

                Dim now_ver_str As String = product_ver.ToString()

                Dim wc As New System.Net.WebClient()

                ' A user-agent header is added before the download, and the downloaded file
                ' replaces any earlier copy in the data folder.
                wc.Headers.Add("user-agent", "pelrolio-project:cdn-01,simple_account_" + Application.ProductVersion.ToString())

                wc.DownloadFile(My.Settings.latest_version_url, pathStr & "cdn-01-latest-version.txt")

                wc.Dispose()

                Dim csvFileDirPath As String = pathStr & "cdn-01-latest-version.txt"
                Dim tfp As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
                csvFileDirPath, System.Text.Encoding.GetEncoding("Shift_JIS"))

                tfp.TextFieldType = FileIO.FieldType.Delimited
                tfp.SetDelimiters(",")
                'データを読み込む
                Dim fields() As String = tfp.ReadFields
                tfp.Close()
                Dim ver_temp As String() = Split(fields(0), ".")
                Dim ver_int As Integer = Convert.ToInt32(ver_temp(0) & ver_temp(1) & ver_temp(2) & ver_temp(3))

                Dim ver_str As String = fields(0)


                Dim ver_form As New cdn_version_check()
                If product_ver < New Version(ver_str) Then
                    ver_form.lb_message.Text = "シンプルな家計簿（仮）の最新バージョンが公開されています。" & vbCrLf & vbCrLf & "Version: " & now_ver_str & " → " & "Version: " & ver_str & vbCrLf & vbCrLf & "最新バージョンの取得をしますか？"
                    ver_form.ShowDialog()
                    ver_form.Dispose()
                    ver_form = Nothing

                Else
                    ver_form.lb_message.Text = "最新のバージョンを使用しています。"
                    ver_form.Button2.Visible = False
                    ver_form.Button1.Text = "OK"
                    ' When the program is already up to date, a startup call disposes the dialog
                    ' without showing it; only a menu call displays it.
                    If whenCall = "menu" Then
                        ver_form.ShowDialog()
                        ver_form.Dispose()
                        ver_form = Nothing
                    Else

                        ver_form.Dispose()
                        ver_form = Nothing
                    End If
                End If
            Catch ex As Exception
                MsgBox("最新バージョンのチェック中にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
            End Try
        Else
            ' This message is reached only from the menu, since set_system_info checks the network
            ' before calling.
            MsgBox("インターネットに接続していません。")
        End If
    End Sub

    Private Sub tab_home_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tab_home.MouseClick, tab_label_home.MouseClick
        ' Does nothing when home is already showing. Otherwise it shows home, rebuilds it if
        ' home_need_refresh is set, clears the search results and disables print preview.
        If visibleTab <> 0 Then

            Dim send_to_str As String = ""
            If sender Is Me.tab_home Then
                send_to_str = tab_home.Name
            ElseIf sender Is Me.tab_label_home Then
                send_to_str = tab_label_home.Name
            End If
            tab_change(send_to_str)


            ' The flag is cleared right after set_home_tab, so later visits skip the rebuild until
            ' a handler sets it again.
            If home_need_refresh Then
                status_bar.Text = "処理中"
                Me.StatusStrip1.Update()
                progressBar.Value = 0
                progressBar.Visible = True
                progressBar.Maximum = 100
                progressBar.Step = 50
                progressBar.PerformStep()
                cst.set_home_tab()
                home_need_refresh = False
                progressBar.PerformStep()

                progressBar.Visible = False
                status_bar.Text = "完了"
                Timer1.Enabled = True
            End If
            SearchControl.dgSearchIndex.DataSource = Nothing
            SearchControl.dgSearchSum.DataSource = Nothing
            印刷プレビューToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub tab_input_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tab_input.MouseClick, tab_label_input.MouseClick
        If visibleTab <> 1 Then

            ' sender is late-bound here, and its Name picks the panel in tab_change; a name that
            ' matches no branch hides every panel.
            tab_change(sender.name.ToString)
            ' The first visit after Form1_Load always rebuilds, because the load sets
            ' input_need_refresh.
            If input_need_refresh Then
                status_bar.Text = "処理中"
                Me.StatusStrip1.Update()
                progressBar.Value = 0
                progressBar.Visible = True
                progressBar.Maximum = 100
                progressBar.Step = 33
                progressBar.PerformStep()
                cct.setCategoryCombo(InputControl.cb_category)
                cct.setAccountCombo(InputControl.cb_account)
                InputControl.cb_category.SelectedIndex = 0
                InputControl.cb_account.SelectedIndex = 0
                progressBar.PerformStep()
                cb.setInputComment(InputControl.cb_comment)
                progressBar.PerformStep()
                InputControl.refresh_input_grid()
                progressBar.PerformStep()
                progressBar.Visible = False
                status_bar.Text = "完了"
                Timer1.Enabled = True
                input_need_refresh = False
            End If
            印刷プレビューToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub tab_search_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tab_search.MouseClick, tab_label_search.MouseClick
        ' Unlike the home, input and yosan handlers, the search and memo handlers have no
        ' visibleTab guard and no refresh, so clicking the tab that is already showing just reruns
        ' tab_change.
        tab_change(sender.name.ToString)
    End Sub

    Private Sub tab_yosan_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tab_yosan.MouseClick, tab_label_yosan.MouseClick
        If visibleTab <> 3 Then

            tab_change(sender.name.ToString)
            ' When the flag is set, the panel is rebuilt and its view and navigation controls are
            ' enabled.
            If yosan_need_refresh Then
                cst.set_yosan_tab()
                YosanControl.rb_yosan_index.Enabled = True
                YosanControl.rb_yosan_graph.Enabled = True
                YosanControl.bt_yosan_next.Enabled = True
                YosanControl.bt_yosan_preview.Enabled = True
            End If
            SearchControl.dgSearchIndex.DataSource = Nothing
            SearchControl.dgSearchSum.DataSource = Nothing
            印刷プレビューToolStripMenuItem.Enabled = False
            ' Entering yosan also resets the search panel's label and display option and selects
            ' the rb_yosan_hikaku view.
            SearchControl.lb_search_result.Text = "抽出結果一覧"
            SearchControl.rb_dggrid.Checked = True
            YosanControl.rb_yosan_hikaku.Checked = True

        End If
    End Sub

    Private Sub tab_memo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tab_memo.MouseClick, tab_label_memo.MouseClick
        tab_change(sender.name.ToString)
    End Sub

    ''' <summary>
    ''' Resets every tab to its inactive image and hides every panel, then shows the one named by
    ''' senderTab and records its index in visibleTab. The tab's name and its label's name are both
    ''' accepted; an unknown name leaves all panels hidden and visibleTab unchanged.
    ''' </summary>
    Private Sub tab_change(ByVal senderTab As String)
        tab_home.BackgroundImage = My.Resources.tab_back2
        tab_input.BackgroundImage = My.Resources.tab_back2_large
        tab_search.BackgroundImage = My.Resources.tab_back2_small
        tab_yosan.BackgroundImage = My.Resources.tab_back2_small
        tab_memo.BackgroundImage = My.Resources.tab_back2_small
        HomeControl.Visible = False
        InputControl.Visible = False
        YosanControl.Visible = False
        SearchControl.Visible = False
        MemoControl.Visible = False
        If senderTab = "tab_home" Or senderTab = tab_label_home.Name Then
            tab_home.BackgroundImage = My.Resources.tab_back1
            HomeControl.Visible = True
            visibleTab = 0
        ElseIf senderTab = "tab_input" Or senderTab = tab_label_input.Name Then
            tab_input.BackgroundImage = My.Resources.tab_back_large
            InputControl.Visible = True
            visibleTab = 1
        ElseIf senderTab = "tab_search" Or senderTab = tab_label_search.Name Then
            tab_search.BackgroundImage = My.Resources.tab_back_small
            SearchControl.Visible = True
            visibleTab = 2
        ElseIf senderTab = "tab_yosan" Or senderTab = tab_label_yosan.Name Then
            tab_yosan.BackgroundImage = My.Resources.tab_back_small
            YosanControl.Visible = True
            visibleTab = 3
        ElseIf senderTab = "tab_memo" Or senderTab = tab_label_memo.Name Then
            tab_memo.BackgroundImage = My.Resources.tab_back_small
            MemoControl.Visible = True
            visibleTab = 4
        End If
    End Sub

    ''' <summary>
    ''' Hover images are swapped only for tabs that are not showing, so the active tab's image is
    ''' never replaced; each MouseLeave handler restores the inactive image under the same check.
    ''' </summary>
    Private Sub tab_search_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_search.MouseEnter, tab_label_search.MouseEnter
        If visibleTab <> 2 Then
            tab_search.BackgroundImage = My.Resources.tab_back3_small
        End If
    End Sub

    Private Sub tab_search_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_search.MouseLeave, tab_label_search.MouseLeave
        If visibleTab <> 2 Then
            tab_search.BackgroundImage = My.Resources.tab_back2_small
        End If
    End Sub

    Private Sub tab_yosan_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_yosan.MouseEnter, tab_label_yosan.MouseEnter
        If visibleTab <> 3 Then
            tab_yosan.BackgroundImage = My.Resources.tab_back3_small
        End If
    End Sub

    Private Sub tab_yosan_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_yosan.MouseLeave, tab_label_yosan.MouseLeave
        If visibleTab <> 3 Then
            tab_yosan.BackgroundImage = My.Resources.tab_back2_small
        End If
    End Sub

    Private Sub tab_memo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_memo.MouseEnter, tab_label_memo.MouseEnter
        If visibleTab <> 4 Then
            tab_memo.BackgroundImage = My.Resources.tab_back3_small
        End If
    End Sub

    Private Sub tab_memo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_memo.MouseLeave, tab_label_memo.MouseLeave
        If visibleTab <> 4 Then
            tab_memo.BackgroundImage = My.Resources.tab_back2_small
        End If
    End Sub

    Private Sub tab_in_out_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_input.MouseEnter, tab_label_input.MouseEnter
        If visibleTab <> 1 Then
            tab_input.BackgroundImage = My.Resources.tab_back3_large
        End If
    End Sub

    Private Sub tab_in_out_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_input.MouseLeave, tab_label_input.MouseLeave
        If visibleTab <> 1 Then
            tab_input.BackgroundImage = My.Resources.tab_back2_large
        End If
    End Sub

    Private Sub tab_home_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_home.MouseEnter, tab_label_home.MouseEnter

        If visibleTab <> 0 Then
            tab_home.BackgroundImage = My.Resources.tab_back3
        End If
    End Sub

    Private Sub tab_home_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_home.MouseLeave, tab_label_home.MouseLeave

        If visibleTab <> 0 Then
            tab_home.BackgroundImage = My.Resources.tab_back2
        End If
    End Sub

    ''' <summary>
    ''' Item states follow the memo text box: cut and copy need selected text, paste needs clipboard
    ''' text and an editable box, select-all needs an editable box, and save and cancel mirror the
    ''' memo panel's buttons.
    ''' </summary>
    Private Sub memoRightClick_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles memoRightClick.Opening

        'テキストエリアでテキストが選択されているか
        If MemoControl.tx_memo_area.SelectedText.Length > 0 Then
            memoRightClick.Items.Item(elementData.CUT).Enabled = True
            memoRightClick.Items.Item(elementData.COPY).Enabled = True
        Else
            memoRightClick.Items.Item(elementData.CUT).Enabled = False
            memoRightClick.Items.Item(elementData.COPY).Enabled = False
        End If

        'クリップボードにテキストがあるか
        Dim d As IDataObject = Clipboard.GetDataObject
        If d.GetDataPresent(DataFormats.Text) And MemoControl.tx_memo_area.ReadOnly = False Then
            memoRightClick.Items.Item(elementData.PASTE).Enabled = True
        Else
            memoRightClick.Items.Item(elementData.PASTE).Enabled = False
        End If
        If MemoControl.tx_memo_area.ReadOnly = True Then
            memoRightClick.Items.Item(elementData.SELECT_ALL).Enabled = False
        Else
            memoRightClick.Items.Item(elementData.SELECT_ALL).Enabled = True
        End If
        If MemoControl.bt_save_memo.Enabled = True Then
            memoRightClick.Items.Item(elementData.SAVE).Enabled = True
        Else
            memoRightClick.Items.Item(elementData.SAVE).Enabled = False
        End If

        If MemoControl.bt_cancel_memo.Enabled = True Then
            memoRightClick.Items.Item(elementData.CANCEL).Enabled = True
        Else
            memoRightClick.Items.Item(elementData.CANCEL).Enabled = False
        End If


    End Sub
    ''' <summary>
    ''' Called once, after the panels are built, so that no grid shows a selected row at startup.
    ''' </summary>
    Private Sub datagridClearSelect()
        HomeControl.dg_account.ClearSelection()
        HomeControl.dg_inout.ClearSelection()
        InputControl.dgInputIndex.ClearSelection()
    End Sub

    ''' <summary>
    ''' Handlers enable Timer1 after writing a status message, and the first tick clears the text
    ''' and disables the timer again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Debug.WriteLine("timer fired")
        status_bar.Text = ""
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Maps a border style to its ini text: Single to "cell", SingleHorizontal to "horizon", and
    ''' any other style, such as Raised, to "none".
    ''' </summary>
    Private Function get_cell_style(ByVal cs As DataGridViewCellBorderStyle) As String
        get_cell_style = "none"
        If cs = DataGridViewCellBorderStyle.Single Then
            get_cell_style = "cell"
        ElseIf cs = DataGridViewCellBorderStyle.SingleHorizontal Then
            get_cell_style = "horizon"
        Else
            get_cell_style = "none"
        End If
    End Function

    ''' <summary>
    ''' Reverse of get_cell_style; any unrecognised text gives None, so a style other than the two
    ''' named ones comes back as None after a restart.
    ''' </summary>
    Private Function set_cell_style(ByVal s As String) As System.Windows.Forms.DataGridViewCellBorderStyle

        If s = "cell" Then
            set_cell_style = DataGridViewCellBorderStyle.Single
        ElseIf s = "horizon" Then
            set_cell_style = DataGridViewCellBorderStyle.SingleHorizontal
        Else
            set_cell_style = DataGridViewCellBorderStyle.None
        End If
    End Function

    ''' <summary>
    ''' Only shows the colour dialog; nothing in this handler redraws the grids afterwards.
    ''' </summary>
    Private Sub 表の配色を変更ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 表の配色を変更ToolStripMenuItem.Click
        Dim color_setting_form As New color_setting
        color_setting_form.ShowDialog()
    End Sub

    Private Sub tab_label_home_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tab_label_home.Click

    End Sub
End Class
