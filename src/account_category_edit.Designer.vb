<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class account_category_edit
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
        Me.lb_category = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tx_category = New System.Windows.Forms.TextBox()
        Me.bt_add = New System.Windows.Forms.Button()
        Me.bt_rename = New System.Windows.Forms.Button()
        Me.bt_delete = New System.Windows.Forms.Button()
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
        Me.Panel1.Size = New System.Drawing.Size(324, 25)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "口座種別の編集を行います"
        '
        'lb_category
        '
        Me.lb_category.FormattingEnabled = True
        Me.lb_category.Location = New System.Drawing.Point(12, 38)
        Me.lb_category.Name = "lb_category"
        Me.lb_category.Size = New System.Drawing.Size(150, 148)
        Me.lb_category.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(178, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "口座種別"
        '
        'tx_category
        '
        Me.tx_category.Location = New System.Drawing.Point(178, 58)
        Me.tx_category.MaxLength = 20
        Me.tx_category.Name = "tx_category"
        Me.tx_category.Size = New System.Drawing.Size(134, 19)
        Me.tx_category.TabIndex = 0
        '
        'bt_add
        '
        Me.bt_add.BackColor = System.Drawing.Color.Transparent
        Me.bt_add.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_add.FlatAppearance.BorderSize = 0
        Me.bt_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_add.Location = New System.Drawing.Point(178, 90)
        Me.bt_add.Name = "bt_add"
        Me.bt_add.Size = New System.Drawing.Size(80, 25)
        Me.bt_add.TabIndex = 1
        Me.bt_add.Text = "追加"
        Me.bt_add.UseVisualStyleBackColor = False
        '
        'bt_rename
        '
        Me.bt_rename.BackColor = System.Drawing.Color.Transparent
        Me.bt_rename.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_rename.FlatAppearance.BorderSize = 0
        Me.bt_rename.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_rename.Location = New System.Drawing.Point(178, 122)
        Me.bt_rename.Name = "bt_rename"
        Me.bt_rename.Size = New System.Drawing.Size(80, 25)
        Me.bt_rename.TabIndex = 2
        Me.bt_rename.Text = "名前の変更"
        Me.bt_rename.UseVisualStyleBackColor = False
        '
        'bt_delete
        '
        Me.bt_delete.BackColor = System.Drawing.Color.Transparent
        Me.bt_delete.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_delete.FlatAppearance.BorderSize = 0
        Me.bt_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_delete.Location = New System.Drawing.Point(178, 154)
        Me.bt_delete.Name = "bt_delete"
        Me.bt_delete.Size = New System.Drawing.Size(80, 25)
        Me.bt_delete.TabIndex = 3
        Me.bt_delete.Text = "削除"
        Me.bt_delete.UseVisualStyleBackColor = False
        '
        'bt_close
        '
        Me.bt_close.BackColor = System.Drawing.Color.Transparent
        Me.bt_close.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bt_close.FlatAppearance.BorderSize = 0
        Me.bt_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_close.Location = New System.Drawing.Point(232, 200)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(80, 25)
        Me.bt_close.TabIndex = 4
        Me.bt_close.Text = "閉じる"
        Me.bt_close.UseVisualStyleBackColor = False
        '
        'account_category_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.bt_close
        Me.ClientSize = New System.Drawing.Size(324, 240)
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.bt_delete)
        Me.Controls.Add(Me.bt_rename)
        Me.Controls.Add(Me.bt_add)
        Me.Controls.Add(Me.tx_category)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lb_category)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "account_category_edit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "口座種別の編集"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lb_category As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tx_category As System.Windows.Forms.TextBox
    Friend WithEvents bt_add As System.Windows.Forms.Button
    Friend WithEvents bt_rename As System.Windows.Forms.Button
    Friend WithEvents bt_delete As System.Windows.Forms.Button
    Friend WithEvents bt_close As System.Windows.Forms.Button
End Class
