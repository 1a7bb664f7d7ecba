Public Class account_add
    Inherits System.Windows.Forms.Form

End Class
