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
        Dim dg As DataGridView = mainForm.InputControl.dgInputIndex

        '見出しラベル設定
        dg.Columns(0).HeaderText = "日付"
        dg.Columns(1).HeaderText = "費目"
        dg.Columns(2).HeaderText = "内訳"
        dg.Columns(3).HeaderText = "口座"
        dg.Columns(4).HeaderText = "収支"
        dg.Columns(5).HeaderText = "備考"
        '見出し列位置
        dg.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dg.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dg.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dg.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dg.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dg.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        '要素位置
        dg.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dg.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dg.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dg.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dg.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dg.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        'id列は隠す
        dg.Columns(6).Visible = False
    End Sub

    Public Sub dg_input_inout_color()
        Dim dg As DataGridView = mainForm.InputControl.dgInputIndex
        Dim ccd As cdn_table_definition = mainForm.ccd
        Dim i As Integer
        Dim today As Date

        '表の地の色・罫線・行の高さは set_datagrid が設定する
        '翌日より後(未来の予定)は表示色を変える
        today = Date.Today.AddDays(1)

        For i = 0 To dg.Rows.Count - 1
            '収支列 マイナスは支出色、それ以外は収入色、口座間移動は移動色
            If Convert.ToDecimal(dg.Rows(i).Cells(4).Value) < 0 Then
                dg.Rows(i).Cells(4).Style.ForeColor = ccd.table_text_out
            Else
                dg.Rows(i).Cells(4).Style.ForeColor = ccd.table_text_in
            End If
            If dg.Rows(i).Cells(1).Value.ToString = "99 口座間移動" Then
                dg.Rows(i).Cells(4).Style.ForeColor = ccd.table_text_move
            End If

            If Convert.ToDateTime(dg.Rows(i).Cells(0).Value) >= today Then
                dg.Rows(i).DefaultCellStyle.ForeColor = ccd.table_text_disable
                dg.Rows(i).Cells(4).Style.ForeColor = ccd.table_text_disable
            End If
        Next i
    End Sub

    '---------------------------------------------------- 検索タブ
    Public Sub dg_search_design()
    End Sub

    Public Sub dg_search_design2()
    End Sub

    Public Sub dg_search_inout_color2()
    End Sub

    Public Sub dg_search_inout_color4()
    End Sub

    Public Sub dg_search_sum_design()
    End Sub

    Public Sub dg_search_sum_design2()
    End Sub

    Public Sub dg_search_sum_color()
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
