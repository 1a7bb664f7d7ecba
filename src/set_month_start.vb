Public Class set_month_start
    Inherits System.Windows.Forms.Form

End Class
