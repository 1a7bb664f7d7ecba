''' <summary>
''' 検索タブの条件から抽出用のSQL文を作る
''' </summary>
Public Class cdn_sql_make

    Public Function searchSqlMake(ByVal mode As Integer) As String
        Return ""
    End Function

End Class
