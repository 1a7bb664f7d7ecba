Public Class csv_import
    Inherits System.Windows.Forms.Form

End Class
