Namespace Global.Microsoft.Reporting.WinForms
    Public Enum ZoomMode
        FullPage
        PageWidth
    End Enum

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class LocalReport
        Public ReadOnly Property DataSources As New System.Collections.ObjectModel.Collection(Of ReportDataSource)
        Public Property ReportEmbeddedResource As String
    End Class

    Public Class ReportViewer
        Inherits System.Windows.Forms.UserControl
        Public ReadOnly Property LocalReport As New LocalReport
        Public Property ShowBackButton As Boolean
        Public Property ShowContextMenu As Boolean
        Public Property ShowCredentialPrompts As Boolean
        Public Property ShowDocumentMapButton As Boolean
        Public Property ShowExportButton As Boolean
        Public Property ShowFindControls As Boolean
        Public Property ShowPageNavigationControls As Boolean
        Public Property ShowParameterPrompts As Boolean
        Public Property ShowPromptAreaButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ShowStopButton As Boolean
        Public Property ZoomMode As ZoomMode
        Public Sub RefreshReport()
        End Sub
    End Class
End Namespace
