Imports System.Xml

Public Class FileMenuTests

    ' 収入・支出・口座間移動 (二行) の入力を数日前の日付で (CSV 出力の形、備考の " だけは囲まずに)
    Private ReadOnly day As String = Today.AddDays(-2).ToString("yyyy/MM/dd")
    ''' <summary>
    ''' Each line is date, category, detail, account, amount, comment. The hour has no leading zero
    ''' (0:00:00, 9:30:00) because exported CSV lines are compared against these strings exactly.
    ''' The last two lines form one transfer that nets to zero.
    ''' </summary>
    Private ReadOnly Entries As String() = {
        day & " 12:00:00,01 食費,昼食,財布,-800,""カフェ"" ラテ",
        day & " 0:00:00,02 給料,本給,銀行,200000,",
        day & " 9:30:00,99 口座間移動,銀行から財布へ,銀行,-5000,おろす",
        day & " 9:30:00,99 口座間移動,銀行から財布へ,財布,5000,おろす"}
    ''' <summary>
    ''' Parallel to Entries by index: Divisions(i) is the category_division stored with Entries(i).
    ''' </summary>
    Private ReadOnly Divisions As String() = {"支出", "収入", "口座間移動", "口座間移動"}

    ''' <summary>
    ''' 新しいデータフォルダに起動に要るデータを入れる：ユーザ設定 (id 1、パスワード無し、月初め 1 日)、口座 2 つ、費目 2 つ、内訳 2 つ
    ''' </summary>
    Private Sub NewUserData()
        ' The fresh folder and empty database come first, so the rows below are the only settings,
        ' accounts, categories and details present.
        NewDataFolder()
        Main.cdc.exec_param_sql("INSERT INTO ユーザ設定(id,user_name,use_password,pass_word,first_cache,start_month,forgot_password) VALUES(1,?,?,'',0,1,'')", "テスト", False)
        Main.cdc.exec_param_sql("INSERT INTO 口座(account_name,account_category,initial_money) VALUES(?,?,?)", "財布", "現金", 10000)
        Main.cdc.exec_param_sql("INSERT INTO 口座(account_name,account_category,initial_money) VALUES(?,?,?)", "銀行", "普通預金", 0)
        Main.cdc.exec_param_sql("INSERT INTO 費目設定テーブル(category_name,category_division) VALUES(?,?)", "01 食費", "支出")
        Main.cdc.exec_param_sql("INSERT INTO 費目設定テーブル(category_name,category_division) VALUES(?,?)", "02 給料", "収入")
        Main.cdc.exec_param_sql("INSERT INTO 内訳設定テーブル(detail_name,category_slave) VALUES(?,?)", "昼食", "01 食費")
        Main.cdc.exec_param_sql("INSERT INTO 内訳設定テーブル(detail_name,category_slave) VALUES(?,?)", "本給", "02 給料")
    End Sub

    ''' <summary>
    ''' The entries must be in the database before StartMain, because the main window reads them
    ''' when it loads.
    ''' </summary>
    Private Sub StartWithEntries()
        NewUserData()
        For i As Integer = 0 To Entries.Length - 1
            ' A plain comma split works only because no comment in Entries contains a comma; the
            ' quotes in the first comment are stored literally. Fields map as f(0) date, f(1)
            ' category, f(2) detail, f(3) account, f(4) amount, f(5) comment.
            Dim f As String() = Entries(i).Split(","c)
            Main.cdc.exec_param_sql("INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) VALUES(?,?,?,?,?,?,?)",
                                    CDate(f(0)), CDec(f(4)), f(3), f(1), f(2), f(5), Divisions(i))
        Next
        StartMain()
    End Sub

    ''' <summary>収支の全行を CSV 出力と同じ形に区分を付けて (並びは id 順)</summary>
    Private Function EntryRows() As List(Of String)
        Dim rows As New List(Of String)
        ' Columns follow the CSV column order with category_division appended. ORDER BY id keeps
        ' insertion order, so lists taken before export and after import compare element by
        ' element.
        For Each r As DataRow In Main.cdc.fill_dataset("SELECT input_date,category_name,detail_name,account_name,in_out_money,comment_area,category_division FROM 収支 ORDER BY id").Tables(0).Rows
            rows.Add(String.Join(",", r.ItemArray.Select(Function(v) v.ToString())))
        Next
        Return rows
    End Function

    ''' <summary>次に開く保存ダイアログ (Mono では FileDialog のフォーム) にファイル名を入れて保存を押す</summary>
    Private Sub AnswerSaveDialog(ByVal target As String)
        ' The answer is only queued, so it must be registered before the menu click. The harness
        ' timer runs it while the modal dialog is open. Any Form type matches, so it answers
        ' whichever modal form opens next.
        OnDialog(Of Form)(Sub(f)
                              ' The editable (DropDown style) combo box is the file-name field,
                              ' and the AcceptButton is the save button.
                              f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = target
                              CType(f.AcceptButton, Button).PerformClick()
                          End Sub)
    End Sub

    ''' <summary>csvデータのインポートでファイルを取り込む (結果の知らせはダイアログの中で出る)</summary>
    Private Sub Import(ByVal csv As String)
        ' Queued before the menu click for the same reason as the save dialog: the import dialog
        ' is modal.
        StartupTests.OnDialogLater(Of caldelix.csv_import)(Sub(f)
                                                               f.tx_file_path.Text = csv
                                                               f.bt_import.PerformClick()
                                                               ' 取り込めなかったときダイアログは開いたまま残るので閉じる
                                                               If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                                           End Sub)
        ' PerformClick returns only after the dialog has closed, so callers can check Messages and
        ' the data straight after.
        Main.CsvデータのインポートToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' The GUID prefix keeps runs from sharing a file, and the name stays last so the extension is
    ''' kept, e.g. "&lt;guid&gt;-account.csv".
    ''' </summary>
    Private Function TempFile(ByVal name As String) As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & "-" & name)
    End Function

    <TearDown>
    Public Sub TearDown()
        ' CloseMain also rethrows an exception kept from a failing dialog answer, so such a
        ' failure fails the test here.
        CloseMain()
    End Sub

    <Test>
    Public Sub BackupCopiesTheDataFile()
        StartWithEntries()
        Dim target As String = TempFile("account.mdb")
        AnswerSaveDialog(target)
        Main.データのバックアップToolStripMenuItem2.PerformClick()
        ' The backup must equal account.mdb under Main.pathStr byte for byte.
        Assert.That(File.ReadAllBytes(target), [Is].EqualTo(File.ReadAllBytes(Path.Combine(Main.pathStr, "account.mdb"))))
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub CsvExportWritesEveryEntryInShiftJis()
        StartWithEntries()
        Dim target As String = TempFile("account.csv")
        AnswerSaveDialog(target)
        ' カンマや " を含む項目は引用符で囲み、中の " は二つにする
        Main.cdc.exec_param_sql("UPDATE 収支 SET comment_area = ? WHERE category_division = ?", "ケーキ,コーヒー", "収入")
        Main.データのcsv出力ToolStripMenuItem.PerformClick()
        Dim lines As String() = File.ReadAllLines(target, Text.Encoding.GetEncoding("Shift_JIS"))
        ' Expected lines are the header and then the entries in insertion order, without the
        ' division column. The first comment comes out quoted with its inner quotes doubled, the
        ' income row's empty last field becomes the quoted "ケーキ,コーヒー", and the transfer rows are
        ' unchanged.
        Assert.That(lines, [Is].EqualTo({"入力日,費目,内訳,口座名称,収支,備考", Entries(0).Replace("""カフェ"" ラテ", """""""カフェ"""" ラテ"""), Entries(1) & """ケーキ,コーヒー""", Entries(2), Entries(3)}))
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub XmlExportWritesEveryEntry()
        StartWithEntries()
        Dim target As String = TempFile("account.xml")
        AnswerSaveDialog(target)
        Main.データのxml出力ToolStripMenuItem.PerformClick()
        Dim doc As New XmlDocument()
        doc.Load(target)
        ' One レコード element per entry under the 家計簿データ root.
        Dim records As XmlNodeList = doc.SelectNodes("/家計簿データ/レコード")
        Assert.That(records.Count, [Is].EqualTo(Entries.Length))
        For i As Integer = 0 To Entries.Length - 1
            Dim values As String() = records(i).ChildNodes.Cast(Of XmlNode)().Select(Function(n) n.InnerText).ToArray()
            ' Child elements come in a fixed order, with id after the six CSV fields.
            Assert.That(records(i).ChildNodes.Cast(Of XmlNode)().Select(Function(n) n.Name), [Is].EqualTo({"入力日", "費目", "内訳", "口座名称", "収支", "備考", "id"}))
            ' The first six text values joined by commas must equal the source line, so dates and
            ' amounts are written in the same text form as in the CSV.
            Assert.That(String.Join(",", values.Take(6)), [Is].EqualTo(Entries(i)))
        Next
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub ExportedCsvImportedIntoFreshDataRecreatesTheEntries()
        StartWithEntries()
        ' 引用符で囲んで出力された備考のカンマと " は、取り込みで備考に戻る
        Main.cdc.exec_param_sql("UPDATE 収支 SET comment_area = ? WHERE category_division = ?", "ケーキ,コーヒー", "収入")
        ' Taken before export and including category_division, which the CSV does not carry. The
        ' later equality therefore also checks that the import gives each row the same division.
        Dim exported As List(Of String) = EntryRows()
        Dim csv As String = TempFile("account.csv")
        AnswerSaveDialog(csv)
        Main.データのcsv出力ToolStripMenuItem.PerformClick()
        ' Closing the window lets the next StartMain build a new default instance on the new
        ' folder.
        CloseMain()

        ' NewUserData makes a new working directory, so the import goes into an empty 収支 table.
        NewUserData()
        StartMain()
        Import(csv)
        ' Exactly one message is expected: the summary for four rows, with no rejected lines.
        Assert.That(Messages, [Is].EqualTo({"4件のデータをインポートしました。"}))
        Assert.That(EntryRows(), [Is].EqualTo(exported))
        ' 入力タブの一覧に出る
        Dim shown = Main.InputControl.dgInputIndex.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(5).Value.ToString())
        Assert.That(shown, Does.Contain("""カフェ"" ラテ"))
    End Sub

    <Test>
    Public Sub ImportRefusesRowsWithBadDateOrAmountAndNamesThem()
        NewUserData()
        StartMain()
        Dim csv As String = TempFile("bad.csv")
        File.WriteAllLines(csv, {"入力日,費目,内訳,口座名称,収支,備考", Entries(2), "2026/13/40 12:00:00,01 食費,昼食,財布,-800,月が無い", day & " 12:00:00,01 食費,昼食,財布,八百,金額が字", Entries(1)},
                           Text.Encoding.GetEncoding("Shift_JIS"))
        Import(csv)
        ' Both rejected lines are named in the one summary message, each with its line number and
        ' original text, while the two valid rows are still imported.
        Assert.That(Messages.Count, [Is].EqualTo(1))
        Assert.That(Messages(0), Does.StartWith("2件のデータをインポートしました。"))
        Assert.That(Messages(0), Does.Contain("3行目：2026/13/40 12:00:00,01 食費,昼食,財布,-800,月が無い"))
        Assert.That(Messages(0), Does.Contain("4行目：" & day & " 12:00:00,01 食費,昼食,財布,八百,金額が字"))
        Assert.That(EntryRows().Count, [Is].EqualTo(2))
    End Sub
End Class
