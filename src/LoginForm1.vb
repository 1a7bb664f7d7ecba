Public Class LoginForm1
    Inherits System.Windows.Forms.Form

End Class
