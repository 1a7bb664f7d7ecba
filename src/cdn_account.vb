''' <summary>
''' 口座テーブルの1行分(口座名・口座種別・開始残高)と、集計した残高を保持する
''' </summary>
Public Class cdn_account
    Public account_name As String
    Public account_category As String
    ''' <summary>
    ''' A whole-number starting balance; add_account stores it through Decimal.ToInt32.
    ''' </summary>
    Public account_initial As Integer
    '今日までの収支合計
    Public account_current_total As Decimal
    '月末までの収支合計
    Public account_future_total As Decimal

    ''' <summary>
    ''' The two totals are not set here and stay at 0 until a caller fills them.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal category As String, ByVal initial As Integer)
        account_name = name
        account_category = category
        account_initial = initial
    End Sub
End Class
