' Lets the user pick one of five colour palettes and previews it on a grid of the 20 most recent
' income, expense and transfer entries from the 収支 table. Choosing an entry in cb_color fills the
' local palette ctd and then reruns three steps on dg_color, in this order: the column layout, the
' amount and date colouring, and the weekend colouring. Nothing reaches the main form until
' bt_cancel is pressed. Then, if a selection was made, a confirmation copies every ctd field into
' mainForm.ccd, recolours the home calendar and grid, and rebuilds each tab before the form
' closes.
Imports System.Data.OleDb

Public Class color_setting
    ''' <summary>
    ''' Holds the palette being previewed. It is copied into mainForm.ccd only when the user
    ''' confirms, so previewing changes nothing outside this form.
    ''' </summary>
    Dim ctd As New cdn_table_definition
    ''' <summary>
    ''' Set by every SelectedIndexChanged and read on close to decide whether to offer applying the
    ''' palette.
    ''' </summary>
    Dim change_flg As Boolean = False
    Private Sub Label1_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub color_setting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The order of these items must match the SelectedIndex branches 0 to 4 in
        ' cb_color_SelectedIndexChanged; the label text plays no part in the choice.
        cb_color.Items.Add("デフォルト")
        cb_color.Items.Add("デフォルト - 反転")
        cb_color.Items.Add("モノトーン")
        cb_color.Items.Add("シンプル")
        cb_color.Items.Add("developers taste")

        Dim SQL As String = ""
        ' Later code addresses columns by position: 0 is the date (the first 10 characters of
        ' input_date), 1 the category, 4 the amount and 6 the hidden id. Rows come newest first,
        ' and id breaks ties within a date.
        SQL = "SELECT TOP 20 mid(input_date,1,10),category_name,detail_name,account_name,in_out_money,comment_area,id FROM 収支 where (category_division = '収入' or category_division = '支出' or category_division = '口座間移動') ORDER BY input_date DESC,id DESC"
        ' The grid must be bound before SelectedIndex is set below, because the handler that runs
        ' then indexes Columns(0) to Columns(6).
        dg_color.DataSource = mainForm.cdc.fill_dataset(SQL).Tables(0)

        ' Moving from -1 to 0 raises SelectedIndexChanged. That fills ctd with the default
        ' palette, styles the grid and sets change_flg True, so closing straight after opening
        ' still asks to apply.
        cb_color.SelectedIndex = 0

        ' Repeats the styling the handler has just done; each step only assigns values, so running
        ' it twice gives the same result.
        dg_set_design()
        dg_set_color()
        dg_sunday_saturday(dg_color)

        ' Without this the first row would show as selected and hide its preview colours.
        dg_color.ClearSelection()

    End Sub

    Private Sub bt_cancel_Click(sender As Object, e As EventArgs) Handles bt_cancel.Click
        ' This button is the only path that applies a palette; when nothing was selected it just
        ' closes.
        If change_flg = True Then

            ' MsgBox returns 1 for OK. Any other answer closes the form without touching the main
            ' form.
            If MsgBox(cb_color.Text + "選択した配色を適用します。よろしいですか？", vbOKCancel) = 1 Then
                ' The fields are copied one by one, so a new palette field must also be added here
                ' or the main form keeps its old value.
                mainForm.ccd.table_text = ctd.table_text
                mainForm.ccd.table_text_in = ctd.table_text_in
                mainForm.ccd.table_text_out = ctd.table_text_out
                mainForm.ccd.table_text_move = ctd.table_text_move
                mainForm.ccd.table_text_disable = ctd.table_text_disable
                mainForm.ccd.table_text_red = ctd.table_text_red
                mainForm.ccd.table_text_sunday = ctd.table_text_sunday
                mainForm.ccd.table_text_saturday = ctd.table_text_saturday
                mainForm.ccd.table_background = ctd.table_background
                mainForm.ccd.table_border = ctd.table_border
                mainForm.ccd.table_row = ctd.table_row
                mainForm.ccd.table_row_alt = ctd.table_row_alt
                mainForm.ccd.table_cal_alt = ctd.table_cal_alt
                mainForm.ccd.table_cell_style = ctd.table_cell_style

                'カレンダー部
                mainForm.HomeControl.Cdn_calendar1.CalendarCellColor = ctd.table_row
                ' The calendar uses the palette's row colour for its cells and its border colour
                ' for the grid; its button text stays black whatever the palette.
                mainForm.HomeControl.Cdn_calendar1.CalendarGridColor = ctd.table_border
                mainForm.HomeControl.Cdn_calendar1.ForeColor = ctd.table_text
                mainForm.HomeControl.Cdn_calendar1.saturday_color = ctd.table_text_saturday
                mainForm.HomeControl.Cdn_calendar1.sunday_color = ctd.table_text_sunday
                mainForm.HomeControl.Cdn_calendar1.ButtonForeColor = Color.Black

                'dg_inout()データグリッドビュー-----------------------------
                mainForm.HomeControl.dg_inout.CellBorderStyle = ctd.table_cell_style

                '各タブ
                mainForm.cst.set_home_tab()
                ' The graphs are redrawn from the main form's stored lists so they pick up the new
                ' colours.
                mainForm.cdlg.draw_line_graph(mainForm.line_graph_list, 15)
                mainForm.cdbg.draw_bar_graph(mainForm.bar_graph_list)
                mainForm.HomeControl.dg_inout.ClearSelection()
                mainForm.cst.set_input_tab()
                mainForm.cst.set_search_tab()
                mainForm.cst.set_yosan_tab()
                mainForm.cst.set_memo_tab()
            End If

            Me.Close()
        Else
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Headers and alignment are set by column position, so changing the query's column order would
    ''' mislabel the grid.
    ''' </summary>
    Sub dg_set_design()

        '見出しラベル設定
        dg_color.Columns(0).HeaderText = "日付"
        dg_color.Columns(1).HeaderText = "費目"
        dg_color.Columns(2).HeaderText = "内訳"
        dg_color.Columns(3).HeaderText = "口座"
        dg_color.Columns(4).HeaderText = "収支"
        dg_color.Columns(5).HeaderText = "備考"
        '見出し列位置
        dg_color.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dg_color.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dg_color.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dg_color.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dg_color.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dg_color.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        '要素位置
        dg_color.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dg_color.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dg_color.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dg_color.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Only the amount column is right-aligned.
        dg_color.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dg_color.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft


        dg_color.Columns(6).Visible = False

        ' dg_set_color runs afterwards and overwrites this with the palette's own cell border
        ' style.
        dg_color.CellBorderStyle = DataGridViewCellBorderStyle.Single

    End Sub
    ''' <summary>
    ''' Works in two passes over the rows. The first colours each amount cell; the second greys out
    ''' future-dated rows, so the grey wins over the first pass.
    ''' </summary>
    Public Sub dg_set_color()
        Dim i As Integer    'ループカウント用
        Dim input_date As Date
        Dim today As Date
        Dim out_money As Decimal    '支出額
        Dim end_row As Integer  '行 = データグリッドビュー行数（end_rowに代入）

        '翌日より後は「データは無いけど」表示色を変える
        today = Date.Today.AddDays(1)
        ' These grid-wide colours come from ctd, the preview palette, not from the main form.
        dg_color.ForeColor = ctd.table_text
        dg_color.BackgroundColor = ctd.table_background
        dg_color.DefaultCellStyle.BackColor = ctd.table_row
        dg_color.AlternatingRowsDefaultCellStyle.BackColor = ctd.table_row_alt
        dg_color.GridColor = ctd.table_border
        dg_color.CellBorderStyle = ctd.table_cell_style

        end_row = dg_color.Rows.Count           '行数代入

        For i = 0 To end_row - 1

            ' The row height is read from mainForm.ccd, so the preview matches the main form's
            ' current height.
            dg_color.Rows(i).Height = mainForm.ccd.row_height

            '収支列---(massage_list(4))------
            out_money = Convert.ToDecimal(dg_color.Rows(i).Cells(4).Value)
            If out_money < 0 Then
                'マイナスなら色を赤に
                dg_color.Rows(i).Cells(4).Style.ForeColor = ctd.table_text_out
            Else
                dg_color.Rows(i).Cells(4).Style.ForeColor = ctd.table_text_in
            End If

            System.Diagnostics.Debug.WriteLine(dg_color.Rows(i).Cells(1).Value)
            ' Only a category whose text exactly equals "99 口座間移動" gets the transfer colour,
            ' replacing the in or out colour just set.
            If dg_color.Rows(i).Cells(1).Value IsNot Nothing And dg_color.Rows(i).Cells(1).Value.ToString = "99 口座間移動" Then
                dg_color.Rows(i).Cells(4).Style.ForeColor = ctd.table_text_move
            End If

        Next i

        '-----以下画面表示色設定
        For i = 0 To end_row - 1
            ' The date text from the query's first column is parsed here.
            input_date = Convert.ToDateTime(dg_color.Rows(i).Cells(0).Value)

            ' The threshold is midnight of tomorrow, so an entry dated today stays normal and one
            ' dated tomorrow or later is greyed. The amount cell is set as well, because its own
            ' Style from the first pass outranks the row default.
            If input_date >= today Then
                dg_color.Rows(i).DefaultCellStyle.ForeColor = ctd.table_text_disable   'データ無しの場合のタイトル色
                dg_color.Rows(i).Cells(4).Style.ForeColor = ctd.table_text_disable         'データなしの場合の金額色
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Colours only the date cell, and only for Saturday and Sunday; weekday cells keep the row
    ''' colour. It works on any grid whose column 0 holds a date. Because a cell Style outranks the
    ''' row default, future weekend rows still show the weekend colour on their date instead of the
    ''' grey.
    ''' </summary>
    Public Sub dg_sunday_saturday(ByVal targetDg As DataGridView)
        Dim end_row As Integer
        Dim i As Integer
        Dim clm_str As Date

        end_row = targetDg.Rows.Count

        For i = 0 To end_row - 1

            '検索結果の曜日を調べて、適切に処理
            clm_str = Convert.ToDateTime(targetDg.Rows(i).Cells(0).Value)
            If clm_str.DayOfWeek = DayOfWeek.Saturday Then
                targetDg.Rows(i).Cells(0).Style.ForeColor = ctd.table_text_saturday
            ElseIf clm_str.DayOfWeek = DayOfWeek.Sunday Then
                targetDg.Rows(i).Cells(0).Style.ForeColor = ctd.table_text_sunday
            End If
        Next
    End Sub

    Private Sub cb_color_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_color.SelectedIndexChanged
        ' Set before the branches, so any change of selection counts, even one that matches no
        ' branch.
        change_flg = True
        ' Each branch assigns all 14 palette fields, so no colour carries over from the previous
        ' choice.
        If cb_color.SelectedIndex = 0 Then
            '標準（デフォルト）
            ctd.table_text = SystemColors.ControlText
            ctd.table_text_in = Color.Green
            ctd.table_text_out = Color.Red
            ctd.table_text_move = Color.Orange
            ctd.table_text_disable = Color.Gray
            ctd.table_text_red = Color.Red
            ctd.table_text_sunday = Color.Red
            ctd.table_text_saturday = Color.Blue
            ctd.table_background = SystemColors.AppWorkspace
            ctd.table_border = SystemColors.ControlLight
            ctd.table_row = Color.White
            ctd.table_row_alt = Color.FromArgb(241, 245, 250)
            ' The preview grid never shows table_cal_alt or table_text_red; they take effect only
            ' after being copied to mainForm.ccd.
            ctd.table_cal_alt = Color.FromArgb(241, 245, 250)
            ctd.table_cell_style = DataGridViewCellBorderStyle.Single
        ElseIf cb_color.SelectedIndex = 1 Then
            'ダーク
            ctd.table_text = Color.White
            ctd.table_text_in = Color.FromArgb(0, 148, 83)
            ctd.table_text_out = Color.Red
            ctd.table_text_move = Color.Orange
            ctd.table_text_disable = Color.Gray
            ctd.table_text_red = Color.Red
            ctd.table_text_sunday = Color.FromArgb(184, 20, 73)
            ctd.table_text_saturday = Color.FromArgb(65, 156, 192)
            ctd.table_background = Color.Black
            ctd.table_border = Color.FromArgb(66, 66, 66)
            ctd.table_row = Color.Black
            ctd.table_row_alt = Color.FromArgb(33, 33, 33)
            ctd.table_cal_alt = Color.FromArgb(55, 55, 55)
            ctd.table_cell_style = DataGridViewCellBorderStyle.Single
        ElseIf cb_color.SelectedIndex = 2 Then
            'モノトーン
            ctd.table_text = SystemColors.ControlText
            ctd.table_text_in = Color.FromArgb(0, 80, 0)
            ctd.table_text_out = Color.FromArgb(125, 18, 18)
            ctd.table_text_move = Color.FromArgb(140, 70, 20)
            ctd.table_text_disable = Color.Gray
            ctd.table_text_red = Color.FromArgb(125, 18, 18)
            ctd.table_text_sunday = Color.FromArgb(125, 18, 18)
            ctd.table_text_saturday = Color.FromArgb(25, 25, 112)
            ctd.table_background = Color.FromArgb(140, 140, 140)
            ctd.table_border = Color.FromArgb(200, 200, 200)
            ctd.table_row = Color.White
            ctd.table_row_alt = Color.FromArgb(230, 230, 230)
            ctd.table_cal_alt = Color.FromArgb(200, 200, 200)
            ctd.table_cell_style = DataGridViewCellBorderStyle.Single
        ElseIf cb_color.SelectedIndex = 3 Then
            'シンプル
            ctd.table_text = SystemColors.ControlText
            ctd.table_text_in = Color.Black
            ctd.table_text_out = Color.Red
            ctd.table_text_move = Color.Black
            ctd.table_text_disable = Color.Gray
            ctd.table_text_red = Color.Red
            ctd.table_text_sunday = Color.Red
            ctd.table_text_saturday = Color.Blue
            ctd.table_background = Color.White
            ctd.table_border = Color.LightGray
            ctd.table_row = Color.White
            ctd.table_row_alt = Color.White
            ctd.table_cal_alt = Color.White
            ' Simple draws horizontal borders only.
            ctd.table_cell_style = DataGridViewCellBorderStyle.SingleHorizontal
        ElseIf cb_color.SelectedIndex = 4 Then
            'developers taste
            ctd.table_row = Color.Black
            ctd.table_row_alt = Color.FromArgb(33, 33, 33)
            ctd.table_row_alt = Color.FromArgb(22, 22, 22)
            ctd.table_cal_alt = Color.FromArgb(55, 55, 55)
            ctd.table_text = Color.FromArgb(255, 153, 0)
            ctd.table_border = Color.DarkGray
            ctd.table_background = Color.Black
            ctd.table_text_in = Color.Yellow
            ctd.table_text_out = Color.FromArgb(255, 70, 0)
            ctd.table_text_move = Color.FromArgb(140, 70, 20)
            ctd.table_text_disable = Color.Gray
            ctd.table_text_red = Color.Red
            ctd.table_text_saturday = Color.FromArgb(0, 255, 255)
            ctd.table_text_sunday = Color.FromArgb(255, 51, 160)
            ' Developers taste draws no cell borders at all.
            ctd.table_cell_style = DataGridViewCellBorderStyle.None
        End If
        ' Runs in a fixed order: layout first, then the palette colours, then the weekend colours,
        ' so the weekend colours land last.
        dg_set_design()
        dg_set_color()
        dg_sunday_saturday(dg_color)

        dg_color.ClearSelection()
    End Sub
End Class
