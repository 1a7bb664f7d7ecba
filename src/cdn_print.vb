''' <summary>
''' 印刷プレビュー：検索タブの抽出結果を帳票(ReportViewer1)で表示する
''' </summary>
Public Class cdn_print

    ''' <summary>
    ''' The report renders once, when the form loads, from whatever data source is bound at that
    ''' moment.
    ''' </summary>
    Private Sub cdn_print_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'データソースは呼び出し側(印刷プレビューメニュー)が設定済み
        Me.ReportViewer1.RefreshReport()
    End Sub

End Class
