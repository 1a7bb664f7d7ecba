''' <summary>
''' バグレポート：入力した内容をプログラムのバージョンと共に製作者のサイト (My.Settings.bug_report_url) へ送る
''' </summary>
Public Class bug_report

    '送信
    Private Sub bt_send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_send.Click
        ' An empty report returns before any network call is made.
        If tx_report.Text = "" Then
            MsgBox("レポートの内容を入力してください。")
            Return
        End If
        Try
            Dim values As New System.Collections.Specialized.NameValueCollection()
            values.Add("version", My.Application.Info.Version.ToString())
            values.Add("report", tx_report.Text)
            Using wc As New System.Net.WebClient()
                ' UploadValues sends the two fields form-encoded with POST to the configured URL,
                ' and throws on network or HTTP errors, which are handled below.
                wc.UploadValues(My.Settings.bug_report_url, values)
            End Using
            MsgBox("バグレポートを送信しました。ご協力ありがとうございます。")
            ' The form closes only on success; on failure the text stays for another try.
            Me.Close()
        Catch ex As Exception
            MsgBox("バグレポートの送信時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub

    'キャンセル
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
