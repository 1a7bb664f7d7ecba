''' <summary>
''' 表(データグリッド・カレンダー・グラフ)の配色と罫線の定義。
''' 初期値は配色設定の「デフォルト」で、cdn_setting.ini があれば mainForm.set_ini_value が上書きする。
''' </summary>
Public Class cdn_table_definition
    Public table_text As Color = SystemColors.ControlText
    Public table_text_in As Color = Color.Green
    ''' <summary>
    ''' table_text_out and table_text_red share a default but are separate settings: one marks
    ''' spending, the other marks negative balances and overspent budgets.
    ''' </summary>
    Public table_text_out As Color = Color.Red
    Public table_text_move As Color = Color.Orange
    Public table_text_disable As Color = Color.Gray
    Public table_text_red As Color = Color.Red
    Public table_text_sunday As Color = Color.Red
    Public table_text_saturday As Color = Color.Blue
    Public table_background As Color = SystemColors.AppWorkspace
    Public table_border As Color = SystemColors.ControlLight
    Public table_row As Color = Color.White
    Public table_row_alt As Color = Color.FromArgb(241, 245, 250)
    ''' <summary>
    ''' table_cal_alt is a separate value from table_row_alt, even though the default is the same.
    ''' </summary>
    Public table_cal_alt As Color = Color.FromArgb(241, 245, 250)
    Public table_cell_style As DataGridViewCellBorderStyle = DataGridViewCellBorderStyle.Single
    '行の高さ
    Public row_height As Integer = 22

    ''' <summary>
    ''' get_color_rgb が書いた "R,G,B" の文字列から色を作る
    ''' </summary>
    Public Function get_color(ByVal rgb As String) As Color
        ' This needs at least three comma-separated integers from 0 to 255, for example
        ' "241,245,250". Missing parts or non-numbers throw, and alpha is always 255.
        Dim v() As String = rgb.Split(","c)
        Return Color.FromArgb(CInt(v(0)), CInt(v(1)), CInt(v(2)))
    End Function

    ''' <summary>
    ''' 色を iniファイルに書く "R,G,B" の文字列にする
    ''' </summary>
    Public Function get_color_rgb(ByVal c As Color) As String
        ' Alpha is dropped, so a round trip through get_color always gives an opaque colour.
        Return c.R & "," & c.G & "," & c.B
    End Function
End Class
