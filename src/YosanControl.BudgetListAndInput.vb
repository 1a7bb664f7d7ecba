' Handles the input and listing side of YosanControl. A radio button switches between an edit mode
' and a view mode. In edit mode, an on-screen keypad and tb_yosan build an amount for the category
' picked in cb_yosan_cat. The view mode has cb_yosan_view, navigation buttons and grid/graph radio
' buttons. Entering edit mode calls refreshYosanIndex2, which fills dgYosanA with one row per 支出
' category and dgYosanB with the column totals; leaving it calls refresh_yosan_grid instead. Keys
' 0-9 pass their digit to mainForm.cden.calc_num with 1 as the first argument, while 00, C and
' typing change tb_yosan directly; its TextChanged handler keeps it non-empty and decides whether
' bt_yosan_set is enabled. Sorting dgYosanA re-applies a layout chosen from its column count and
' the view combo, and the remaining handlers only swap background images for the pressed, hovered
' and resting states.
Partial Public Class YosanControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills the two edit-mode grids from two queries that share the same join, reusing the class
    ''' field sqlStr for both statements in turn.
    ''' </summary>
    Public Sub refreshYosanIndex2()
        ' The left join keeps every 支出 category even when it has no 予算支出 row in 収支, so such a
        ' category still gets a row, with null amounts and '' as its comment. For a row with
        ' in_out_money 5000, the three derived columns are 15000, 30000 and 60000. Rows come out
        ' sorted by category_name, the same order setComboboxYosan uses for cb_yosan_cat.
        sqlStr = "select atable.category_name,in_out_money,(in_out_money * 3),(in_out_money * 6),(in_out_money * 12),IIF(isnull(btable.comment_area),'',btable.comment_area) from " & _
                         "(SELECT category_name from 費目設定テーブル where category_division = '支出') as atable left join " & _
                         "(select category_name,category_division,comment_area,in_out_money from 収支 where category_division = '予算支出') as btable " & _
                         "on atable.category_name = btable.category_name order by atable.category_name asc"
        ' The first result goes to dgYosanA and has six columns, which dgYosanA_Sorted relies on
        ' to tell this layout apart from others.
        mainForm.dc.setDatagrid(sqlStr, dgYosanA)

        ' A single total row labelled '予算計' with one sum for each amount column. SUM skips the
        ' nulls produced by categories without a budget row, so amounts of 5000 and 2000 plus one
        ' empty category total 7000, 21000, 42000 and 84000.
        sqlStr = "select '予算計',sum(in_out_money),sum((in_out_money * 3)),sum((in_out_money * 6)),sum((in_out_money * 12)) from " & _
                         "(SELECT category_name from 費目設定テーブル where category_division = '支出') as atable left join " & _
                         "(select category_name,category_division,in_out_money from 収支 where category_division = '予算支出') as btable " & _
                         "on atable.category_name = btable.category_name"
        mainForm.dc.setDatagrid(sqlStr, dgYosanB)

    End Sub
    ''' <summary>
    ''' Runs on both checking and unchecking, so the else branch is what restores the grid when the
    ''' other radio button takes the check.
    ''' </summary>
    Private Sub rb_yosan_graph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_yosan_graph.CheckedChanged
        If rb_yosan_graph.Checked = True Then
            ' Index 0 of cb_yosan_view draws graph type 0 and shows yosanMonthGraph; any other
            ' index draws type 1 and shows yosanYearGraph. The grid is hidden in both cases, so
            ' only one of the three views is ever visible.
            If cb_yosan_view.SelectedIndex = 0 Then
                setYosanGraph(0)    '0:１年グラフ
                yosanYearGraph.Visible = False
                yosanMonthGraph.Visible = True
                dgYosanA.Visible = False
            Else
                setYosanGraph(1)    '1:５年グラフ
                yosanYearGraph.Visible = True
                yosanMonthGraph.Visible = False
                dgYosanA.Visible = False
            End If
        Else
            ' Hides both graphs without redrawing them, so the next check redraws from the current
            ' combo selection.
            yosanYearGraph.Visible = False
            yosanMonthGraph.Visible = False
            dgYosanA.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Each digit key from 0 to 9 passes 1 and its own digit to calc_num; the pattern repeats down
    ''' to bt_y_0.
    ''' </summary>
    Private Sub bt_y_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_1.Click
        mainForm.cden.calc_num(1, 1)
    End Sub

    Private Sub bt_y_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_2.Click
        mainForm.cden.calc_num(1, 2)
    End Sub

    Private Sub bt_y_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_3.Click
        mainForm.cden.calc_num(1, 3)
    End Sub

    Private Sub bt_y_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_4.Click
        mainForm.cden.calc_num(1, 4)
    End Sub

    Private Sub bt_y_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_5.Click
        mainForm.cden.calc_num(1, 5)
    End Sub

    Private Sub bt_y_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_6.Click
        mainForm.cden.calc_num(1, 6)
    End Sub

    Private Sub bt_y_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_7.Click
        mainForm.cden.calc_num(1, 7)
    End Sub

    Private Sub bt_y_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_8.Click
        mainForm.cden.calc_num(1, 8)
    End Sub

    Private Sub bt_y_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_9.Click
        mainForm.cden.calc_num(1, 9)
    End Sub

    ''' <summary>
    ''' Unlike keys 1-9, this key also enables bt_yosan_set itself rather than leaving that to
    ''' tb_yosan_TextChanged.
    ''' </summary>
    Private Sub bt_y_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_0.Click
        mainForm.cden.calc_num(1, 0)
        bt_yosan_set.Enabled = True
    End Sub

    ''' <summary>
    ''' Appends two zeros by multiplying by 100, so "12" becomes "1200".
    ''' </summary>
    Private Sub bt_y_00_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_00.Click
        ' Values of 999999999 and above are left unchanged. The largest accepted value, 999999998,
        ' becomes 99999999800, which still fits in a Long.
        If Long.Parse(tb_yosan.Text) < 999999999 Then
            ' A zero stays "0" instead of becoming "000".
            If Long.Parse(tb_yosan.Text) = 0 Then
                tb_yosan.Text = "0"
            Else
                tb_yosan.Text = (Long.Parse(tb_yosan.Text) * 100).ToString
            End If
        End If
        bt_yosan_set.Enabled = True
    End Sub

    Private Sub bt_y_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_y_c.Click
        ' Setting "0" makes tb_yosan_TextChanged disable bt_yosan_set.
        tb_yosan.Text = "0"
    End Sub

    ''' <summary>
    ''' Selecting all on both focus and click means the next typed digit replaces the whole amount
    ''' instead of being added to it.
    ''' </summary>
    Private Sub tb_yosan_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_yosan.Enter
        tb_yosan.SelectAll()
    End Sub

    Private Sub tb_yosan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_yosan.Click
        tb_yosan.SelectAll()
    End Sub

    Private Sub tb_yosan_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_yosan.KeyPress
        ' Lets only 0-9 and backspace through, so typed text always parses as a non-negative whole
        ' number.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Switches the whole control between edit mode (checked) and view mode (unchecked). Each
    ''' branch sets every input, keypad and navigation control so that the two modes never share
    ''' enabled controls.
    ''' </summary>
    Private Sub rb_yosan_set_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_yosan_set.CheckedChanged
        If rb_yosan_set.Checked = True Then
            tb_yosan.Enabled = True
            cb_yosan_cat.Enabled = True
            tx_yosan_comment.Enabled = True

            bt_y_0.Enabled = True
            bt_y_1.Enabled = True
            bt_y_2.Enabled = True
            bt_y_3.Enabled = True
            bt_y_4.Enabled = True
            bt_y_5.Enabled = True
            bt_y_6.Enabled = True
            bt_y_7.Enabled = True
            bt_y_8.Enabled = True
            bt_y_9.Enabled = True
            bt_y_00.Enabled = True
            bt_y_c.Enabled = True

            ' While editing, the view combo, the view button and the page navigation are locked,
            ' so the listing cannot change under the entry.
            bt_yosan_view.Enabled = False
            cb_yosan_view.Enabled = False
            bt_yosan_preview.Enabled = False
            bt_yosan_next.Enabled = False

            ' Forces the grid view and disables the grid/graph radio buttons, because the edit
            ' listing has no graph.
            yosanYearGraph.Visible = False
            yosanMonthGraph.Visible = False
            dgYosanA.Visible = True
            rb_yosan_graph.Enabled = False
            rb_yosan_index.Enabled = False

            ' Refills both grids before applying the edit-mode design call, so that call runs
            ' against the freshly loaded rows.
            refreshYosanIndex2()
            mainForm.dc.dg_design_yosan_b()

            ' The tree grid is hidden for the whole edit mode and only the label above the list is
            ' changed.
            TreeGridView1.Visible = False
            lb_yosan_index.Text = "予算設定一覧"
            ' This throws if cb_yosan_cat has no items, so the category combo must already be
            ' filled, as setComboboxYosan does.
            cb_yosan_cat.SelectedIndex = 0
        Else
            ' bt_yosan_set is disabled here only. The keypad and TextChanged can re-enable it, but
            ' not while tb_yosan and the keys are disabled.
            tb_yosan.Enabled = False
            cb_yosan_cat.Enabled = False
            bt_yosan_set.Enabled = False
            tx_yosan_comment.Enabled = False

            bt_y_0.Enabled = False
            bt_y_1.Enabled = False
            bt_y_2.Enabled = False
            bt_y_3.Enabled = False
            bt_y_4.Enabled = False
            bt_y_5.Enabled = False
            bt_y_6.Enabled = False
            bt_y_7.Enabled = False
            bt_y_8.Enabled = False
            bt_y_9.Enabled = False
            bt_y_00.Enabled = False
            bt_y_c.Enabled = False

            ' View mode re-enables the view combo, the view button and the navigation buttons that
            ' edit mode locked.
            bt_yosan_view.Enabled = True
            cb_yosan_view.Enabled = True
            bt_yosan_preview.Enabled = True
            bt_yosan_next.Enabled = True

            ' Setting SelectedIndex raises cb_yosan_view_SelectedIndexChanged when the index
            ' actually changes. That handler disables both radio buttons and both navigation
            ' buttons, so the re-enabling lines that follow must stay after this one.
            cb_yosan_view.SelectedIndex = 0
            rb_yosan_index.Checked = True
            ' Only the radio buttons are turned back on here; the navigation buttons keep whatever
            ' state the combo handler left.
            rb_yosan_graph.Enabled = True
            rb_yosan_index.Enabled = True

            ' View mode reloads through refresh_yosan_grid and applies the a-layout, in contrast
            ' to refreshYosanIndex2 and the b-layout used when editing.
            refresh_yosan_grid()
            mainForm.dc.dg_design_yosan_a()
        End If
    End Sub

    ''' <summary>
    ''' Enables bt_yosan_set for any non-empty value other than "0" and keeps the box from ever
    ''' staying empty.
    ''' </summary>
    Private Sub tb_yosan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_yosan.TextChanged
        If String.IsNullOrEmpty(tb_yosan.Text) = False Then
            ' The comparison is on text, so only the literal "0" disables the button; with the
            ' KeyPress filter, a typed value such as "00" still enables it.
            If tb_yosan.Text <> "" And tb_yosan.Text <> "0" Then
                bt_yosan_set.Enabled = True
            Else
                bt_yosan_set.Enabled = False
            End If
        End If
        ' Replacing empty text with "0" raises TextChanged again. On that second pass the first
        ' block sees "0" and disables bt_yosan_set, so clearing the box always ends with the
        ' button off.
        If String.IsNullOrEmpty(tb_yosan.Text) = True Then
            tb_yosan.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Sorting can reset the grid's column formatting, so the matching design call is applied again
    ''' after every sort.
    ''' </summary>
    Private Sub dgYosanA_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgYosanA.Sorted
        ' Fewer than seven columns means the six-column edit listing from refreshYosanIndex2 is
        ' shown. That listing is only re-designed when rb_yosan_hikaku is checked.
        If dgYosanA.Columns.Count < 7 Then
            If rb_yosan_hikaku.Checked = True Then
                mainForm.dc.dg_design_yosan_a()
            End If
        Else
            ' For wider grids, the layout follows cb_yosan_view: index 1 uses the year design, and
            ' every other index uses the year-income design.
            If cb_yosan_view.SelectedIndex = 1 Then
                mainForm.dc.dg_design_yosan_year()
            Else
                mainForm.dc.dg_design_yosan_year_income()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the category choices from scratch. It must run before edit mode is entered, because
    ''' rb_yosan_set_CheckedChanged selects index 0.
    ''' </summary>
    Sub setComboboxYosan()
        cb_yosan_cat.Items.Clear()
        'SQL文
        mainForm.sqlStr = "SELECT category_name FROM 費目設定テーブル where category_division = '支出' ORDER BY category_name ASC"
        ' Sorting by category_name keeps combo index 0 aligned with the first row of dgYosanA's
        ' edit listing.
        mainForm.cct.setCategoryCombo(cb_yosan_cat)

    End Sub

    ''' <summary>
    ''' Any change of the view choice locks the grid/graph switch and page navigation. The controls
    ''' stay locked until rb_yosan_hikaku changes state or view mode is re-entered.
    ''' </summary>
    Private Sub cb_yosan_view_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_yosan_view.SelectedIndexChanged
        rb_yosan_index.Enabled = False
        rb_yosan_graph.Enabled = False
        bt_yosan_next.Enabled = False
        bt_yosan_preview.Enabled = False

    End Sub

    ''' <summary>
    ''' Fires on both check and uncheck, so any change of this radio button unlocks what
    ''' cb_yosan_view_SelectedIndexChanged locked.
    ''' </summary>
    Private Sub rb_yosan_hikaku_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_yosan_hikaku.CheckedChanged
        rb_yosan_index.Enabled = True
        rb_yosan_graph.Enabled = True
        bt_yosan_next.Enabled = True
        bt_yosan_preview.Enabled = True
    End Sub

    ''' <summary>
    ''' The pressed image is set on MouseDown and the resting image on MouseUp; the same pattern
    ''' repeats for every button below, using the bt_st, bt_page_nav or bt_calc image sets.
    ''' </summary>
    Private Sub bt_yosan_set_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_yosan_set.MouseDown
        bt_yosan_set.BackgroundImage = My.Resources.bt_st_on
    End Sub

    ''' <summary>
    ''' MouseUp restores the plain image rather than the hover image, so a button released under the
    ''' pointer looks unhovered until the pointer leaves and comes back.
    ''' </summary>
    Private Sub bt_yosan_set_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_yosan_set.MouseUp
        bt_yosan_set.BackgroundImage = My.Resources.bt_st
    End Sub

    Private Sub bt_yosan_view_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_yosan_view.MouseDown
        bt_yosan_view.BackgroundImage = My.Resources.bt_st_on
    End Sub

    Private Sub bt_yosan_view_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_yosan_view.MouseUp
        bt_yosan_view.BackgroundImage = My.Resources.bt_st
    End Sub

    Private Sub bt_yosan_preview_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_yosan_preview.MouseDown
        bt_yosan_preview.BackgroundImage = My.Resources.bt_page_nav_on
    End Sub

    Private Sub bt_yosan_preview_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_yosan_preview.MouseUp
        bt_yosan_preview.BackgroundImage = My.Resources.bt_page_nav
    End Sub

    Private Sub bt_yosan_next_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_yosan_next.MouseDown
        bt_yosan_next.BackgroundImage = My.Resources.bt_page_nav_on
    End Sub

    Private Sub bt_yosan_next_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_yosan_next.MouseUp
        bt_yosan_next.BackgroundImage = My.Resources.bt_page_nav
    End Sub

    ''' <summary>
    ''' Keypad keys share one bt_calc image set. Each key has its own handler pair, so a key left
    ''' out here keeps whatever image it last had.
    ''' </summary>
    Private Sub bt_y_7_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_7.MouseDown
        bt_y_7.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_7_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_7.MouseUp
        bt_y_7.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_8_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_8.MouseDown
        bt_y_8.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_8_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_8.MouseUp
        bt_y_8.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_9_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_9.MouseDown
        bt_y_9.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_9_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_9.MouseUp
        bt_y_9.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_1.MouseDown
        bt_y_1.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_1.MouseUp
        bt_y_1.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_2.MouseDown
        bt_y_2.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_2.MouseUp
        bt_y_2.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_3.MouseDown
        bt_y_3.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_3.MouseUp
        bt_y_3.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_4.MouseDown
        bt_y_4.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_4_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_4.MouseUp
        bt_y_4.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_5.MouseDown
        bt_y_5.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_5_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_5.MouseUp
        bt_y_5.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_6.MouseDown
        bt_y_6.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_6_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_6.MouseUp
        bt_y_6.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_0_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_0.MouseDown
        bt_y_0.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_0_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_0.MouseUp
        bt_y_0.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_00_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_00.MouseDown
        bt_y_00.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_00_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_00.MouseUp
        bt_y_00.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_c_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_c.MouseDown
        bt_y_c.BackgroundImage = My.Resources.bt_calc_on
    End Sub

    Private Sub bt_y_c_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bt_y_c.MouseUp
        bt_y_c.BackgroundImage = My.Resources.bt_calc
    End Sub

    ''' <summary>
    ''' MouseEnter sets the hover image and MouseLeave puts back the same resting image that MouseUp
    ''' uses, so all three exits end in one state.
    ''' </summary>
    Private Sub bt_yosan_view_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_yosan_view.MouseEnter
        bt_yosan_view.BackgroundImage = My.Resources.bt_st_hover
    End Sub

    Private Sub bt_yosan_view_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_yosan_view.MouseLeave
        bt_yosan_view.BackgroundImage = My.Resources.bt_st
    End Sub

    ''' <summary>
    ''' The set button mirrors the view button's hover behavior, including while it is disabled only
    ''' as far as the framework still raises these events.
    ''' </summary>
    Private Sub bt_yosan_set_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_yosan_set.MouseEnter
        bt_yosan_set.BackgroundImage = My.Resources.bt_st_hover
    End Sub

    Private Sub bt_yosan_set_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_yosan_set.MouseLeave
        bt_yosan_set.BackgroundImage = My.Resources.bt_st
    End Sub

    ''' <summary>
    ''' Keypad hover handlers follow for 1-9, 0, 00 and C, each pairing bt_calc_hover on enter with
    ''' bt_calc on leave.
    ''' </summary>
    Private Sub bt_y_1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_1.MouseEnter
        bt_y_1.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_1.MouseLeave
        bt_y_1.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_2.MouseEnter
        bt_y_2.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_2.MouseLeave
        bt_y_2.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_3.MouseEnter
        bt_y_3.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_3.MouseLeave
        bt_y_3.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_4.MouseEnter
        bt_y_4.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_4.MouseLeave
        bt_y_4.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_5.MouseEnter
        bt_y_5.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_5.MouseLeave
        bt_y_5.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_6.MouseEnter
        bt_y_6.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_6.MouseLeave
        bt_y_6.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_7.MouseEnter
        bt_y_7.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_7.MouseLeave
        bt_y_7.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_8.MouseEnter
        bt_y_8.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_8.MouseLeave
        bt_y_8.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_9.MouseEnter
        bt_y_9.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_9.MouseLeave
        bt_y_9.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_0_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_0.MouseEnter
        bt_y_0.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_0_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_0.MouseLeave
        bt_y_0.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_00_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_00.MouseEnter
        bt_y_00.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_00_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_00.MouseLeave
        bt_y_00.BackgroundImage = My.Resources.bt_calc
    End Sub

    Private Sub bt_y_c_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_c.MouseEnter
        bt_y_c.BackgroundImage = My.Resources.bt_calc_hover
    End Sub

    Private Sub bt_y_c_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_y_c.MouseLeave
        bt_y_c.BackgroundImage = My.Resources.bt_calc
    End Sub

    ''' <summary>
    ''' The two navigation buttons use the bt_page_nav set for hover as well as for pressing, so
    ''' they keep a look distinct from the keypad and the set/view buttons.
    ''' </summary>
    Private Sub bt_yosan_preview_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_yosan_preview.MouseEnter
        bt_yosan_preview.BackgroundImage = My.Resources.bt_page_nav_hover
    End Sub

    Private Sub bt_yosan_preview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_yosan_preview.MouseLeave
        bt_yosan_preview.BackgroundImage = My.Resources.bt_page_nav
    End Sub

    Private Sub bt_yosan_next_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_yosan_next.MouseEnter
        bt_yosan_next.BackgroundImage = My.Resources.bt_page_nav_hover
    End Sub

    ''' <summary>
    ''' Leaving restores bt_page_nav, matching what MouseUp sets, so the navigation buttons always
    ''' return to the same resting image.
    ''' </summary>
    Private Sub bt_yosan_next_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_yosan_next.MouseLeave
        bt_yosan_next.BackgroundImage = My.Resources.bt_page_nav
    End Sub
End Class
