Public Class cdn_splash_screen
    Inherits System.Windows.Forms.Form
    Friend WithEvents ProgressBar1 As New System.Windows.Forms.ProgressBar
End Class
