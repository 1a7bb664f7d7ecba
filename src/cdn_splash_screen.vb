''' <summary>
''' 起動中に表示するスプラッシュ画面。ProgressBar1 は mainForm のロード処理が進める
''' </summary>
Public Class cdn_splash_screen

End Class
