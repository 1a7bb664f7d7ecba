' Declares the parts of a Windows Forms user control: text boxes, three radio buttons, labels, a
' report viewer, a data grid, an image list, and a tree grid with one tree column and thirteen
' text columns. It also holds private state for a year, two month strings and an SQL string. The
' constructor builds the base control and then calls InitializeComponent. Dispose frees the
' components container only on explicit disposal and then always passes on to the base control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class YosanControl
    Inherits System.Windows.Forms.UserControl

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses, and Friend makes
    ''' the controls reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents tb_yosan As System.Windows.Forms.TextBox
    Friend WithEvents rb_yosan_hikaku As System.Windows.Forms.RadioButton
    Friend WithEvents rb_yosan_set As System.Windows.Forms.RadioButton
    Friend WithEvents yosanYearGraph As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents dgYosanA As System.Windows.Forms.DataGridView
    Friend WithEvents rb_yosan_index As System.Windows.Forms.RadioButton
    Friend WithEvents lb_yosan_index As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tx_yosan_comment As System.Windows.Forms.TextBox
    Friend WithEvents TreeGridView1 As AdvancedDataGridView.TreeGridView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents カテゴリ As AdvancedDataGridView.TreeGridColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private thisYearYosan As Integer  '今年度を格納
    Private thisMonthYosan As String
    Private sqlStr As String
    Private thisMonthEnd As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base UserControl is constructed first, so InitializeComponent runs on a control that
        ' already exists.
        MyBase.New()
        InitializeComponent()
    End Sub

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, where managed objects must not
        ' be touched. Components may be Nothing if no container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whether or not disposing is True, so the base control always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
