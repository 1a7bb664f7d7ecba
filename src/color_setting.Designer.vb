<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class color_setting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.dg_color = New System.Windows.Forms.DataGridView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cb_color = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bt_cancel = New System.Windows.Forms.Button()
        CType(Me.dg_color, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg_color
        '
        Me.dg_color.AllowUserToAddRows = False
        Me.dg_color.AllowUserToDeleteRows = False
        Me.dg_color.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_color.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_color.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_color.Location = New System.Drawing.Point(12, 81)
        Me.dg_color.Name = "dg_color"
        Me.dg_color.RowHeadersVisible = False
        Me.dg_color.RowTemplate.Height = 21
        Me.dg_color.Size = New System.Drawing.Size(613, 325)
        Me.dg_color.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(181, 36)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 12)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "配色を選択"
        '
        'cb_color
        '
        Me.cb_color.FormattingEnabled = True
        Me.cb_color.Location = New System.Drawing.Point(249, 33)
        Me.cb_color.Name = "cb_color"
        Me.cb_color.Size = New System.Drawing.Size(150, 20)
        Me.cb_color.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Location = New System.Drawing.Point(12, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 12)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "配色プレビュー"
        '
        'bt_cancel
        '
        Me.bt_cancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_cancel.BackgroundImage = Global.caldelix.My.Resources.Resources.bt_st
        Me.bt_cancel.FlatAppearance.BorderSize = 0
        Me.bt_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_cancel.Location = New System.Drawing.Point(259, 436)
        Me.bt_cancel.Name = "bt_cancel"
        Me.bt_cancel.Size = New System.Drawing.Size(116, 25)
        Me.bt_cancel.TabIndex = 16
        Me.bt_cancel.Text = "閉じる"
        Me.bt_cancel.UseVisualStyleBackColor = False
        '
        'color_setting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(637, 486)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bt_cancel)
        Me.Controls.Add(Me.cb_color)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.dg_color)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "color_setting"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "表の配色を設定"
        CType(Me.dg_color, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents dg_color As System.Windows.Forms.DataGridView
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cb_color As System.Windows.Forms.ComboBox
    Friend WithEvents bt_cancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
