<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class set_month_start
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
        Me.nu_start_month = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.bt_update = New System.Windows.Forms.Button()
        Me.bt_cancel = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.nu_start_month, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Size = New System.Drawing.Size(276, 25)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(233, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "家計簿の1か月が始まる日(1～28日)を設定します"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "月初めの日"
        '
        'nu_start_month
        '
        Me.nu_start_month.Location = New System.Drawing.Point(151, 53)
        Me.nu_start_month.Maximum = New Decimal(New Integer() {28, 0, 0, 0})
        Me.nu_start_month.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nu_start_month.Name = "nu_start_month"
        Me.nu_start_month.Size = New System.Drawing.Size(60, 19)
        Me.nu_start_month.TabIndex = 0
        Me.nu_start_month.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(217, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "日"
        '
        'bt_update
        '
        Me.bt_update.BackColor = System.Drawing.Color.Transparent
        Me.bt_update.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_update.FlatAppearance.BorderSize = 0
        Me.bt_update.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_update.Location = New System.Drawing.Point(54, 98)
        Me.bt_update.Name = "bt_update"
        Me.bt_update.Size = New System.Drawing.Size(80, 25)
        Me.bt_update.TabIndex = 1
        Me.bt_update.Text = "変更"
        Me.bt_update.UseVisualStyleBackColor = False
        '
        'bt_cancel
        '
        Me.bt_cancel.BackColor = System.Drawing.Color.Transparent
        Me.bt_cancel.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bt_cancel.FlatAppearance.BorderSize = 0
        Me.bt_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_cancel.Location = New System.Drawing.Point(151, 98)
        Me.bt_cancel.Name = "bt_cancel"
        Me.bt_cancel.Size = New System.Drawing.Size(80, 25)
        Me.bt_cancel.TabIndex = 2
        Me.bt_cancel.Text = "キャンセル"
        Me.bt_cancel.UseVisualStyleBackColor = False
        '
        'set_month_start
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.bt_cancel
        Me.ClientSize = New System.Drawing.Size(276, 142)
        Me.Controls.Add(Me.bt_cancel)
        Me.Controls.Add(Me.bt_update)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nu_start_month)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "set_month_start"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "月初めの設定"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nu_start_month, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nu_start_month As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents bt_update As System.Windows.Forms.Button
    Friend WithEvents bt_cancel As System.Windows.Forms.Button
End Class
