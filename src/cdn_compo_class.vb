Imports System.IO

''' <summary>
''' 備考欄の過去の入力と、各タブのキーワード履歴のコンボボックス設定
''' キーワード履歴はデータフォルダのテキストファイル(1行に1件、新しい順)に保存する
''' </summary>
Public Class cdn_compo_class

    ''' <summary>
    ''' 収支に入力済みの備考を新しい順にコンボボックスに設定する。先頭は空欄(備考なし)
    ''' </summary>
    Public Sub setInputComment(ByVal targetCb As ComboBox)
        ' Grouping by comment_area and ordering by max(id) DESC lists each distinct remark once,
        ' with the most recently inserted one first. Empty remarks and 予算支出 rows are excluded.
        Dim sqlStr As String = "SELECT comment_area FROM 収支 WHERE comment_area <> '' AND category_division <> '予算支出' GROUP BY comment_area ORDER BY max(id) DESC"
        Dim ds As DataSet = mainForm.cdc.fill_dataset(sqlStr)
        targetCb.Items.Clear()
        ' The query filters out empty remarks, so this blank first item is the only way to pick
        ' "no remark".
        targetCb.Items.Add("")
        For Each dr As DataRow In ds.Tables(0).Rows
            targetCb.Items.Add(dr.Item(0).ToString)
        Next
    End Sub

    '入力タブ（備考）
    Public Sub setComboKeywordInput()
        setKeyword(mainForm.InputControl.cb_comment, "keyword_input.txt")
    End Sub

    ''' <summary>
    ''' Each tab pairs a set call with a save call on the same file name, and the two names must
    ''' stay identical.
    ''' </summary>
    Public Sub saveComboKeywordInput()
        saveKeyword(mainForm.InputControl.cb_comment, "keyword_input.txt")
    End Sub

    '検索タブ
    Public Sub setComboKeywordSearch()
        setKeyword(mainForm.SearchControl.cb_search_keyword, "keyword_search.txt")
    End Sub

    Public Sub saveComboKeywordSearch()
        saveKeyword(mainForm.SearchControl.cb_search_keyword, "keyword_search.txt")
    End Sub

    'メモタブ
    Public Sub setComboKeywordMemo()
        setKeyword(mainForm.MemoControl.cb_memo_keyword, "keyword_memo.txt")
    End Sub

    Public Sub saveComboKeywordMemo()
        saveKeyword(mainForm.MemoControl.cb_memo_keyword, "keyword_memo.txt")
    End Sub

    ''' <summary>
    ''' 履歴ファイルの内容をコンボボックスの項目にする。入力中の文字はそのまま残す
    ''' </summary>
    Private Sub setKeyword(ByVal targetCb As ComboBox, ByVal fileName As String)
        ' Clearing the items may reset the shown text, so the typed text is kept here and put back
        ' after loading.
        Dim nowText As String = targetCb.Text
        targetCb.Items.Clear()
        ' A missing file just leaves the list empty. pathStr is joined directly to the file name,
        ' so it must already end with a folder separator.
        If File.Exists(mainForm.pathStr & fileName) Then
            targetCb.Items.AddRange(File.ReadAllLines(mainForm.pathStr & fileName))
        End If
        targetCb.Text = nowText
    End Sub

    ''' <summary>
    ''' コンボボックスの文字を履歴ファイルの先頭に加える(同じ文字の古い履歴は消す)
    ''' </summary>
    Private Sub saveKeyword(ByVal targetCb As ComboBox, ByVal fileName As String)
        Dim keyword As String = targetCb.Text
        ' Blank text is never written, so the history holds no empty lines.
        If keyword = "" Then
            Exit Sub
        End If
        Dim words As New List(Of String)
        ' The new keyword goes first and older copies of it are dropped. For example, the file [b,
        ' a, c] with keyword a becomes [a, b, c]. The list has no cap and grows with each distinct
        ' keyword.
        words.Add(keyword)
        If File.Exists(mainForm.pathStr & fileName) Then
            For Each w As String In File.ReadAllLines(mainForm.pathStr & fileName)
                If w <> keyword Then
                    words.Add(w)
                End If
            Next
        End If
        ' The whole file is rewritten on each save.
        File.WriteAllLines(mainForm.pathStr & fileName, words.ToArray)
    End Sub

End Class
