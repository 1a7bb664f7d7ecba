' Microsoft.Reporting.WinForms (ReportViewer) の代わり。
' 本物の帳票描画部品(Microsoft Report Viewer)は手に入らないので、呼ばれるメンバーだけを持つ簡単な代替。
' .rdlc の帳票は描かず、LocalReport.DataSources の最初のデータソースの値(抽出結果の表)を
' 読み取り専用の表でそのまま見せる。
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
        ''' <summary>
        ''' These Show flags are only stored; in the real ReportViewer they hide or show toolbar
        ''' buttons, prompt areas and the context menu, but here they change nothing.
        ''' </summary>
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
        ''' <summary>
        ''' ZoomMode is stored but ignored, and the grid always fills the control.
        ''' </summary>
        Public Property ZoomMode As ZoomMode

        '帳票の代わりにデータソースを見せる表
        Friend ReadOnly Grid As New System.Windows.Forms.DataGridView With {
            .Dock = System.Windows.Forms.DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill,
            .BindingContext = New System.Windows.Forms.BindingContext()}

        Public Sub New()
            Controls.Add(Grid)
        End Sub

        '最初のデータソースの値を表に表示し直す
        Public Sub RefreshReport()
            Grid.DataSource = LocalReport.DataSources(0).Value
        End Sub

        ' Mono は非表示のコントロールをアンカーで親の大きさに追従させないので、
        ' 非表示の間は親との右・下の間隔を自分で保つ(表示中は Mono が保つ)。
        ' 自分の位置・大きさが他から変えられた時(親の拡大縮小)は間隔を測り直すだけにする
        Private shown As Boolean = True
        Private distRight As Integer = -1
        Private distBottom As Integer
        Private lastBounds As System.Drawing.Rectangle

        Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
            If Not value And Parent IsNot Nothing Then
                keepDistance()
            End If
            shown = value
            MyBase.SetVisibleCore(value)
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As System.EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then
                AddHandler Parent.Layout, AddressOf Parent_Layout
            End If
        End Sub

        Private Sub Parent_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs)
            If shown Then
                Exit Sub
            End If
            If distRight >= 0 And Bounds = lastBounds Then
                SetBounds(Left, Top, Parent.ClientSize.Width - distRight - Left, Parent.ClientSize.Height - distBottom - Top)
            End If
            keepDistance()
        End Sub

        Private Sub keepDistance()
            distRight = Parent.ClientSize.Width - Right
            distBottom = Parent.ClientSize.Height - Bottom
            lastBounds = Bounds
        End Sub
    End Class
End Namespace
