Public Class category_detail_edit
    Inherits System.Windows.Forms.Form

End Class
