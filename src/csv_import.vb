''' <summary>
''' csvデータのインポート：データのcsv出力と同じ形式 (Shift_JIS、見出し行 入力日,費目,内訳,口座名称,収支,備考) の
''' 行を収支に追加する。区分は費目から決め (入力タブと同じく、支出・収入以外は口座間移動)、金額は符号付きのまま入れる。
''' 日付か金額が読めない行は取り込まず、行番号と内容を知らせる。
''' </summary>
Public Class csv_import

    'ファイル選択
    Private Sub bt_select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_select.Click
        ' Only fills the path box; the file is read when the import button is pressed.
        Dim dlg As New System.Windows.Forms.OpenFileDialog()
        dlg.Title = "csvデータのインポート"
        dlg.Filter = "csvファイル|*.csv|すべてのファイル|*.*"
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tx_file_path.Text = dlg.FileName
        End If
        dlg.Dispose()
    End Sub

    'インポート
    Private Sub bt_import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_import.Click
        Try
            Dim rows As New List(Of Object())
            Dim bad_rows As String = ""
            ' All rows are parsed and checked before any INSERT, so an exception while reading
            ' leaves the table unchanged.
            Using tfp As New Microsoft.VisualBasic.FileIO.TextFieldParser(tx_file_path.Text, System.Text.Encoding.GetEncoding("Shift_JIS"))
                tfp.TextFieldType = FileIO.FieldType.Delimited
                tfp.SetDelimiters(",")
                'データのcsv出力はカンマや " を含む項目を引用符で囲んで書く
                tfp.HasFieldsEnclosedInQuotes = True
                '見出し行を読み飛ばす
                tfp.ReadLine()
                While Not tfp.EndOfData
                    Dim line_no As Long = tfp.LineNumber
                    Dim fields() As String = tfp.ReadFields()
                    Dim d As Date
                    Dim money As Long
                    ' OrElse stops at the first failure, so fields(0) and fields(4) are read only
                    ' when there are at least six fields. Long.TryParse rejects "1,200" and
                    ' "1200.5", so such rows are reported.
                    If fields.Length < 6 OrElse Not Date.TryParse(fields(0), d) OrElse Not Long.TryParse(fields(4), money) Then
                        bad_rows = bad_rows & vbCrLf & line_no & "行目：" & String.Join(",", fields)
                        Continue While
                    End If

                    '区分は費目から決める
                    Dim category_div As String = "口座間移動"
                    ' The loop does not stop at the first match, so a repeated name takes the last
                    ' match, and an unknown name stays 口座間移動.
                    For Each c As cdn_category In mainForm.category_list
                        If c.category_name = fields(1) Then
                            category_div = c.category_division
                        End If
                    Next
                    ' The values follow the INSERT column order. Fields from index 5 on are
                    ' rejoined with commas, so a seven-field row gives fields(5) & "," & fields(6)
                    ' as the remark.
                    rows.Add(New Object() {d, money, fields(3), fields(1), fields(2), String.Join(",", fields, 5, fields.Length - 5), category_div})
                End While
            End Using

            For Each r As Object() In rows
                ' Each row is its own INSERT, so a failure partway keeps the rows already inserted
                ' and skips the count message.
                mainForm.cdc.exec_param_sql("INSERT INTO 収支(input_date,in_out_money,account_name,category_name,detail_name,comment_area,category_division) VALUES(?,?,?,?,?,?,?)", r)
            Next

            If bad_rows = "" Then
                MsgBox(rows.Count & "件のデータをインポートしました。")
            Else
                MsgBox(rows.Count & "件のデータをインポートしました。" & vbCrLf & "次の行は日付か金額が読めないため取り込みませんでした。" & bad_rows)
            End If
            ' Setting DialogResult closes the modal dialog and reports OK, even when no rows were
            ' imported.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox("csvデータのインポート時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    '閉じる
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
