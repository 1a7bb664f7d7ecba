Public Class cdn_print
    Inherits System.Windows.Forms.Form
    Friend WithEvents ReportViewer1 As New Microsoft.Reporting.WinForms.ReportViewer
End Class
