''' <summary>
''' Edits the day each month starts. Loading reads start_month of row id 1 in ユーザ設定 into
''' nu_start_month, and bt_update writes it back as an integer and closes the form. On any exception
''' it shows the message and stays open.
''' </summary>
Public Class set_month_start

    '月初め設定用フォーム読み込み
    Private Sub set_month_start_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nu_start_month.Value = Convert.ToDecimal(mainForm.cdc.get_value("SELECT start_month FROM ユーザ設定 WHERE id = 1"))
    End Sub

    'データベースへの更新処理
    Private Sub bt_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_update.Click
        Try
            '開始日は1～28日(月末日の無い月が無いように)
            mainForm.cdc.exec_param_sql("UPDATE ユーザ設定 SET start_month = ? WHERE id = 1", Decimal.ToInt32(nu_start_month.Value))
            MsgBox("月初めの日を変更しました")
            Me.Close()
        Catch ex As Exception
            MsgBox("月初めの設定時にエラーが発生しました" & vbCrLf & "エラー内容：" & ex.Message)
        End Try
    End Sub
End Class
