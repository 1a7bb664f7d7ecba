<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class summary_info
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lb_in = New System.Windows.Forms.Label()
        Me.lb_in_future = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lb_out = New System.Windows.Forms.Label()
        Me.lb_out_future = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lb_inout = New System.Windows.Forms.Label()
        Me.lb_inout_future = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lb_yosan = New System.Windows.Forms.Label()
        Me.lb_yosan_future = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lb_total = New System.Windows.Forms.Label()
        Me.lb_total_future = New System.Windows.Forms.Label()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(260, 25)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "今月の収支と資産の概要です"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "今月の収入計"
        '
        'lb_in
        '
        Me.lb_in.ForeColor = System.Drawing.Color.Green
        Me.lb_in.Location = New System.Drawing.Point(110, 40)
        Me.lb_in.Name = "lb_in"
        Me.lb_in.Size = New System.Drawing.Size(120, 13)
        Me.lb_in.TabIndex = 1
        Me.lb_in.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_in_future
        '
        Me.lb_in_future.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_in_future.ForeColor = System.Drawing.Color.Gray
        Me.lb_in_future.Location = New System.Drawing.Point(110, 54)
        Me.lb_in_future.Name = "lb_in_future"
        Me.lb_in_future.Size = New System.Drawing.Size(120, 12)
        Me.lb_in_future.TabIndex = 2
        Me.lb_in_future.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "今月の支出計"
        '
        'lb_out
        '
        Me.lb_out.ForeColor = System.Drawing.Color.Red
        Me.lb_out.Location = New System.Drawing.Point(110, 76)
        Me.lb_out.Name = "lb_out"
        Me.lb_out.Size = New System.Drawing.Size(120, 13)
        Me.lb_out.TabIndex = 4
        Me.lb_out.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_out_future
        '
        Me.lb_out_future.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_out_future.ForeColor = System.Drawing.Color.Gray
        Me.lb_out_future.Location = New System.Drawing.Point(110, 90)
        Me.lb_out_future.Name = "lb_out_future"
        Me.lb_out_future.Size = New System.Drawing.Size(120, 12)
        Me.lb_out_future.TabIndex = 5
        Me.lb_out_future.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "今月の収支計"
        '
        'lb_inout
        '
        Me.lb_inout.Location = New System.Drawing.Point(110, 112)
        Me.lb_inout.Name = "lb_inout"
        Me.lb_inout.Size = New System.Drawing.Size(120, 13)
        Me.lb_inout.TabIndex = 7
        Me.lb_inout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_inout_future
        '
        Me.lb_inout_future.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_inout_future.ForeColor = System.Drawing.Color.Gray
        Me.lb_inout_future.Location = New System.Drawing.Point(110, 126)
        Me.lb_inout_future.Name = "lb_inout_future"
        Me.lb_inout_future.Size = New System.Drawing.Size(120, 12)
        Me.lb_inout_future.TabIndex = 8
        Me.lb_inout_future.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "今月の予算残"
        '
        'lb_yosan
        '
        Me.lb_yosan.Location = New System.Drawing.Point(110, 148)
        Me.lb_yosan.Name = "lb_yosan"
        Me.lb_yosan.Size = New System.Drawing.Size(120, 13)
        Me.lb_yosan.TabIndex = 10
        Me.lb_yosan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_yosan_future
        '
        Me.lb_yosan_future.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_yosan_future.ForeColor = System.Drawing.Color.Gray
        Me.lb_yosan_future.Location = New System.Drawing.Point(110, 162)
        Me.lb_yosan_future.Name = "lb_yosan_future"
        Me.lb_yosan_future.Size = New System.Drawing.Size(120, 12)
        Me.lb_yosan_future.TabIndex = 11
        Me.lb_yosan_future.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "総資産額"
        '
        'lb_total
        '
        Me.lb_total.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_total.Location = New System.Drawing.Point(110, 184)
        Me.lb_total.Name = "lb_total"
        Me.lb_total.Size = New System.Drawing.Size(120, 13)
        Me.lb_total.TabIndex = 13
        Me.lb_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_total_future
        '
        Me.lb_total_future.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_total_future.ForeColor = System.Drawing.Color.Gray
        Me.lb_total_future.Location = New System.Drawing.Point(110, 198)
        Me.lb_total_future.Name = "lb_total_future"
        Me.lb_total_future.Size = New System.Drawing.Size(120, 12)
        Me.lb_total_future.TabIndex = 14
        Me.lb_total_future.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bt_close
        '
        Me.bt_close.BackColor = System.Drawing.Color.Transparent
        Me.bt_close.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bt_close.FlatAppearance.BorderSize = 0
        Me.bt_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_close.Location = New System.Drawing.Point(90, 228)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(80, 25)
        Me.bt_close.TabIndex = 15
        Me.bt_close.Text = "閉じる"
        Me.bt_close.UseVisualStyleBackColor = False
        '
        'summary_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.bt_close
        Me.ClientSize = New System.Drawing.Size(260, 268)
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lb_total)
        Me.Controls.Add(Me.lb_total_future)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lb_yosan)
        Me.Controls.Add(Me.lb_yosan_future)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lb_inout)
        Me.Controls.Add(Me.lb_inout_future)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lb_out)
        Me.Controls.Add(Me.lb_out_future)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lb_in)
        Me.Controls.Add(Me.lb_in_future)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "summary_info"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "概要の詳細"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lb_in As System.Windows.Forms.Label
    Friend WithEvents lb_in_future As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lb_out As System.Windows.Forms.Label
    Friend WithEvents lb_out_future As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lb_inout As System.Windows.Forms.Label
    Friend WithEvents lb_inout_future As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lb_yosan As System.Windows.Forms.Label
    Friend WithEvents lb_yosan_future As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lb_total As System.Windows.Forms.Label
    Friend WithEvents lb_total_future As System.Windows.Forms.Label
    Friend WithEvents bt_close As System.Windows.Forms.Button
End Class
