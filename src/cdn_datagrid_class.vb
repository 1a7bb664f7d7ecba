''' <summary>
''' 各タブのデータグリッドへのデータ設定と、表の見た目(見出し・列幅・配色)の設定
''' </summary>
Public Class cdn_datagrid_class

    '---------------------------------------------------- 共通
    ''' <summary>
    ''' SQLの結果を表に設定し、表の配色(mainForm.ccd)を当てる
    ''' </summary>
    Public Sub set_datagrid(ByVal sqlStr As String, ByVal targetDg As DataGridView)
        ' Styles and the row template height are set before binding, so the rows created by the
        ' DataSource assignment pick them up. Only the first table of the DataSet is shown.
        set_table_color(targetDg)
        targetDg.DataSource = mainForm.cdc.fill_dataset(sqlStr).Tables(0)
    End Sub

    ''' <summary>
    ''' Alias of set_datagrid with the same arguments and effect.
    ''' </summary>
    Public Sub setDatagrid(ByVal sqlStr As String, ByVal targetDg As DataGridView)
        set_datagrid(sqlStr, targetDg)
    End Sub

    ''' <summary>
    ''' 1列目の日付が土曜・日曜の行は、日付を曜日の色にする
    ''' </summary>
    Public Sub dg_sunday_saturday(ByVal targetDg As DataGridView)
        Dim clm_str As Date

        For i As Integer = 0 To targetDg.Rows.Count - 1
            ' Column 0 must hold a value Convert.ToDateTime accepts. Only weekend rows get a
            ' per-cell colour; other rows keep the default style.
            clm_str = Convert.ToDateTime(targetDg.Rows(i).Cells(0).Value)
            If clm_str.DayOfWeek = DayOfWeek.Saturday Then
                targetDg.Rows(i).Cells(0).Style.ForeColor = mainForm.ccd.table_text_saturday
            ElseIf clm_str.DayOfWeek = DayOfWeek.Sunday Then
                targetDg.Rows(i).Cells(0).Style.ForeColor = mainForm.ccd.table_text_sunday
            End If
        Next
    End Sub

    '表の文字色・背景色・罫線・行の高さ
    Private Sub set_table_color(ByVal targetDg As DataGridView)
        ' RowTemplate.Height only affects rows created after this line, which is why callers set
        ' the colours before adding or binding rows.
        targetDg.RowTemplate.Height = mainForm.ccd.row_height
        targetDg.BackgroundColor = mainForm.ccd.table_background
        targetDg.DefaultCellStyle.ForeColor = mainForm.ccd.table_text
        targetDg.DefaultCellStyle.BackColor = mainForm.ccd.table_row
        targetDg.AlternatingRowsDefaultCellStyle.BackColor = mainForm.ccd.table_row_alt
        targetDg.GridColor = mainForm.ccd.table_border
        targetDg.CellBorderStyle = mainForm.ccd.table_cell_style
    End Sub

    '収支一覧の見出し(日付・費目・内訳・口座・収支・備考)と、収支列の右寄せ
    Private Sub set_inout_headers(ByVal dg As DataGridView)
        ' Headers are set by position, so the grid needs at least six columns in the order date,
        ' category, detail, account, amount, remark.
        Dim titles() As String = {"日付", "費目", "内訳", "口座", "収支", "備考"}
        For i As Integer = 0 To titles.Length - 1
            dg.Columns(i).HeaderText = titles(i)
            dg.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Column 4 is the amount, so it is right aligned like the other numbers.
        dg.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    '収支列を収入・支出・口座間移動の色にし、翌日以降の予定の行は無効色にする
    Private Sub set_inout_color(ByVal dg As DataGridView)
        ' Comparing with tomorrow at midnight keeps any time today as current. For example, today
        ' at 23:00 is before tomorrow at 00:00, so it is not greyed.
        Dim tomorrow As Date = Date.Today.AddDays(1)

        For i As Integer = 0 To dg.Rows.Count - 1
            ' The order matters: the sign colour comes first, the transfer colour overrides it,
            ' and a future date overrides both. A zero amount gets the income colour.
            If Convert.ToDecimal(dg.Rows(i).Cells(4).Value) < 0 Then
                dg.Rows(i).Cells(4).Style.ForeColor = mainForm.ccd.table_text_out
            Else
                dg.Rows(i).Cells(4).Style.ForeColor = mainForm.ccd.table_text_in
            End If
            ' Column 1 must hold the category name with the same exact "99 口座間移動" text used for
            ' the detail combo.
            If dg.Rows(i).Cells(1).Value.ToString = "99 口座間移動" Then
                dg.Rows(i).Cells(4).Style.ForeColor = mainForm.ccd.table_text_move
            End If
            ' The row default colour greys the other columns. The weekend colour on column 0 is a
            ' per-cell style, so it still wins over this row style.
            If Convert.ToDateTime(dg.Rows(i).Cells(0).Value) >= tomorrow Then
                dg.Rows(i).DefaultCellStyle.ForeColor = mainForm.ccd.table_text_disable
                dg.Rows(i).Cells(4).Style.ForeColor = mainForm.ccd.table_text_disable
            End If
        Next
    End Sub

    '---------------------------------------------------- ホームタブ
    ''' <summary>
    ''' 口座ごとの今日の残高と、月末までの予定を含めた残高を表にする
    ''' </summary>
    Public Sub set_account_grid(ByVal accounts As List(Of cdn_account), ByVal targetDg As DataGridView)
        ' Columns are created only on the first call; later calls reuse them and rebuild only the
        ' rows.
        If targetDg.Columns.Count = 0 Then
            targetDg.Columns.Add("account_name", "口座")
            targetDg.Columns.Add("balance", "残高")
            targetDg.Columns.Add("future_balance", "月末残高")
        End If
        set_table_color(targetDg)
        targetDg.Rows.Clear()

        For Each ac As cdn_account In accounts
            ' Today's balance is the initial amount plus the current total, and the month-end
            ' balance uses the future total instead. For example, initial 10000, current -3000 and
            ' future -12000 show 7000 and -2000.
            Dim r As Integer = targetDg.Rows.Add(ac.account_name, ac.account_initial + ac.account_current_total, ac.account_initial + ac.account_future_total)
            'マイナスの残高は赤
            For c As Integer = 1 To 2
                ' The Object cell value is compared with 0 late-bound. In the example above, the
                ' -2000 month-end balance turns red.
                If targetDg.Rows(r).Cells(c).Value < 0 Then
                    targetDg.Rows(r).Cells(c).Style.ForeColor = mainForm.ccd.table_text_red
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' ホームタブの収支一覧の見出しと配色(日付・費目・内訳・口座・収支・備考)
    ''' </summary>
    Public Sub dg_design_home_inout()
        Dim dg As DataGridView = mainForm.HomeControl.dg_inout

        ' Headers are set first, then the amount colours, then the weekend dates.
        set_inout_headers(dg)
        dg_dash_inout_color()
        dg_sunday_saturday(dg)
        ' Clears the automatic first-row selection so that no row shows as highlighted.
        dg.ClearSelection()
    End Sub

    ''' <summary>
    ''' Reapplies only the amount colours on the home list, leaving the headers untouched.
    ''' </summary>
    Public Sub dg_dash_inout_color()
        set_inout_color(mainForm.HomeControl.dg_inout)
    End Sub

    ''' <summary>
    ''' ホームタブの口座一覧の見出しと配色
    ''' </summary>
    Public Sub dg_design_account()
        Dim dg As DataGridView = mainForm.HomeControl.dg_account

        ' This expects the three columns created by set_account_grid. N0 shows whole numbers with
        ' thousands separators, so -2000 appears as -2,000.
        For i As Integer = 0 To 2
            dg.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        For i As Integer = 1 To 2
            dg.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dg.Columns(i).DefaultCellStyle.Format = "N0"
        Next
        dg.ClearSelection()
    End Sub

    '---------------------------------------------------- 入力タブ
    Public Sub dg_input_inout_design()
        ' The grid has the six list columns plus a seventh id column, which must exist for
        ' Columns(6).
        Dim dg As DataGridView = mainForm.InputControl.dgInputIndex

        set_inout_headers(dg)
        'id列は隠す
        dg.Columns(6).Visible = False
    End Sub

    Public Sub dg_input_inout_color()
        set_inout_color(mainForm.InputControl.dgInputIndex)
    End Sub

    '---------------------------------------------------- 検索タブ
    Public Sub dg_search_design()
        '明細(日付・費目・内訳・口座・収支・備考、idは隠す)
        Dim dg As DataGridView = mainForm.SearchControl.dgSearchIndex
        ' The weights add up to 100, so when the columns fill the grid each gets that share of the
        ' width. For example, the remark column gets 26 of every 100 pixels.
        Dim weights() As Integer = {14, 16, 18, 14, 12, 26}
        set_inout_headers(dg)
        For i As Integer = 0 To 5
            dg.Columns(i).FillWeight = weights(i)
        Next
        dg.Columns(6).Visible = False
        '列幅の配分をやり直す(Mono は列の非表示・FillWeight の変更では配分し直さない)
        dg.PerformLayout()
    End Sub

    Public Sub dg_search_design2()
        'グループ化(グループ項目と合計)
        Dim sc As SearchControl = mainForm.SearchControl
        ' The header must follow the grouping choice in searchSqlMake. The final Else also covers
        ' the case where none of these options is checked.
        If sc.rb_cat.Checked = True Then
            sc.dgSearchIndex.Columns(0).HeaderText = "費目"
        ElseIf sc.rb_det.Checked = True Then
            sc.dgSearchIndex.Columns(0).HeaderText = "内訳"
        ElseIf sc.rb_acc.Checked = True Then
            sc.dgSearchIndex.Columns(0).HeaderText = "口座"
        ElseIf sc.rb_date_group.Checked = True Then
            sc.dgSearchIndex.Columns(0).HeaderText = "日付"
        ElseIf sc.rb_month_group.Checked = True Then
            sc.dgSearchIndex.Columns(0).HeaderText = "月"
        Else
            sc.dgSearchIndex.Columns(0).HeaderText = "年"
        End If
        ' Grouped results have only two columns, the group key and the summed amount.
        sc.dgSearchIndex.Columns(1).HeaderText = "収支"
        sc.dgSearchIndex.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        sc.dgSearchIndex.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        sc.dgSearchIndex.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Public Sub dg_search_inout_color2()
        'グループ化の合計列(1列目)：マイナスは支出の色、それ以外は収入の色
        Dim dg As DataGridView = mainForm.SearchControl.dgSearchIndex
        For i As Integer = 0 To dg.Rows.Count - 1
            ' A zero sum gets the income colour.
            If Convert.ToDecimal(dg.Rows(i).Cells(1).Value) < 0 Then
                dg.Rows(i).Cells(1).Style.ForeColor = mainForm.ccd.table_text_out
            Else
                dg.Rows(i).Cells(1).Style.ForeColor = mainForm.ccd.table_text_in
            End If
        Next
    End Sub

    Public Sub dg_search_inout_color4()
        '明細の収支列(4列目)：ホーム・入力タブの収支一覧と同じ配色
        set_inout_color(mainForm.SearchControl.dgSearchIndex)
    End Sub

    Public Sub dg_search_sum_design()
        '合計を明細の収支列の下に揃える
        Dim sc As SearchControl = mainForm.SearchControl
        ' The label column is as wide as the row headers plus detail columns 0 to 3, so the total
        ' starts right under column 4. For example, 40+100+120+130+100 = 490. Call this again
        ' after any column resize.
        sc.dgSearchSum.Columns(0).Width = sc.dgSearchIndex.RowHeadersWidth + sc.dgSearchIndex.Columns(0).Width + sc.dgSearchIndex.Columns(1).Width + sc.dgSearchIndex.Columns(2).Width + sc.dgSearchIndex.Columns(3).Width
        sc.dgSearchSum.Columns(1).Width = sc.dgSearchIndex.Columns(4).Width
        sc.dgSearchSum.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Public Sub dg_search_sum_design2()
        '合計をグループ化の合計列の下に揃える
        Dim sc As SearchControl = mainForm.SearchControl
        ' Same alignment for grouped results: row headers plus the key column, so the total sits
        ' under the sum column.
        sc.dgSearchSum.Columns(0).Width = sc.dgSearchIndex.RowHeadersWidth + sc.dgSearchIndex.Columns(0).Width
        sc.dgSearchSum.Columns(1).Width = sc.dgSearchIndex.Columns(1).Width
        sc.dgSearchSum.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Public Sub dg_search_sum_color()
        '収支合計：マイナスは支出の色、それ以外は収入の色(0件の時は合計が空なので色を付けない)
        Dim cell As DataGridViewCell = mainForm.SearchControl.dgSearchSum.Rows(0).Cells(1)
        If IsDBNull(cell.Value) Then
            Exit Sub
        End If
        If Convert.ToDecimal(cell.Value) < 0 Then
            cell.Style.ForeColor = mainForm.ccd.table_text_out
        Else
            cell.Style.ForeColor = mainForm.ccd.table_text_in
        End If
    End Sub

    '---------------------------------------------------- 予算タブ
    Public Sub dg_design_yosan_a()
        '月間の予算と実績(費目,予算,実績,残額,%,備考)と、その下の合計行(合計,予算,実績,残額,%)
        '列幅・配置は予算設定一覧と同じで、見出しだけ替える
        dg_design_yosan_b()
        ' There are six titles, so dgYosanA must not have more than six columns.
        Dim titles() As String = {"費目", "予算", "実績", "残額", "消化率", "備考"}
        For i As Integer = 0 To mainForm.YosanControl.dgYosanA.Columns.Count - 1
            mainForm.YosanControl.dgYosanA.Columns(i).HeaderText = titles(i)
        Next

        '「%」の列に予算の消化率(実績÷予算)を入れ、支出の実績は支出色、残額がマイナスなら赤にする
        For Each dg As DataGridView In New DataGridView() {mainForm.YosanControl.dgYosanA, mainForm.YosanControl.dgYosanB}
            For i As Integer = 0 To dg.Rows.Count - 1
                '費目が一つもないと合計行の予算は空(Null)になる
                Dim budget As Decimal = If(IsNumeric(dg.Rows(i).Cells(1).Value), CDec(dg.Rows(i).Cells(1).Value), 0D)
                If budget = 0 Then
                    dg.Rows(i).Cells(4).Value = ""
                Else
                    ' The sign is flipped so that a negative actual gives a positive rate. For
                    ' example, budget 50000 and actual -32500 give 32500*100/50000 = 65, shown as
                    ' "65%". Decimal Math.Round rounds halves to even, so 62.5 becomes 62.
                    dg.Rows(i).Cells(4).Value = Math.Round(-Convert.ToDecimal(dg.Rows(i).Cells(2).Value) * 100 / budget).ToString & "%"
                End If
                If Convert.ToDecimal(dg.Rows(i).Cells(2).Value) < 0 Then
                    dg.Rows(i).Cells(2).Style.ForeColor = mainForm.ccd.table_text_out
                End If
                ' An overspent, negative remainder uses table_text_red, which is a different
                ' setting from the spending colour.
                If Convert.ToDecimal(dg.Rows(i).Cells(3).Value) < 0 Then
                    dg.Rows(i).Cells(3).Style.ForeColor = mainForm.ccd.table_text_red
                End If
            Next
        Next
    End Sub

    Public Sub dg_design_yosan_b()
        '予算設定一覧(費目,月額,3ヶ月,6ヶ月,12ヶ月,備考)と、その下の予算計
        Dim a As DataGridView = mainForm.YosanControl.dgYosanA
        Dim b As DataGridView = mainForm.YosanControl.dgYosanB
        Dim titles() As String = {"費目", "月額", "3ヶ月", "6ヶ月", "12ヶ月", "備考"}
        Dim widths() As Integer = {130, 80, 80, 80, 80, 100}
        ' Auto-size is turned off so that the fixed pixel widths below are kept.
        a.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        b.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        For i As Integer = 0 To a.Columns.Count - 1
            a.Columns(i).HeaderText = titles(i)
            a.Columns(i).Width = widths(i)
            a.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Column 0 (category) and column 5 (remark) are text and left aligned; the numeric
            ' columns between them are right aligned.
            a.Columns(i).DefaultCellStyle.Alignment = If(i = 0 Or i = 5, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleRight)
            ' Columns the total row also has get the same width. Columns beyond its count fill the
            ' rest; with 5 total columns, the remark column 5 fills.
            If i < b.Columns.Count Then
                b.Columns(i).Width = widths(i)
                b.Columns(i).DefaultCellStyle.Alignment = a.Columns(i).DefaultCellStyle.Alignment
            Else
                a.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If
        Next
    End Sub

    Public Sub dg_design_yosan_year()
        '年間一覧(費目,[予算,]1月～12月,年間計)と、その下の合計行。収入の一覧には予算の列がない
        Dim a As DataGridView = mainForm.YosanControl.dgYosanA
        Dim b As DataGridView = mainForm.YosanControl.dgYosanB
        ' With 14 columns (category, 12 months, total), first_month is 1 and there is no budget
        ' column. With 15 columns it is 2, column 1 becomes 予算, and column 2 becomes 1月.
        Dim first_month As Integer = a.Columns.Count - 13
        For i As Integer = 0 To a.Columns.Count - 1
            If i = 0 Then
                a.Columns(i).HeaderText = "費目"
                ' Other columns keep the default weight of 100, so the category (150) and the year
                ' total (130) get wider shares.
                a.Columns(i).FillWeight = 150
            ElseIf i < first_month Then
                a.Columns(i).HeaderText = "予算"
            ElseIf i < a.Columns.Count - 1 Then
                a.Columns(i).HeaderText = (i - first_month + 1).ToString & "月"
            Else
                a.Columns(i).HeaderText = "年間計"
                a.Columns(i).FillWeight = 130
            End If
            a.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            a.Columns(i).DefaultCellStyle.Alignment = If(i = 0, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleRight)
        Next
        fill_with_total_row(a)
    End Sub

    '年間の表を幅いっぱいに広げ、その下の合計行(dgYosanB)を表の列に揃える
    Private Sub fill_with_total_row(ByVal dg As DataGridView)
        Dim b As DataGridView = mainForm.YosanControl.dgYosanB
        '幅の割合は、表の幅いっぱいに広げる時に効く(Mono はレイアウトの時に幅を決める)
        dg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        ' Setting None and then Fill forces a mode change, so the widths are recomputed with the
        ' new weights. PerformLayout fixes them before they are copied below.
        dg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dg.PerformLayout()
        '合計行は上の表と同じ列幅で並べる。スクロールしないのでスクロールバーは出さない
        '(Mono は幅いっぱいの列でも横のスクロールバーを出し、1行の表ではそれが行を隠す)
        b.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        b.ScrollBars = ScrollBars.None
        ' The total row must not have more columns than dg. Each width is copied from the widths
        ' that were just laid out.
        For i As Integer = 0 To b.Columns.Count - 1
            b.Columns(i).Width = dg.Columns(i).Width
            b.Columns(i).DefaultCellStyle.Alignment = If(i = 0, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleRight)
        Next
    End Sub

    Public Sub dg_design_yosan_year_income()
        '列の数で予算の列の有無を見分けるので、年間支出と同じ体裁
        dg_design_yosan_year()
    End Sub

    Public Sub dg_yosan_color()
        '一覧と合計行には表に設定する時(set_datagrid)に配色が当たる。[Ex]のツリーにも同じ配色を当てる
        set_table_color(mainForm.YosanControl.TreeGridView1)
    End Sub

    Public Sub tg_design()
        '[Ex]年間一覧: ツリーの下の合計行を、ツリーの列に揃える
        Dim tg As DataGridView = mainForm.YosanControl.TreeGridView1
        'ツリーは一覧の表と同じ場所・大きさに置かれている(隠れている間に窓の大きさが変わると、Mono はツリーを追従させない)
        tg.Bounds = mainForm.YosanControl.dgYosanA.Bounds
        ' This uses the same category weight as the plain yearly list, so the tree and its total
        ' row line up in the same proportions.
        tg.Columns(0).FillWeight = 150
        fill_with_total_row(tg)
    End Sub

End Class
