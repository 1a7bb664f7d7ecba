<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class account_add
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
        Me.lb_account = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tx_account_name = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cb_account_category = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nu_initial_money = New System.Windows.Forms.NumericUpDown()
        Me.bt_add = New System.Windows.Forms.Button()
        Me.bt_delete = New System.Windows.Forms.Button()
        Me.bt_close = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.nu_initial_money, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Size = New System.Drawing.Size(424, 25)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "口座の登録・削除を行います"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "登録済みの口座"
        '
        'lb_account
        '
        Me.lb_account.FormattingEnabled = True
        Me.lb_account.Location = New System.Drawing.Point(12, 56)
        Me.lb_account.Name = "lb_account"
        Me.lb_account.Size = New System.Drawing.Size(160, 148)
        Me.lb_account.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(196, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "口座名"
        '
        'tx_account_name
        '
        Me.tx_account_name.Location = New System.Drawing.Point(272, 56)
        Me.tx_account_name.MaxLength = 20
        Me.tx_account_name.Name = "tx_account_name"
        Me.tx_account_name.Size = New System.Drawing.Size(136, 19)
        Me.tx_account_name.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(196, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "口座種別"
        '
        'cb_account_category
        '
        Me.cb_account_category.FormattingEnabled = True
        Me.cb_account_category.Location = New System.Drawing.Point(272, 86)
        Me.cb_account_category.MaxLength = 20
        Me.cb_account_category.Name = "cb_account_category"
        Me.cb_account_category.Size = New System.Drawing.Size(136, 20)
        Me.cb_account_category.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(196, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "開始残高"
        '
        'nu_initial_money
        '
        Me.nu_initial_money.Location = New System.Drawing.Point(272, 117)
        Me.nu_initial_money.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nu_initial_money.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nu_initial_money.Name = "nu_initial_money"
        Me.nu_initial_money.Size = New System.Drawing.Size(136, 19)
        Me.nu_initial_money.TabIndex = 2
        Me.nu_initial_money.ThousandsSeparator = True
        '
        'bt_add
        '
        Me.bt_add.BackColor = System.Drawing.Color.Transparent
        Me.bt_add.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_add.FlatAppearance.BorderSize = 0
        Me.bt_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_add.Location = New System.Drawing.Point(328, 150)
        Me.bt_add.Name = "bt_add"
        Me.bt_add.Size = New System.Drawing.Size(80, 25)
        Me.bt_add.TabIndex = 3
        Me.bt_add.Text = "登録"
        Me.bt_add.UseVisualStyleBackColor = False
        '
        'bt_delete
        '
        Me.bt_delete.BackColor = System.Drawing.Color.Transparent
        Me.bt_delete.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_delete.FlatAppearance.BorderSize = 0
        Me.bt_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_delete.Location = New System.Drawing.Point(12, 214)
        Me.bt_delete.Name = "bt_delete"
        Me.bt_delete.Size = New System.Drawing.Size(80, 25)
        Me.bt_delete.TabIndex = 6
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
        Me.bt_close.Location = New System.Drawing.Point(328, 214)
        Me.bt_close.Name = "bt_close"
        Me.bt_close.Size = New System.Drawing.Size(80, 25)
        Me.bt_close.TabIndex = 7
        Me.bt_close.Text = "閉じる"
        Me.bt_close.UseVisualStyleBackColor = False
        '
        'account_add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.bt_close
        Me.ClientSize = New System.Drawing.Size(424, 254)
        Me.Controls.Add(Me.bt_close)
        Me.Controls.Add(Me.bt_delete)
        Me.Controls.Add(Me.bt_add)
        Me.Controls.Add(Me.nu_initial_money)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cb_account_category)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tx_account_name)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lb_account)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "account_add"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "口座の登録・削除"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nu_initial_money, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lb_account As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tx_account_name As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cb_account_category As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nu_initial_money As System.Windows.Forms.NumericUpDown
    Friend WithEvents bt_add As System.Windows.Forms.Button
    Friend WithEvents bt_delete As System.Windows.Forms.Button
    Friend WithEvents bt_close As System.Windows.Forms.Button
End Class
