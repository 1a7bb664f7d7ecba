Public Class cdn_version_check
    Inherits System.Windows.Forms.Form
    Friend WithEvents lb_message As New System.Windows.Forms.Label
    Friend WithEvents Button1 As New System.Windows.Forms.Button
    Friend WithEvents Button2 As New System.Windows.Forms.Button
End Class
