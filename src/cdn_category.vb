''' <summary>
''' 費目設定テーブルの1行分(費目名と区分)を保持する
''' </summary>
Public Class cdn_category
    Public category_name As String
    Public category_division As String

    ''' <summary>
    ''' category_division is compared with "支出" for the budget combo, and csv_import copies it as
    ''' each row's 区分.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal division As String)
        category_name = name
        category_division = division
    End Sub
End Class
