Imports System.Reflection

''' <summary>
''' There is no SetUp, so each test calls StartWithMemos itself, which lets it seed memo files
''' before Main starts.
''' </summary>
Public Class MemoTests

    ''' <summary>
    ''' A property rather than a field, so every access reads the MemoControl of the Main that is
    ''' running now.
    ''' </summary>
    Private ReadOnly Property Memo As caldelix.MemoControl
        Get
            Return Main.MemoControl
        End Get
    End Property

    ''' <summary>
    ''' Seeded files are written and saved memos are read with this one encoding, so text compares
    ''' equal only if the program uses it too.
    ''' </summary>
    Private ReadOnly memoEncoding As Text.Encoding = Text.Encoding.Default

    Private Function MemoFile(ByVal name As String) As String
        ' A memo's file name is its list name plus ".txt" in the memo folder under Main.pathStr.
        Return Path.Combine(Main.pathStr, "memo", name & ".txt")
    End Function

    Private Function ReadMemo(ByVal name As String) As String
        Return File.ReadAllText(MemoFile(name), memoEncoding)
    End Function

    ''' <summary>data/memo に名前と本文の組でメモを置いてから起動し、メモタブを開く</summary>
    Private Sub StartWithMemos(ByVal ParamArray memos As String())
        NewDataFolder()
        Directory.CreateDirectory(Path.Combine("data", "memo"))
        ' The arguments are name and body pairs, so an odd count makes memos(i + 1) go out of
        ' range.
        For i As Integer = 0 To memos.Length - 1 Step 2
            File.WriteAllText(Path.Combine("data", "memo", memos(i) & ".txt"), memos(i + 1), memoEncoding)
        Next
        StartupTests.FirstStart()
        ' メモのタブをクリックする
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main.tab_memo, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    Private Sub Open(ByVal name As String)
        ' First throws if no item has that name; selecting the item is what loads its body into
        ' tx_memo_area.
        Memo.lv_index.Items.Cast(Of ListViewItem)().First(Function(it) it.Text = name).Selected = True
    End Sub

    ''' <summary>メモ欄でキーを押す (Ctrl+S は ChrW(19)、Ctrl+Q は ChrW(17))</summary>
    Private Sub Press(ByVal key As Char)
        ' OnKeyPress is looked up on the text area's runtime type and called by reflection;
        ' ChrW(19) saves and ChrW(17) cancels.
        Memo.tx_memo_area.GetType().GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Memo.tx_memo_area, {New KeyPressEventArgs(key)})
    End Sub

    <TearDown>
    Public Sub TearDown()
        CloseMain()
    End Sub

    <Test>
    Public Sub TwoNewMemosAreEditedSavedAndReopened()
        StartWithMemos()
        Dim today As String = Date.Today.ToString("yyyyMMdd")
        Memo.bt_new_memo.PerformClick()
        Assert.That(Memo.lb_filename.Text, [Is].EqualTo(today))
        Memo.tx_memo_area.Text = "一つ目のメモ"
        ' The memo list is disabled while the text has unsaved changes.
        Assert.That(Memo.lv_index.Enabled, [Is].False)
        Memo.bt_save_memo.PerformClick()
        Assert.That(ReadMemo(today), [Is].EqualTo("一つ目のメモ"))

        Memo.bt_new_memo.PerformClick()
        ' A second new memo on the same day gets "(0)" after the date so it does not overwrite the
        ' first.
        Assert.That(Memo.lb_filename.Text, [Is].EqualTo(today & "(0)"))
        Memo.tx_memo_area.Text = "二つ目のメモ"
        Press(ChrW(19))
        Assert.That(ReadMemo(today & "(0)"), [Is].EqualTo("二つ目のメモ"))
        ' Saving with the key disables the save button just as the button does.
        Assert.That(Memo.bt_save_memo.Enabled, [Is].False)

        Open(today)
        Assert.That(Memo.tx_memo_area.Text, [Is].EqualTo("一つ目のメモ"))
        Open(today & "(0)")
        Assert.That(Memo.tx_memo_area.Text, [Is].EqualTo("二つ目のメモ"))
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub CancelAsksAndRestoresTheSavedText()
        StartWithMemos("買い物", "牛乳")
        Open("買い物")
        Memo.tx_memo_area.Text = "牛乳と卵"
        ' キャンセルボタンで確認を取り消すと編集が残る
        OnMessage(DialogResult.Cancel)
        ' The first confirmation is answered with Cancel, so the edited text stays.
        Memo.bt_cancel_memo.PerformClick()
        Assert.That(Memo.tx_memo_area.Text, [Is].EqualTo("牛乳と卵"))
        ' Ctrl+Q で OK なら保存済みの本文に戻る
        Press(ChrW(17))
        Assert.That(Memo.tx_memo_area.Text, [Is].EqualTo("牛乳"))
        ' lb_count shows "2", the number of characters in the restored text 牛乳.
        Assert.That(Memo.lb_count.Text, [Is].EqualTo("2"))
        Assert.That(Memo.bt_cancel_memo.Enabled, [Is].False)
        Assert.That(Memo.lv_index.Enabled, [Is].True)
        ' Both the button and Ctrl+Q ask the same question, so two identical messages are
        ' recorded.
        Assert.That(Messages, [Is].EqualTo({"メモの変更内容を破棄して編集前に戻します。よろしいですか？", "メモの変更内容を破棄して編集前に戻します。よろしいですか？"}))
        Assert.That(ReadMemo("買い物"), [Is].EqualTo("牛乳"))
    End Sub

    <Test>
    Public Sub ClosingWithUnsavedMemoAsksAndYesSavesIt()
        StartWithMemos("買い物", "牛乳")
        Open("買い物")
        Memo.tx_memo_area.Text = "牛乳とパン"
        ' キャンセルなら閉じない
        OnMessage(DialogResult.Cancel)
        Main.Close()
        ' Answering Cancel to the unsaved-memo prompt keeps the window open.
        Assert.That(Main.Visible, [Is].True)
        OnMessage(DialogResult.Yes)
        CloseMain()
        Assert.That(Messages, [Is].EqualTo({"編集中のメモがあります。変更を保存しますか？", "編集中のメモがあります。変更を保存しますか？"}))
        ' Answering Yes on the second close writes the edited text to the memo file.
        Assert.That(File.ReadAllText(Path.Combine("data", "memo", "買い物.txt"), memoEncoding), [Is].EqualTo("牛乳とパン"))
    End Sub

    <Test>
    Public Sub FilterSelectsTheFirstMatchingMemo()
        StartWithMemos("買い物", "牛乳", "旅行", "宿の予約")
        Memo.tx_memo_keyword.Text = "旅"
        ' Typing in the filter selects the first memo whose name matches and loads its body.
        Assert.That(Memo.lv_index.SelectedItems(0).Text, [Is].EqualTo("旅行"))
        Assert.That(Memo.tx_memo_area.Text, [Is].EqualTo("宿の予約"))
    End Sub

    <Test>
    Public Sub SearchCountsAndStepsThroughMatchesAndKeepsTheKeyword()
        ' In "abc x ABC abc y abc (25)" the lowercase "abc" starts at 0, 10 and 16; "ABC" at 6 is
        ' skipped, which makes the count 3.
        StartWithMemos("予定", "abc x ABC abc y abc (25)")
        Open("予定")
        Memo.cb_memo_keyword.Text = "abc"
        Memo.bt_mome_text_search.PerformClick()
        Assert.That(Memo.lb_keyword_results.Text, [Is].EqualTo("（該当：3件）"))
        Assert.That(Memo.tx_memo_area.SelectionStart, [Is].EqualTo(0))
        Memo.bt_next_keyword.PerformClick()
        Assert.That(Memo.tx_memo_area.SelectionStart, [Is].EqualTo(10))
        Memo.bt_next_keyword.PerformClick()
        Assert.That(Memo.tx_memo_area.SelectionStart, [Is].EqualTo(16))
        Memo.bt_previous_keyword.PerformClick()
        Assert.That(Memo.tx_memo_area.SelectionStart, [Is].EqualTo(10))
        '▲も大文字・小文字を区別する
        Memo.bt_previous_keyword.PerformClick()
        Assert.That(Memo.tx_memo_area.SelectionStart, [Is].EqualTo(0))
        Assert.That(Memo.cb_memo_keyword.Items, Does.Contain("abc"))
        'キーワードは書かれた文字のまま探す
        Memo.cb_memo_keyword.Text = "(25"
        Memo.bt_mome_text_search.PerformClick()
        Assert.That(Memo.lb_keyword_results.Text, [Is].EqualTo("（該当：1件）"))
    End Sub

    <Test>
    Public Sub FontSizeAndWordWrapApplyToTheText()
        StartWithMemos("予定", "abc")
        Open("予定")
        Memo.ComboBox1.SelectedIndex = 5
        ' Compared with the name a Font for that family resolves to, so font substitution on the
        ' machine does not fail the test.
        Assert.That(Memo.tx_memo_area.Font.Name, [Is].EqualTo(New Font("メイリオ", 12).Name))
        Memo.TrackBar1.Value = 20
        ' Setting Value does not raise Scroll, so OnScroll is called to run the handler that sets
        ' the size.
        Memo.TrackBar1.GetType().GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Memo.TrackBar1, {EventArgs.Empty})
        Assert.That(Memo.tx_memo_area.Font.Size, [Is].EqualTo(20))
        Memo.CheckBox1.Checked = False
        Assert.That(Memo.tx_memo_area.WordWrap, [Is].False)
    End Sub

    <Test>
    Public Sub RenameAndDeleteChangeTheFiles()
        StartWithMemos("買い物", "牛乳", "旅行", "宿の予約")
        Open("買い物")
        ' 既にある名前には変えない
        Rename("旅行")
        ' Renaming to an existing name shows the message and leaves the old file in place.
        Assert.That(Messages, [Is].EqualTo({"旅行は既に存在しています。別の名前に変更してください。"}))
        Assert.That(File.Exists(MemoFile("買い物")), [Is].True)
        Rename("買い物リスト")
        Assert.That(ReadMemo("買い物リスト"), [Is].EqualTo("牛乳"))
        Assert.That(File.Exists(MemoFile("買い物")), [Is].False)

        Open("旅行")
        Memo.削除ToolStripMenuItem.PerformClick()
        Assert.That(Messages.Last(), [Is].EqualTo("旅行を削除します。よろしいですか？"))
        Assert.That(File.Exists(MemoFile("旅行")), [Is].False)
        Assert.That(Memo.lv_index.Items.Cast(Of ListViewItem)().Select(Function(it) it.Text), [Is].EqualTo({"買い物リスト"}))
        ' 選んでいないときの名前の変更は何もしない
        Memo.lv_index.SelectedItems.Clear()
        Memo.名前の変更ToolStripMenuItem.PerformClick()
        ' With nothing selected, rename adds no message; the two messages are the rename refusal
        ' and the delete confirmation.
        Assert.That(Messages.Count, [Is].EqualTo(2))
    End Sub

    ''' <summary>一覧の右クリックメニューの名前の変更で開いた編集欄 (Mono では ListView の ItemControl が持つ) に名前を入れて Enter で確定する</summary>
    Private Sub Rename(ByVal newName As String)
        Memo.名前の変更ToolStripMenuItem.PerformClick()
        ' Reads private fields of Mono's ListView and its ItemControl, so the field names follow
        ' Mono's internals.
        Dim items As Object = GetType(ListView).GetField("item_control", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Memo.lv_index)
        Dim box As TextBox = CType(items.GetType().GetField("edit_text_box", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(items), TextBox)
        box.Text = newName
        ' Enter in the edit box commits the new name, and the file is then renamed on disk.
        box.GetType().GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)})
    End Sub

    <Test>
    Public Sub TextContextMenuCutsPastesAndSaves()
        StartWithMemos("予定", "abc def")
        Open("予定")
        Dim menu As ContextMenuStrip = Memo.memoRightTextClick
        menu.Show(Memo.tx_memo_area, New Point(5, 5))
        Assert.That(menu.Items(caldelix.elementData.CUT).Enabled, [Is].False)
        Assert.That(menu.Items(caldelix.elementData.SELECT_ALL).Enabled, [Is].True)
        ' With no selection Cut is disabled, and Save is disabled while the text matches the saved
        ' file.
        Assert.That(menu.Items(caldelix.elementData.SAVE).Enabled, [Is].False)
        menu.Close()

        ' Selecting the four characters "abc " means Cut leaves "def".
        Memo.tx_memo_area.Select(0, 4)
        menu.Show(Memo.tx_memo_area, New Point(5, 5))
        Assert.That(menu.Items(caldelix.elementData.CUT).Enabled, [Is].True)
        menu.Items(caldelix.elementData.CUT).PerformClick()
        Assert.That(Memo.tx_memo_area.Text, [Is].EqualTo("def"))
        ' With the caret at the end of "def", Paste gives "defabc ".
        Memo.tx_memo_area.Select(3, 0)
        menu.Show(Memo.tx_memo_area, New Point(5, 5))
        Assert.That(menu.Items(caldelix.elementData.PASTE).Enabled, [Is].True)
        menu.Items(caldelix.elementData.PASTE).PerformClick()
        ' Mono の RichTextBox は貼り付けの後に改行を足す
        Assert.That(Memo.tx_memo_area.Text, Does.StartWith("defabc "))

        menu.Show(Memo.tx_memo_area, New Point(5, 5))
        Assert.That(menu.Items(caldelix.elementData.SAVE).Enabled, [Is].True)
        Assert.That(menu.Items(caldelix.elementData.CANCEL).Enabled, [Is].True)
        menu.Items(caldelix.elementData.SAVE).PerformClick()
        ' Save writes the current text exactly, including anything the paste appended.
        Assert.That(ReadMemo("予定"), [Is].EqualTo(Memo.tx_memo_area.Text))
        Assert.That(Memo.bt_save_memo.Enabled, [Is].False)
    End Sub
End Class
