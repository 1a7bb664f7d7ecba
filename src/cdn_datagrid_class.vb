''' <summary>
''' 各タブのデータグリッドへのデータ設定と、表の見た目(見出し・列幅・配色)の設定
''' </summary>
Public Class cdn_datagrid_class

    '---------------------------------------------------- 共通
    Public Sub set_datagrid(ByVal sqlStr As String, ByVal targetDg As DataGridView)
    End Sub

    Public Sub setDatagrid(ByVal sqlStr As String, ByVal targetDg As DataGridView)
    End Sub

    Public Sub dg_sunday_saturday(ByVal targetDg As DataGridView)
    End Sub

    '---------------------------------------------------- ホームタブ
    Public Sub set_account_grid(ByVal accounts As List(Of cdn_account), ByVal targetDg As DataGridView)
    End Sub

    Public Sub dg_design_home_inout()
    End Sub

    Public Sub dg_dash_inout_color()
    End Sub

    Public Sub dg_design_account()
    End Sub

    '---------------------------------------------------- 入力タブ
    Public Sub dg_input_inout_design()
    End Sub

    Public Sub dg_input_inout_color()
    End Sub

    '---------------------------------------------------- 検索タブ
    Public Sub dg_search_design()
        '明細(日付・費目・内訳・口座・収支・備考、idは隠す)
        Dim dg As DataGridView = mainForm.SearchControl.dgSearchIndex
        Dim headers() As String = {"日付", "費目", "内訳", "口座", "収支", "備考"}
        Dim weights() As Integer = {14, 16, 18, 14, 12, 26}
        For i As Integer = 0 To 5
            dg.Columns(i).HeaderText = headers(i)
            dg.Columns(i).FillWeight = weights(i)
            dg.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        dg.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dg.Columns(6).Visible = False
        '列幅の配分をやり直す(Mono は列の非表示・FillWeight の変更では配分し直さない)
        dg.PerformLayout()
    End Sub

    Public Sub dg_search_design2()
        'グループ化(グループ項目と合計)
        Dim sc As SearchControl = mainForm.SearchControl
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
        sc.dgSearchIndex.Columns(1).HeaderText = "収支"
        sc.dgSearchIndex.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        sc.dgSearchIndex.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        sc.dgSearchIndex.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Public Sub dg_search_inout_color2()
        'グループ化の合計列(1列目)：マイナスは支出の色、それ以外は収入の色
        Dim dg As DataGridView = mainForm.SearchControl.dgSearchIndex
        For i As Integer = 0 To dg.Rows.Count - 1
            If Convert.ToDecimal(dg.Rows(i).Cells(1).Value) < 0 Then
                dg.Rows(i).Cells(1).Style.ForeColor = mainForm.ccd.table_text_out
            Else
                dg.Rows(i).Cells(1).Style.ForeColor = mainForm.ccd.table_text_in
            End If
        Next
    End Sub

    Public Sub dg_search_inout_color4()
        '明細の収支列(4列目)：マイナスは支出の色、それ以外は収入の色、口座間移動は移動の色
        Dim dg As DataGridView = mainForm.SearchControl.dgSearchIndex
        For i As Integer = 0 To dg.Rows.Count - 1
            If dg.Rows(i).Cells(1).Value.ToString = "99 口座間移動" Then
                dg.Rows(i).Cells(4).Style.ForeColor = mainForm.ccd.table_text_move
            ElseIf Convert.ToDecimal(dg.Rows(i).Cells(4).Value) < 0 Then
                dg.Rows(i).Cells(4).Style.ForeColor = mainForm.ccd.table_text_out
            Else
                dg.Rows(i).Cells(4).Style.ForeColor = mainForm.ccd.table_text_in
            End If
        Next
    End Sub

    Public Sub dg_search_sum_design()
        '合計を明細の収支列の下に揃える
        Dim sc As SearchControl = mainForm.SearchControl
        sc.dgSearchSum.Columns(0).Width = sc.dgSearchIndex.RowHeadersWidth + sc.dgSearchIndex.Columns(0).Width + sc.dgSearchIndex.Columns(1).Width + sc.dgSearchIndex.Columns(2).Width + sc.dgSearchIndex.Columns(3).Width
        sc.dgSearchSum.Columns(1).Width = sc.dgSearchIndex.Columns(4).Width
        sc.dgSearchSum.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Public Sub dg_search_sum_design2()
        '合計をグループ化の合計列の下に揃える
        Dim sc As SearchControl = mainForm.SearchControl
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
    End Sub

    Public Sub dg_design_yosan_b()
    End Sub

    Public Sub dg_design_yosan_year()
    End Sub

    Public Sub dg_design_yosan_year_income()
    End Sub

    Public Sub dg_yosan_color()
    End Sub

    Public Sub tg_design()
    End Sub

End Class
