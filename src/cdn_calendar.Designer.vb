Namespace cdn_calendar
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class cdn_calendar
        Inherits System.Windows.Forms.UserControl

        'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Windows フォーム デザイナーで必要です。
        Private components As System.ComponentModel.IContainer

        'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
        'Windows フォーム デザイナーを使用して変更できます。  
        'コード エディターを使って変更しないでください。
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Me.pl_title = New System.Windows.Forms.Panel()
            Me.lb_title = New System.Windows.Forms.Label()
            Me.lb_prev = New System.Windows.Forms.Label()
            Me.lb_next = New System.Windows.Forms.Label()
            Me.dg_calendar = New System.Windows.Forms.DataGridView()
            Me.lb_today = New System.Windows.Forms.Label()
            Me.pl_title.SuspendLayout()
            CType(Me.dg_calendar, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'pl_title
            '
            Me.pl_title.Controls.Add(Me.lb_title)
            Me.pl_title.Controls.Add(Me.lb_prev)
            Me.pl_title.Controls.Add(Me.lb_next)
            Me.pl_title.Dock = System.Windows.Forms.DockStyle.Top
            Me.pl_title.Location = New System.Drawing.Point(0, 0)
            Me.pl_title.Name = "pl_title"
            Me.pl_title.Size = New System.Drawing.Size(150, 18)
            Me.pl_title.TabIndex = 0
            '
            'lb_title
            '
            Me.lb_title.Dock = System.Windows.Forms.DockStyle.Fill
            Me.lb_title.Location = New System.Drawing.Point(20, 0)
            Me.lb_title.Name = "lb_title"
            Me.lb_title.Size = New System.Drawing.Size(110, 18)
            Me.lb_title.TabIndex = 0
            Me.lb_title.Text = "yyyy年M月"
            Me.lb_title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lb_prev
            '
            Me.lb_prev.BackColor = System.Drawing.Color.WhiteSmoke
            Me.lb_prev.Cursor = System.Windows.Forms.Cursors.Hand
            Me.lb_prev.Dock = System.Windows.Forms.DockStyle.Left
            Me.lb_prev.Location = New System.Drawing.Point(0, 0)
            Me.lb_prev.Name = "lb_prev"
            Me.lb_prev.Size = New System.Drawing.Size(20, 18)
            Me.lb_prev.TabIndex = 1
            Me.lb_prev.Text = "<"
            Me.lb_prev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lb_next
            '
            Me.lb_next.BackColor = System.Drawing.Color.WhiteSmoke
            Me.lb_next.Cursor = System.Windows.Forms.Cursors.Hand
            Me.lb_next.Dock = System.Windows.Forms.DockStyle.Right
            Me.lb_next.Location = New System.Drawing.Point(130, 0)
            Me.lb_next.Name = "lb_next"
            Me.lb_next.Size = New System.Drawing.Size(20, 18)
            Me.lb_next.TabIndex = 2
            Me.lb_next.Text = ">"
            Me.lb_next.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'dg_calendar
            '
            Me.dg_calendar.AllowUserToAddRows = False
            Me.dg_calendar.AllowUserToDeleteRows = False
            Me.dg_calendar.AllowUserToResizeColumns = False
            Me.dg_calendar.AllowUserToResizeRows = False
            Me.dg_calendar.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.dg_calendar.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.dg_calendar.ColumnHeadersHeight = 19
            Me.dg_calendar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
            DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
            DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
            Me.dg_calendar.DefaultCellStyle = DataGridViewCellStyle1
            Me.dg_calendar.Dock = System.Windows.Forms.DockStyle.Fill
            Me.dg_calendar.Location = New System.Drawing.Point(0, 18)
            Me.dg_calendar.Name = "dg_calendar"
            Me.dg_calendar.ReadOnly = True
            Me.dg_calendar.RowHeadersVisible = False
            Me.dg_calendar.RowTemplate.Height = 22
            Me.dg_calendar.ScrollBars = System.Windows.Forms.ScrollBars.None
            Me.dg_calendar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
            Me.dg_calendar.Size = New System.Drawing.Size(150, 151)
            Me.dg_calendar.TabIndex = 1
            Me.dg_calendar.TabStop = False
            '
            'lb_today
            '
            Me.lb_today.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.lb_today.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lb_today.Location = New System.Drawing.Point(0, 169)
            Me.lb_today.Name = "lb_today"
            Me.lb_today.Size = New System.Drawing.Size(150, 18)
            Me.lb_today.TabIndex = 2
            Me.lb_today.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'cdn_calendar
            '
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            Me.Controls.Add(Me.dg_calendar)
            Me.Controls.Add(Me.lb_today)
            Me.Controls.Add(Me.pl_title)
            Me.Name = "cdn_calendar"
            Me.Size = New System.Drawing.Size(150, 187)
            Me.pl_title.ResumeLayout(False)
            CType(Me.dg_calendar, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents pl_title As System.Windows.Forms.Panel
        Friend WithEvents lb_title As System.Windows.Forms.Label
        Friend WithEvents lb_prev As System.Windows.Forms.Label
        Friend WithEvents lb_next As System.Windows.Forms.Label
        Friend WithEvents dg_calendar As System.Windows.Forms.DataGridView
        Friend WithEvents lb_today As System.Windows.Forms.Label
    End Class
End Namespace
