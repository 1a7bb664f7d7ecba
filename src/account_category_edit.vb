Public Class account_category_edit
    Inherits System.Windows.Forms.Form

End Class
