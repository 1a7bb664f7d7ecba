Public Class first_step
    Inherits System.Windows.Forms.Form

End Class
