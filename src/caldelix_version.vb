''' <summary>
''' バージョン情報：プログラム名とアセンブリの4桁のバージョンを表示する
''' </summary>
Public Class caldelix_version

    Private Sub caldelix_version_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Version.ToString() gives all four parts: major.minor.build.revision.
        lb_version.Text = "Version: " & My.Application.Info.Version.ToString()
    End Sub

    '閉じる
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
