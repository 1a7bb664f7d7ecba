Public Class bug_report
    Inherits System.Windows.Forms.Form

End Class
