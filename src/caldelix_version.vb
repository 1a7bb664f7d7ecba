Public Class caldelix_version
    Inherits System.Windows.Forms.Form

End Class
