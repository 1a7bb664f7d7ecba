<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class category_detail_edit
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
        Me.lb_category = New System.Windows.Forms.ListBox()
        Me.tx_category = New System.Windows.Forms.TextBox()
        Me.rb_out = New System.Windows.Forms.RadioButton()
        Me.rb_in = New System.Windows.Forms.RadioButton()
        Me.bt_category_add = New System.Windows.Forms.Button()
        Me.bt_category_rename = New System.Windows.Forms.Button()
        Me.bt_category_delete = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lb_detail = New System.Windows.Forms.ListBox()
        Me.tx_detail = New System.Windows.Forms.TextBox()
        Me.bt_detail_add = New System.Windows.Forms.Button()
        Me.bt_detail_rename = New System.Windows.Forms.Button()
        Me.bt_detail_delete = New System.Windows.Forms.Button()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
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
        Me.Panel1.Size = New System.Drawing.Size(476, 25)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "費目と内訳の編集を行います"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "費目"
        '
        'lb_category
        '
        Me.lb_category.FormattingEnabled = True
        Me.lb_category.Location = New System.Drawing.Point(12, 50)
        Me.lb_category.Name = "lb_category"
        Me.lb_category.Size = New System.Drawing.Size(140, 148)
        Me.lb_category.TabIndex = 2
        '
        'tx_category
        '
        Me.tx_category.Location = New System.Drawing.Point(12, 206)
        Me.tx_category.MaxLength = 20
        Me.tx_category.Name = "tx_category"
        Me.tx_category.Size = New System.Drawing.Size(140, 19)
        Me.tx_category.TabIndex = 3
        '
        'rb_out
        '
        Me.rb_out.AutoSize = True
        Me.rb_out.Checked = True
        Me.rb_out.Location = New System.Drawing.Point(12, 232)
        Me.rb_out.Name = "rb_out"
        Me.rb_out.Size = New System.Drawing.Size(47, 16)
        Me.rb_out.TabIndex = 4
        Me.rb_out.TabStop = True
        Me.rb_out.Text = "支出"
        Me.rb_out.UseVisualStyleBackColor = True
        '
        'rb_in
        '
        Me.rb_in.AutoSize = True
        Me.rb_in.Location = New System.Drawing.Point(70, 232)
        Me.rb_in.Name = "rb_in"
        Me.rb_in.Size = New System.Drawing.Size(47, 16)
        Me.rb_in.TabIndex = 5
        Me.rb_in.TabStop = True
        Me.rb_in.Text = "収入"
        Me.rb_in.UseVisualStyleBackColor = True
        '
        'bt_category_add
        '
        Me.bt_category_add.BackColor = System.Drawing.Color.Transparent
        Me.bt_category_add.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_category_add.FlatAppearance.BorderSize = 0
        Me.bt_category_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_category_add.Location = New System.Drawing.Point(158, 50)
        Me.bt_category_add.Name = "bt_category_add"
        Me.bt_category_add.Size = New System.Drawing.Size(72, 25)
        Me.bt_category_add.TabIndex = 6
        Me.bt_category_add.Text = "追加"
        Me.bt_category_add.UseVisualStyleBackColor = False
        '
        'bt_category_rename
        '
        Me.bt_category_rename.BackColor = System.Drawing.Color.Transparent
        Me.bt_category_rename.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_category_rename.FlatAppearance.BorderSize = 0
        Me.bt_category_rename.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_category_rename.Location = New System.Drawing.Point(158, 82)
        Me.bt_category_rename.Name = "bt_category_rename"
        Me.bt_category_rename.Size = New System.Drawing.Size(72, 25)
        Me.bt_category_rename.TabIndex = 7
        Me.bt_category_rename.Text = "名前の変更"
        Me.bt_category_rename.UseVisualStyleBackColor = False
        '
        'bt_category_delete
        '
        Me.bt_category_delete.BackColor = System.Drawing.Color.Transparent
        Me.bt_category_delete.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_category_delete.FlatAppearance.BorderSize = 0
        Me.bt_category_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_category_delete.Location = New System.Drawing.Point(158, 114)
        Me.bt_category_delete.Name = "bt_category_delete"
        Me.bt_category_delete.Size = New System.Drawing.Size(72, 25)
        Me.bt_category_delete.TabIndex = 8
        Me.bt_category_delete.Text = "削除"
        Me.bt_category_delete.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(246, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "内訳"
        '
        'lb_detail
        '
        Me.lb_detail.FormattingEnabled = True
        Me.lb_detail.Location = New System.Drawing.Point(246, 50)
        Me.lb_detail.Name = "lb_detail"
        Me.lb_detail.Size = New System.Drawing.Size(140, 148)
        Me.lb_detail.TabIndex = 10
        '
        'tx_detail
        '
        Me.tx_detail.Location = New System.Drawing.Point(246, 206)
        Me.tx_detail.MaxLength = 20
        Me.tx_detail.Name = "tx_detail"
        Me.tx_detail.Size = New System.Drawing.Size(140, 19)
        Me.tx_detail.TabIndex = 11
        '
        'bt_detail_add
        '
        Me.bt_detail_add.BackColor = System.Drawing.Color.Transparent
        Me.bt_detail_add.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_detail_add.FlatAppearance.BorderSize = 0
        Me.bt_detail_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_detail_add.Location = New System.Drawing.Point(392, 50)
        Me.bt_detail_add.Name = "bt_detail_add"
        Me.bt_detail_add.Size = New System.Drawing.Size(72, 25)
        Me.bt_detail_add.TabIndex = 12
        Me.bt_detail_add.Text = "追加"
        Me.bt_detail_add.UseVisualStyleBackColor = False
        '
        'bt_detail_rename
        '
        Me.bt_detail_rename.BackColor = System.Drawing.Color.Transparent
        Me.bt_detail_rename.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_detail_rename.FlatAppearance.BorderSize = 0
        Me.bt_detail_rename.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_detail_rename.Location = New System.Drawing.Point(392, 82)
        Me.bt_detail_rename.Name = "bt_detail_rename"
        Me.bt_detail_rename.Size = New System.Drawing.Size(72, 25)
        Me.bt_detail_rename.TabIndex = 13
        Me.bt_detail_rename.Text = "名前の変更"
        Me.bt_detail_rename.UseVisualStyleBackColor = False
        '
        'bt_detail_delete
        '
        Me.bt_detail_delete.BackColor = System.Drawing.Color.Transparent
        Me.bt_detail_delete.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_detail_delete.FlatAppearance.BorderSize = 0
        Me.bt_detail_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_detail_delete.Location = New System.Drawing.Point(392, 114)
        Me.bt_detail_delete.Name = "bt_detail_delete"
        Me.bt_detail_delete.Size = New System.Drawing.Size(72, 25)
        Me.bt_detail_delete.TabIndex = 14
        Me.bt_detail_delete.Text = "削除"
        Me.bt_detail_delete.UseVisualStyleBackColor = False
        '
        'bt_close
        '
        Me.bt_close.BackColor = System.Drawing.Color.Transparent
        Me.bt_close.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bt_close.FlatAppearance.BorderSize = 0
        Me.bt_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_close.Location = New System.Drawing.Point(384, 262)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(80, 25)
        Me.bt_close.TabIndex = 15
        Me.bt_close.Text = "閉じる"
        Me.bt_close.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 268)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(281, 12)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "※費目は最初の内訳と一緒に追加します"
        '
        'category_detail_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.bt_close
        Me.ClientSize = New System.Drawing.Size(476, 300)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.bt_detail_delete)
        Me.Controls.Add(Me.bt_detail_rename)
        Me.Controls.Add(Me.bt_detail_add)
        Me.Controls.Add(Me.tx_detail)
        Me.Controls.Add(Me.lb_detail)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.bt_category_delete)
        Me.Controls.Add(Me.bt_category_rename)
        Me.Controls.Add(Me.bt_category_add)
        Me.Controls.Add(Me.rb_in)
        Me.Controls.Add(Me.rb_out)
        Me.Controls.Add(Me.tx_category)
        Me.Controls.Add(Me.lb_category)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "category_detail_edit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "費目・内訳の編集"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lb_category As System.Windows.Forms.ListBox
    Friend WithEvents tx_category As System.Windows.Forms.TextBox
    Friend WithEvents rb_out As System.Windows.Forms.RadioButton
    Friend WithEvents rb_in As System.Windows.Forms.RadioButton
    Friend WithEvents bt_category_add As System.Windows.Forms.Button
    Friend WithEvents bt_category_rename As System.Windows.Forms.Button
    Friend WithEvents bt_category_delete As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lb_detail As System.Windows.Forms.ListBox
    Friend WithEvents tx_detail As System.Windows.Forms.TextBox
    Friend WithEvents bt_detail_add As System.Windows.Forms.Button
    Friend WithEvents bt_detail_rename As System.Windows.Forms.Button
    Friend WithEvents bt_detail_delete As System.Windows.Forms.Button
    Friend WithEvents bt_close As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
