''' <summary>
''' ホームタブの概要の詳細(表示する値はホームタブが設定する)
''' </summary>
Public Class summary_info

End Class
