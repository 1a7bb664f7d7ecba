''' <summary>
''' 備考欄の過去の入力と、各タブのキーワード履歴のコンボボックス設定
''' </summary>
Public Class cdn_compo_class

    Public Sub setInputComment(ByVal targetCb As ComboBox)
    End Sub

    Public Sub setComboKeywordInput()
    End Sub

    Public Sub saveComboKeywordInput()
    End Sub

    Public Sub setComboKeywordSearch()
    End Sub

    Public Sub saveComboKeywordSearch()
    End Sub

    Public Sub setComboKeywordMemo()
    End Sub

    Public Sub saveComboKeywordMemo()
    End Sub

End Class
