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
