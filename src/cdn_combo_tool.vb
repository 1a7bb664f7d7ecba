''' <summary>
''' 費目・内訳・口座のコンボボックスの項目設定
''' </summary>
Public Class cdn_combo_tool

    Public Sub setCategoryCombo(ByVal targetCb As ComboBox)
    End Sub

    Public Sub setAccountCombo(ByVal targetCb As ComboBox)
    End Sub

    Public Sub set_detail_combo(ByVal targetCb As ComboBox, ByVal categoryName As String)
    End Sub

    Public Sub setYosanCategoryCombo(ByVal targetCb As ComboBox)
    End Sub

End Class
