''' <summary>
''' 費目・内訳・口座のコンボボックスの項目設定
''' </summary>
Public Class cdn_combo_tool

    ''' <summary>
    ''' 費目リスト(mainForm.category_list)の費目名をコンボボックスに設定する
    ''' </summary>
    Public Sub setCategoryCombo(ByVal targetCb As ComboBox)
        ' Clearing first means each call replaces the items instead of appending, and the items
        ' keep mainForm.category_list order.
        targetCb.Items.Clear()
        For Each ct As cdn_category In mainForm.category_list
            targetCb.Items.Add(ct.category_name)
        Next
    End Sub

    ''' <summary>
    ''' 口座リスト(mainForm.account_list)の口座名をコンボボックスに設定する
    ''' </summary>
    Public Sub setAccountCombo(ByVal targetCb As ComboBox)
        targetCb.Items.Clear()
        For Each ac As cdn_account In mainForm.account_list
            targetCb.Items.Add(ac.account_name)
        Next
    End Sub

    ''' <summary>
    ''' 費目の内訳を内訳設定テーブルから設定する。口座間移動の場合は移動先の口座を設定する
    ''' </summary>
    Public Sub set_detail_combo(ByVal targetCb As ComboBox, ByVal categoryName As String)
        ' The name must match this exact text. For a transfer, the detail combo lists the
        ' destination accounts instead of 内訳 rows, and setAccountCombo clears the items itself.
        If categoryName = "99 口座間移動" Then
            setAccountCombo(targetCb)
        Else
            ' categoryName goes in as the single ? parameter, so it is never spliced into the SQL
            ' text.
            account_add.set_list_items(targetCb.Items, "SELECT detail_name FROM 内訳設定テーブル WHERE category_slave = ? ORDER BY detail_name", categoryName)
        End If
    End Sub

    ''' <summary>
    ''' 予算設定用に、支出の費目だけをコンボボックスに設定する
    ''' </summary>
    Public Sub setYosanCategoryCombo(ByVal targetCb As ComboBox)
        targetCb.Items.Clear()
        For Each ct As cdn_category In mainForm.category_list
            ' Only an exact "支出" division passes, so income and transfer categories are left out
            ' of the budget combo.
            If ct.category_division = "支出" Then
                targetCb.Items.Add(ct.category_name)
            End If
        Next
    End Sub

End Class
