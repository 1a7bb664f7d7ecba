''' <summary>
''' 最新バージョンのチェック結果。check_new_version が lb_message とボタンを設定して表示する。
''' 新しいバージョンがある時は Button1 (はい) で取得先を開き、最新の時は Button2 を隠し Button1 (OK) で閉じる。
''' </summary>
Public Class cdn_version_check

    'はい (最新の時は OK)
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Button2 が見えているのは新しいバージョンを案内している時だけ
        If Button2.Visible Then
            Try
                Process.Start(My.Settings.download_url)
            Catch ex As Exception
                MsgBox("最新バージョンの取得時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
            End Try
        End If
        Me.Close()
    End Sub

    'いいえ
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
