' Keeps plain-text memos as .txt files in a memo folder under the main form's pathStr, lists their
' names in lv_index, and loads the selected memo into tx_memo_area for editing. memo_onetime_txt
' holds the text as last loaded or saved. Edit mode is detected by comparing the box against it,
' and cancel restores it. memo_file_name is the file that saves overwrite. Entering edit mode
' locks the list, new-memo and search controls until a save or cancel unlocks them.
' is_exixts_memodir rebuilds the list from disk and runs after each create, rename and delete.
' Keyword search highlights every hit, and startposision carries the cursor for the next and
' previous buttons.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class MemoControl
    ''' <summary>
    ''' Name of the loaded memo without ".txt". It is set only when a list item is selected. Every
    ''' save and rename path joins it with pathStr and the memo folder.
    ''' </summary>
    Public memo_file_name As String
    ''' <summary>
    ''' Baseline text of the loaded memo. Edit detection compares the box against it with CR
    ''' removed. Cancel and search put it back into the box. Rename and delete clear it to empty.
    ''' </summary>
    Public memo_onetime_txt As String

    ''' <summary>
    ''' Index just past the most recent hit found by search, next or previous. Next searches forward
    ''' from here and previous searches backward up to it. Each new search resets it to 0.
    ''' </summary>
    Private startposision As Integer = 0
    ''' <summary>
    ''' Set by next and previous to the value startposision had before that step moved it.
    ''' </summary>
    Private previousPosition As Integer = 0
    ''' <summary>
    ''' Loop counter shared by every For Me.i loop in the class. Because it is a field, a loop body
    ''' must not call a method that loops on it before its own loop ends.
    ''' </summary>
    Dim i As Integer

    '新規ファイル作成＆そのメモを選択状態にする
    Private Sub bt_new_memo_Click(sender As Object, e As EventArgs) Handles bt_new_memo.Click
        Try
            ' The date string comes from the current culture, and its first ten characters form
            ' the base name. A yyyy/MM/dd prefix, for instance, becomes the eight-digit name
            ' yyyyMMdd once the slashes are stripped.
            Dim f_date As String = Today.Date.ToString.Substring(0, 10)
            f_date = System.Text.RegularExpressions.Regex.Replace(f_date, "/", "")

            'ファイル既存の場合iカウントしファイルの有無を確認
            If File.Exists(My.Forms.mainForm.pathStr & "/memo/" & f_date & ".txt") Then
                For Me.i = 0 To 1000
                    If File.Exists(My.Forms.mainForm.pathStr & "/memo/" & f_date & "(" & i & ").txt") = False Then
                        f_date = f_date & "(" & i & ")"
                        ' The empty Using block creates a zero-length file, and disposing the
                        ' writer closes it at once.
                        Using sw As New IO.StreamWriter(My.Forms.mainForm.pathStr & "/memo/" & f_date & ".txt")
                        End Using
                        Exit For
                    End If
                Next
            Else
                'ファイルがない場合はそのまま作成
                Using sw As New IO.StreamWriter(My.Forms.mainForm.pathStr & "/memo/" & f_date & ".txt")
                End Using
            End If

            ' Rebuilds the list through the main form's MemoControl member, so the new name is
            ' present before the selection loop below.
            My.Forms.mainForm.MemoControl.is_exixts_memodir()

            ' Selecting the item fires lv_index_SelectedIndexChanged, which loads the new empty
            ' memo into the box.
            For Me.i = 0 To lv_index.Items.Count - 1
                If lv_index.Items(i).Text = f_date Then
                    lv_index.Items(i).Selected = True
                    lv_index.Items(i).EnsureVisible()
                    Exit For
                End If
            Next

        Catch ex As System.Exception
            MsgBox("メモのファイル新規作成時にエラーが発生しました。" + vbCrLf + _
                   "エラー内容：" + ex.Message)
        End Try

    End Sub

    'インデックス検索
    Private Sub tx_memo_keyword_TextChanged(sender As Object, e As EventArgs) Handles tx_memo_keyword.TextChanged
        ' Escaping makes the typed text literal, so "." matches only a dot. The first item whose
        ' name contains the text (case-sensitive) is selected, which loads that memo. An empty
        ' keyword matches the first item.
        Dim find_word As String = System.Text.RegularExpressions.Regex.Escape(tx_memo_keyword.Text)
        For Me.i = 0 To lv_index.Items.Count - 1
            If System.Text.RegularExpressions.Regex.IsMatch(lv_index.Items(i).Text, find_word) Then
                lv_index.Items(i).Selected = True
                lv_index.Items(i).EnsureVisible()
                Exit For
            End If
        Next
    End Sub

    'ファイル読込
    Private Sub lv_index_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv_index.SelectedIndexChanged
        Try
            ' A change that leaves nothing selected does nothing, so the box keeps its current
            ' text.
            If lv_index.SelectedItems.Count > 0 Then
                Me.memo_file_name = lv_index.SelectedItems(0).Text
                ' Reads with Encoding.Default, the same encoding that every save path writes with.
                Dim sr As New StreamReader(My.Forms.mainForm.pathStr & "memo/" & Me.memo_file_name & ".txt", System.Text.Encoding.Default)
                Dim the_txt As String = sr.ReadToEnd()
                sr.Close()
                ' The baseline must be set before the text reaches the box at the assignment
                ' below. That assignment fires TextChanged, which then sees equal text and stays
                ' out of edit mode. Reversing the order would make every load look like an edit.
                Me.memo_onetime_txt = the_txt
                tx_memo_area.ReadOnly = False
                tx_memo_area.Cursor = Cursors.IBeam
                ' Save and cancel stay off until an edit is made. Search is available, but next
                ' and previous stay off until a search has run.
                bt_save_memo.Enabled = False
                bt_cancel_memo.Enabled = False
                cb_memo_keyword.Enabled = True
                bt_mome_text_search.Enabled = True
                bt_previous_keyword.Enabled = False
                bt_next_keyword.Enabled = False
                tx_memo_area.Text = the_txt
                lb_filename.Text = memo_file_name
                ' Shows the character count of the loaded text.
                lb_count.Text = tx_memo_area.TextLength.ToString
            End If

        Catch ex As System.Exception
            MsgBox("メモのファイル選択時にエラーが発生しました。" + vbCrLf + _
                   "エラー内容：" + ex.Message)
        End Try
    End Sub

    '編集開始
    Private Sub tx_memo_area_TextChanged_1(sender As Object, e As EventArgs) Handles tx_memo_area.TextChanged
        Try
            ' Edit mode starts only when the text really differs from the saved copy. Locking the
            ' list stops another file from being loaded over unsaved text. Line breaks are compared
            ' without CR, since the box may give a file's CRLF back as LF.
            If Replace(memo_onetime_txt, vbCr, "") <> Replace(tx_memo_area.Text, vbCr, "") Then
                bt_save_memo.Enabled = True
                bt_cancel_memo.Enabled = True
                My.Forms.mainForm.status_bar.Text = "編集中"
                My.Forms.mainForm.status_bar.ForeColor = Color.Red
                My.Forms.mainForm.memo_edit_view = True
                tx_memo_keyword.Enabled = False
                lv_index.Enabled = False
                bt_new_memo.Enabled = False
                cb_memo_keyword.Enabled = False
                bt_mome_text_search.Enabled = False
                bt_next_keyword.Enabled = False
                bt_previous_keyword.Enabled = False
            End If
            ' The count refreshes on every change, whether or not edit mode was entered.
            lb_count.Text = tx_memo_area.TextLength.ToString

        Catch ex As System.Exception
            MsgBox("メモのテキスト編集時にエラーが発生しました。" + vbCrLf + _
            "エラー内容：" + ex.Message)
        End Try
    End Sub

    'ショートカットキー
    Private Sub tx_memo_area_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tx_memo_area.KeyPress 'ctrl＋A
        ' Ctrl+A arrives as control character 1. Handled stops the box from processing it further.
        If e.KeyChar = ChrW(1) Then
            tx_memo_area.SelectAll()
            e.Handled = True
        End If

        ' Ctrl+S arrives as character 19 and saves only while the save button is enabled, that is,
        ' in edit mode. It runs the same steps as bt_save_memo_Click and also disables next and
        ' previous.
        If e.KeyChar = ChrW(19) Then 'ctrl＋S
            If bt_save_memo.Enabled = True Then
                Try
                    ' False overwrites the file rather than appending.
                    Using sw As New StreamWriter(My.Forms.mainForm.pathStr & "/memo/" & Me.memo_file_name + ".txt", False, System.Text.Encoding.Default)
                        sw.Write(tx_memo_area.Text)
                    End Using
                    bt_save_memo.Enabled = False
                    bt_cancel_memo.Enabled = False
                    My.Forms.mainForm.memo_edit_view = False
                    My.Forms.mainForm.status_bar.Text = ""
                    My.Forms.mainForm.status_bar.ForeColor = Color.Black
                    tx_memo_keyword.Enabled = True
                    lv_index.Enabled = True
                    bt_new_memo.Enabled = True
                    cb_memo_keyword.Enabled = True
                    bt_mome_text_search.Enabled = True
                    bt_previous_keyword.Enabled = False
                    bt_next_keyword.Enabled = False
                    ' The saved text becomes the new baseline, so later edits are measured against
                    ' what is on disk.
                    memo_onetime_txt = tx_memo_area.Text
                    e.Handled = True
                Catch ex As System.Exception
                    MsgBox("メモのファイル保存時にエラーが発生しました。" + vbCrLf + _
                            "エラー内容：" + ex.Message)
                End Try
            End If
        End If

        ' Ctrl+Q arrives as character 17 and, after confirmation, restores the baseline the same
        ' way as bt_cancel_memo_Click. Restoring fires TextChanged with equal text, so edit mode
        ' is not re-entered.
        If e.KeyChar = ChrW(17) Then 'ctrl＋Q
            If bt_cancel_memo.Enabled = True Then
                Try
                    If MsgBox("メモの変更内容を破棄して編集前に戻します。よろしいですか？", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                        tx_memo_area.Text = memo_onetime_txt
                        bt_save_memo.Enabled = False
                        bt_cancel_memo.Enabled = False
                        My.Forms.mainForm.memo_edit_view = False
                        My.Forms.mainForm.status_bar.Text = ""
                        My.Forms.mainForm.status_bar.ForeColor = Color.Black
                        tx_memo_keyword.Enabled = True
                        lv_index.Enabled = True
                        bt_new_memo.Enabled = True
                        cb_memo_keyword.Enabled = True
                        bt_mome_text_search.Enabled = True
                    End If

                Catch ex As System.Exception
                    MsgBox("メモの編集内容の変更破棄時にエラーが発生しました。" + vbCrLf + _
                    "エラー内容：" + ex.Message)
                End Try
            End If
        End If


    End Sub

    '検索
    Private Sub bt_mome_text_search_Click(sender As Object, e As EventArgs) Handles bt_mome_text_search.Click
        ' An empty keyword does nothing.
        If cb_memo_keyword.Text <> "" Then
            'ステータスバーに検索中を表示
            My.Forms.mainForm.status_bar.Text = "検索中"
            ' Forces a repaint now, because the highlighting loop below runs on the UI thread
            ' without yielding.
            My.Forms.mainForm.StatusStrip1.Update()

            'プログレスバーを表示
            My.Forms.mainForm.progressBar.Value = 0  'ProgressBarの最小値
            My.Forms.mainForm.progressBar.Visible = True
            bt_next_keyword.Enabled = True
            bt_previous_keyword.Enabled = True

            'PrpgressBarの増加量を１に設定
            My.Forms.mainForm.progressBar.Step = 1
            ' Putting the baseline back as plain text clears earlier highlighting. The match
            ' indexes below then refer to this text.
            tx_memo_area.Text = memo_onetime_txt

            'キーワードを全部ハイライト
            Dim keywordRegex As New Regex(Regex.Escape(cb_memo_keyword.Text))
            Dim matches As MatchCollection = keywordRegex.Matches(tx_memo_area.Text)

            '検索したメモの件数を取得し、ProgressBarのMaximumに設定
            My.Forms.mainForm.progressBar.Maximum = matches.Count
            lb_keyword_results.Text = "（該当：" & matches.Count.ToString & "件）"
            lb_keyword_results.Visible = True
            lb_keyword_results.Update()

            ' Each match is selected in turn and its background colored, advancing the progress
            ' bar one step per match.
            For Each found As Match In matches
                tx_memo_area.Select(found.Index, found.Length)
                tx_memo_area.SelectionBackColor = Color.LightGreen
                My.Forms.mainForm.progressBar.PerformStep()
            Next found

            '前後ボタン用初期設定
            startposision = 0
            previousPosition = 0

            '検索
            Dim pos As Integer = tx_memo_area.Find(cb_memo_keyword.Text, startposision, RichTextBoxFinds.MatchCase)

            'キーワードを発見した場合
            If pos >= 0 Then
                tx_memo_area.SelectionStart = pos
                tx_memo_area.SelectionBackColor = Color.LightGreen
                ' Moves past the hit, so the next Find starts after it. For example, a hit at 4
                ' with a two-character keyword gives 6.
                startposision = pos + cb_memo_keyword.Text.Length
            End If

            'プログレスバーを非表示
            My.Forms.mainForm.progressBar.Visible = False
            My.Forms.mainForm.status_bar.Text = "完了"
            My.Forms.mainForm.Timer1.Enabled = True
            'コンボボックスの保存
            My.Forms.mainForm.cb.saveComboKeywordMemo()
            'コンボボックスの読込
            My.Forms.mainForm.cb.setComboKeywordMemo()
        End If

    End Sub

    '検索前後ボタン
    'next
    Private Sub bt_next_keyword_Click(sender As Object, e As EventArgs) Handles bt_next_keyword.Click
        ' Searches forward from startposision. When nothing is found, startposision stays put, so
        ' clicking at the last hit does nothing and never wraps to the top.
        Dim pos As Integer = tx_memo_area.Find(cb_memo_keyword.Text, startposision, RichTextBoxFinds.MatchCase)
        previousPosition = startposision
        'キーワードを発見した場合
        If pos >= 0 Then
            tx_memo_area.SelectionStart = pos
            tx_memo_area.SelectionBackColor = Color.LightGreen
            startposision = pos + cb_memo_keyword.Text.Length
        End If
    End Sub

    'previous
    Private Sub bt_previous_keyword_Click(sender As Object, e As EventArgs) Handles bt_previous_keyword.Click
        ' Searches backward up to just before startposision, with MatchCase like the search button
        ' and ▼.
        Dim pos As Integer = tx_memo_area.Find(cb_memo_keyword.Text, 0, startposision - 1, RichTextBoxFinds.Reverse Or RichTextBoxFinds.MatchCase)
        previousPosition = startposision
        'キーワードを発見した場合
        If pos >= 0 Then
            tx_memo_area.SelectionStart = pos
            tx_memo_area.SelectionBackColor = Color.LightGreen
            ' Sets startposision past the hit, as next does, so next and previous can alternate
            ' from the same point.
            startposision = pos + cb_memo_keyword.Text.Length
        End If
    End Sub

    'フォント
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' Keeps the current size. Indexes 0 to 4 select the named fonts, and any other index,
            ' including -1 for no selection, selects メイリオ.
            Dim FontSize As Single = tx_memo_area.Font.Size
            If ComboBox1.SelectedIndex = 0 Then
                tx_memo_area.Font = New Font("MS UI Gothic", FontSize, FontStyle.Regular)
            ElseIf ComboBox1.SelectedIndex = 1 Then
                tx_memo_area.Font = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
            ElseIf ComboBox1.SelectedIndex = 2 Then
                tx_memo_area.Font = New Font("ＭＳ ゴシック", FontSize, FontStyle.Regular)
            ElseIf ComboBox1.SelectedIndex = 3 Then
                tx_memo_area.Font = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
            ElseIf ComboBox1.SelectedIndex = 4 Then
                tx_memo_area.Font = New Font("ＭＳ 明朝", FontSize, FontStyle.Regular)
            Else
                tx_memo_area.Font = New Font("メイリオ", FontSize, FontStyle.Regular)
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'フォントサイズ
    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        ' Takes the size from the track bar and keeps the current family. The style is always
        ' reset to Regular.
        Dim font_name As String = tx_memo_area.Font.Name
        Dim font_size As Integer = TrackBar1.Value
        tx_memo_area.Font = New Font(font_name, font_size, FontStyle.Regular)
    End Sub

    '右端で折り返す
    Private Sub CheckBox1_CheckedChanged_1(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Word wrap follows the check box state.
        If CheckBox1.Checked Then
            tx_memo_area.WordWrap = True
        Else
            tx_memo_area.WordWrap = False
        End If
    End Sub

    'キャンセル
    Private Sub bt_cancel_memo_Click(sender As Object, e As EventArgs) Handles bt_cancel_memo.Click
        Try
            ' On OK, the baseline goes back into the box, which fires TextChanged with equal text
            ' and so does not re-enter edit mode. The locked controls are then re-enabled. Next
            ' and previous stay disabled until a new search runs.
            If MsgBox("メモの変更内容を破棄して編集前に戻します。よろしいですか？", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                tx_memo_area.Text = memo_onetime_txt
                bt_save_memo.Enabled = False
                bt_cancel_memo.Enabled = False
                My.Forms.mainForm.memo_edit_view = False
                My.Forms.mainForm.status_bar.Text = ""
                My.Forms.mainForm.status_bar.ForeColor = Color.Black
                tx_memo_keyword.Enabled = True
                lv_index.Enabled = True
                bt_new_memo.Enabled = True
                cb_memo_keyword.Enabled = True
                bt_mome_text_search.Enabled = True
            End If

        Catch ex As System.Exception
            MsgBox("メモの編集内容の変更破棄時にエラーが発生しました。" + vbCrLf + _
            "エラー内容：" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saving happens in three places: this button, Ctrl+S and the context-menu save. Each one
    ''' overwrites the file, unlocks the controls and takes the box text as the new baseline, so a
    ''' change to one should be made to all three.
    ''' </summary>
    Private Sub bt_save_memo_Click(sender As Object, e As EventArgs) Handles bt_save_memo.Click
        Try
            'ファイルの書き込み
            Using sw As New StreamWriter(My.Forms.mainForm.pathStr & "/memo/" & Me.memo_file_name + ".txt", False, System.Text.Encoding.Default)
                sw.Write(tx_memo_area.Text)
            End Using
            bt_save_memo.Enabled = False
            bt_cancel_memo.Enabled = False
            My.Forms.mainForm.memo_edit_view = False
            My.Forms.mainForm.status_bar.Text = ""
            My.Forms.mainForm.status_bar.ForeColor = Color.Black
            tx_memo_keyword.Enabled = True
            lv_index.Enabled = True
            bt_new_memo.Enabled = True
            cb_memo_keyword.Enabled = True
            bt_mome_text_search.Enabled = True
            memo_onetime_txt = tx_memo_area.Text

        Catch ex As System.Exception
            MsgBox("メモのファイル保存時にエラーが発生しました。" + vbCrLf + _
                    "エラー内容：" + ex.Message)
        End Try
    End Sub

    'ファイル名変更
    Private Sub lv_index_AfterLabelEdit(sender As Object, e As LabelEditEventArgs) Handles lv_index.AfterLabelEdit
        Try
            'カラのままの場合
            If e.Label = "" Then
                e.CancelEdit = True
                Return
            End If

            'すでに同じ名前のファイルがある場合
            For Me.i = 0 To lv_index.Items.Count - 1
                If e.Label = lv_index.Items(i).Text Then
                    MsgBox(e.Label & "は既に存在しています。別の名前に変更してください。")
                    e.CancelEdit = True
                    Return
                End If
            Next

            'ファイル変更処理
            Dim new_label As String = e.Label
            ' Renames the file of memo_file_name, the memo loaded by the latest selection. If the
            ' target file exists, the exception is caught and shown below.
            System.IO.File.Move(My.Forms.mainForm.pathStr & "/memo/" & Me.memo_file_name & ".txt", _
                                My.Forms.mainForm.pathStr & "/memo/" & new_label & ".txt")
            ' The label edit is cancelled because the list is rebuilt from disk on the next line
            ' and will show the new name anyway.
            e.CancelEdit = True
            My.Forms.mainForm.MemoControl.is_exixts_memodir()
            ' The baseline is cleared before the box. Clearing the box fires TextChanged, which
            ' then compares "" with "" and stays out of edit mode. Reversing the order would enter
            ' edit mode on an empty, read-only box.
            Me.memo_onetime_txt = ""
            tx_memo_area.Text = ""
            tx_memo_area.ReadOnly = True
            tx_memo_area.BackColor = Color.Gray

            ' Selects the first item whose name contains the new name literally, and that
            ' selection reloads the memo through lv_index_SelectedIndexChanged.
            For Me.i = 0 To lv_index.Items.Count - 1
                If System.Text.RegularExpressions.Regex.IsMatch(lv_index.Items(i).Text, System.Text.RegularExpressions.Regex.Escape(new_label)) Then
                    lv_index.Items(i).Selected = True
                    lv_index.Items(i).EnsureVisible()
                    Exit For
                End If
            Next

        Catch ex As System.Exception
            MsgBox("メモのファイル名変更時にエラーが発生しました。" + vbCrLf + _
                  "エラー内容：" + ex.Message)
        End Try

    End Sub

    'ファイル名変更（右クリックメニューから）
    Private Sub 名前の変更ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 名前の変更ToolStripMenuItem.Click
        ' Acts only when an item is selected. lv_index_AfterLabelEdit checks the new name and
        ' renames the file.
        If lv_index.SelectedItems.Count > 0 Then lv_index.SelectedItems(0).BeginEdit()
    End Sub

    'ファイル削除（右クリックメニューから）
    Private Sub 削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem.Click
        Try
            ' With nothing selected, SelectedItems(0) throws and the catch below reports it. The
            ' file deleted is the one named by the selected item, not memo_file_name.
            If MsgBox(lv_index.SelectedItems(0).Text & "を削除します。よろしいですか？", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                System.IO.File.Delete(My.Forms.mainForm.pathStr & "/memo/" & lv_index.SelectedItems(0).Text & ".txt")
                My.Forms.mainForm.MemoControl.is_exixts_memodir()
                ' Same reset order as after a rename: the baseline is cleared before the box, so
                ' clearing the box does not start edit mode.
                Me.memo_onetime_txt = ""
                tx_memo_area.Text = ""
                tx_memo_area.ReadOnly = True
                tx_memo_area.BackColor = Color.Gray
                tx_memo_area.Cursor = Cursors.Default
            End If

        Catch ex As System.Exception
            MsgBox("メモのファイル削除時にエラーが発生しました" + vbCrLf + _
                   "エラー内容：" + ex.Message)
        End Try
    End Sub

    '切り取り
    Private Sub 切り取りToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 切り取りToolStripMenuItem.Click
        Me.tx_memo_area.Cut()
    End Sub

    'コピー
    Private Sub コピーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コピーToolStripMenuItem.Click
        ' Copies only the selected text, as plain text.
        Clipboard.SetText(Me.tx_memo_area.SelectedText)
    End Sub

    '貼り付け
    Private Sub 貼り付けToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 貼り付けToolStripMenuItem.Click
        Me.tx_memo_area.Paste()
    End Sub

    '全て選択
    Private Sub 全て選択ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全て選択ToolStripMenuItem.Click
        tx_memo_area.SelectAll()
    End Sub

    '保存
    Private Sub 保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 保存ToolStripMenuItem.Click
        Try
            'ファイルの書き込み
            Using sw As New StreamWriter(My.Forms.mainForm.pathStr & "/memo/" & Me.memo_file_name & ".txt", False, System.Text.Encoding.Default)
                sw.Write(tx_memo_area.Text)
            End Using
            bt_save_memo.Enabled = False
            bt_cancel_memo.Enabled = False
            My.Forms.mainForm.memo_edit_view = False
            My.Forms.mainForm.status_bar.Text = ""
            My.Forms.mainForm.status_bar.ForeColor = Color.Black
            tx_memo_keyword.Enabled = True
            lv_index.Enabled = True
            bt_new_memo.Enabled = True
            cb_memo_keyword.Enabled = True
            bt_mome_text_search.Enabled = True
            memo_onetime_txt = tx_memo_area.Text
        Catch ex As System.Exception
            MsgBox("メモのファイル保存時にエラーが発生しました。" + vbCrLf + _
                    "エラー内容：" + ex.Message)
        End Try
    End Sub

    'キャンセル
    Private Sub キャンセルToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles キャンセルToolStripMenuItem.Click
        Try
            If MsgBox("メモの変更内容を破棄して編集前に戻します。よろしいですか？", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                tx_memo_area.Text = memo_onetime_txt
                bt_save_memo.Enabled = False
                bt_cancel_memo.Enabled = False
                My.Forms.mainForm.memo_edit_view = False
                My.Forms.mainForm.status_bar.Text = ""
                My.Forms.mainForm.status_bar.ForeColor = Color.Black
                tx_memo_keyword.Enabled = True
                lv_index.Enabled = True
                bt_new_memo.Enabled = True
                cb_memo_keyword.Enabled = True
                bt_mome_text_search.Enabled = True
            End If

        Catch ex As System.Exception
            MsgBox("メモの編集内容の変更破棄時にエラーが発生しました。" + vbCrLf + _
            "エラー内容：" + ex.Message)
        End Try
    End Sub

    '右クリックメニュー表示
    Private Sub memoRightTextClick_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles memoRightTextClick.Opening
        ' Menu items are addressed by position, so reordering the context menu changes which item
        ' each rule below controls. Items 0 and 1 need selected text.
        If tx_memo_area.SelectedText.Length > 0 Then
            memoRightTextClick.Items(0).Enabled = True
            memoRightTextClick.Items(1).Enabled = True
        Else
            memoRightTextClick.Items(0).Enabled = False
            memoRightTextClick.Items(1).Enabled = False
        End If

        'クリップボードにテキストがある場合、かつReadOnlyでない場合は有効
        Dim data As IDataObject = Clipboard.GetDataObject()
        ' And evaluates both sides. Paste needs clipboard text and an editable box. Mono gives
        ' Nothing for an empty clipboard.
        If data IsNot Nothing AndAlso data.GetDataPresent(DataFormats.Text) = True And Me.tx_memo_area.ReadOnly = False Then
            memoRightTextClick.Items(2).Enabled = True
        Else
            memoRightTextClick.Items(2).Enabled = False
        End If

        'ReadOnlyならば無効
        If tx_memo_area.ReadOnly = True Then
            ' Item 4 is enabled only while the box is editable.
            memoRightTextClick.Items(4).Enabled = False
        Else
            memoRightTextClick.Items(4).Enabled = True
        End If

        '保存ボタンが有効ならば有効
        If bt_save_memo.Enabled Then
            ' Items 6 and 7 follow the enabled state of the save and cancel buttons, which are on
            ' only in edit mode.
            memoRightTextClick.Items(6).Enabled = True
        Else
            memoRightTextClick.Items(6).Enabled = False
        End If

        '編集キャンセルボタンが有効ならば有効
        If bt_cancel_memo.Enabled Then
            memoRightTextClick.Items(7).Enabled = True
        Else
            memoRightTextClick.Items(7).Enabled = False
        End If
    End Sub

    'ファイルの存在確認及び削除処理後のインデックス再構築
    Public Sub is_exixts_memodir()
        ' ListView.Clear also removes columns, so the single "file" column is added back at width
        ' 115. When the list is already empty, nothing is cleared.
        If lv_index.Items.Count > 0 Then
            lv_index.SelectedItems.Clear()
            lv_index.Clear()
            lv_index.Columns.Add("file")
            lv_index.Columns(0).Width = 115
        End If

        ' A missing folder is created and the list stays empty.
        If System.IO.Directory.Exists(My.Forms.mainForm.pathStr & "\memo\") Then
            Dim files As String() = System.IO.Directory.GetFiles(My.Forms.mainForm.pathStr & "\memo\", "*.txt")
            Dim entries As String() = System.IO.Directory.GetFileSystemEntries(My.Forms.mainForm.pathStr & "\memo\", "*.txt")
            ' Each entry's file name loses its last four characters, the ".txt" extension. For
            ' example, "abc.txt" is listed as "abc".
            For Me.i = 0 To entries.Length - 1
                lv_index.Items.Add(System.IO.Path.GetFileName(entries(i)).Substring(0, System.IO.Path.GetFileName(entries(i)).Length - 4))
            Next
        Else
            System.IO.Directory.CreateDirectory(My.Forms.mainForm.pathStr & "\memo\")
        End If

    End Sub


#Region "ボタンマウスイベントハンドラ"
    '新規ファイル作成
    Private Sub bt_new_memo_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_new_memo.MouseDown
        ' While pressed, the button shows its "on" image. MouseUp and MouseLeave both put back the
        ' normal image.
        bt_new_memo.BackgroundImage = My.Resources.bt_st_on
    End Sub

    Private Sub bt_new_memo_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_new_memo.MouseUp
        bt_new_memo.BackgroundImage = My.Resources.bt_st
    End Sub

    '保存
    Private Sub bt_save_memo_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_save_memo.MouseDown
        bt_save_memo.BackgroundImage = My.Resources.bt_st_on
    End Sub

    Private Sub bt_save_memo_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_save_memo.MouseUp
        bt_save_memo.BackgroundImage = My.Resources.bt_st
    End Sub

    'キャンセル
    Private Sub bt_cancel_memo_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_cancel_memo.MouseDown
        ' The cancel button uses the half-width image set for its pressed, hover and normal
        ' states.
        bt_cancel_memo.BackgroundImage = My.Resources.bt_st_half_on
    End Sub

    Private Sub bt_cancel_memo_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_cancel_memo.MouseUp
        bt_cancel_memo.BackgroundImage = My.Resources.bt_st_half
    End Sub

    '検索
    Private Sub bt_mome_text_search_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_mome_text_search.MouseDown
        bt_mome_text_search.BackgroundImage = My.Resources.bt_search_on
    End Sub

    Private Sub bt_mome_text_search_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_mome_text_search.MouseUp
        bt_mome_text_search.BackgroundImage = My.Resources.bt_search
    End Sub

    '検索前後ボタン
    Private Sub bt_previous_keyword_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_previous_keyword.MouseDown
        bt_previous_keyword.BackgroundImage = My.Resources.bt_up_down_on
    End Sub

    Private Sub bt_previous_keyword_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_previous_keyword.MouseUp
        bt_previous_keyword.BackgroundImage = My.Resources.bt_up_down
    End Sub

    Private Sub bt_next_keyword_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_next_keyword.MouseDown
        bt_next_keyword.BackgroundImage = My.Resources.bt_up_down_on
    End Sub

    Private Sub bt_next_keyword_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_next_keyword.MouseUp
        bt_next_keyword.BackgroundImage = My.Resources.bt_up_down
    End Sub

    ''' <summary>
    ''' Hovering shows the hover image until MouseLeave or MouseDown replaces it.
    ''' </summary>
    Private Sub bt_new_memo_MouseEnter(sender As Object, e As EventArgs) Handles bt_new_memo.MouseEnter
        bt_new_memo.BackgroundImage = My.Resources.bt_st_hover
    End Sub

    Private Sub bt_new_memo_MouseLeave(sender As Object, e As EventArgs) Handles bt_new_memo.MouseLeave
        bt_new_memo.BackgroundImage = My.Resources.bt_st
    End Sub

    '保存
    Private Sub bt_save_memo_MouseEnter(sender As Object, e As EventArgs) Handles bt_save_memo.MouseEnter
        bt_save_memo.BackgroundImage = My.Resources.bt_st_hover
    End Sub

    Private Sub bt_save_memo_MouseLeave(sender As Object, e As EventArgs) Handles bt_save_memo.MouseLeave
        bt_save_memo.BackgroundImage = My.Resources.bt_st
    End Sub

    '検索
    Private Sub bt_mome_text_search_MouseEnter(sender As Object, e As EventArgs) Handles bt_mome_text_search.MouseEnter
        bt_mome_text_search.BackgroundImage = My.Resources.bt_search_hover
    End Sub

    Private Sub bt_mome_text_search_MouseLeave(sender As Object, e As EventArgs) Handles bt_mome_text_search.MouseLeave
        bt_mome_text_search.BackgroundImage = My.Resources.bt_search
    End Sub

    '検索前後ボタン
    Private Sub bt_previous_keyword_MouseEnter(sender As Object, e As EventArgs) Handles bt_previous_keyword.MouseEnter
        bt_previous_keyword.BackgroundImage = My.Resources.bt_up_down_hover
    End Sub

    Private Sub bt_previous_keyword_MouseLeave(sender As Object, e As EventArgs) Handles bt_previous_keyword.MouseLeave
        bt_previous_keyword.BackgroundImage = My.Resources.bt_up_down
    End Sub

    Private Sub bt_next_keyword_MouseEnter(sender As Object, e As EventArgs) Handles bt_next_keyword.MouseEnter
        bt_next_keyword.BackgroundImage = My.Resources.bt_up_down_hover
    End Sub

    Private Sub bt_next_keyword_MouseLeave(sender As Object, e As EventArgs) Handles bt_next_keyword.MouseLeave
        bt_next_keyword.BackgroundImage = My.Resources.bt_up_down
    End Sub

    'キャンセル
    Private Sub bt_cancel_memo_MouseEnter(sender As Object, e As EventArgs) Handles bt_cancel_memo.MouseEnter
        bt_cancel_memo.BackgroundImage = My.Resources.bt_st_half_hover
    End Sub

    Private Sub bt_cancel_memo_MouseLeave(sender As Object, e As EventArgs) Handles bt_cancel_memo.MouseLeave
        bt_cancel_memo.BackgroundImage = My.Resources.bt_st_half
    End Sub
#End Region

    ''' <summary>
    ''' Does nothing on load. The list is filled by is_exixts_memodir, not here.
    ''' </summary>
    Private Sub MemoControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
