<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class first_step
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
        Me.tx_username = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rb_no = New System.Windows.Forms.RadioButton()
        Me.rb_yes = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tx_password = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tx_account_name = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cb_account_category = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nu_initial_money = New System.Windows.Forms.NumericUpDown()
        Me.bt_start = New System.Windows.Forms.Button()
        Me.bt_cancel = New System.Windows.Forms.Button()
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
        Me.Panel1.Size = New System.Drawing.Size(276, 40)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(233, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "シンプルな家計簿（仮）へようこそ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ユーザ情報と最初の口座を登録してください"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ユーザ名"
        '
        'tx_username
        '
        Me.tx_username.Location = New System.Drawing.Point(151, 57)
        Me.tx_username.MaxLength = 10
        Me.tx_username.Name = "tx_username"
        Me.tx_username.Size = New System.Drawing.Size(100, 19)
        Me.tx_username.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "パスワードの使用"
        '
        'rb_no
        '
        Me.rb_no.AutoSize = True
        Me.rb_no.Location = New System.Drawing.Point(151, 91)
        Me.rb_no.Name = "rb_no"
        Me.rb_no.Size = New System.Drawing.Size(44, 16)
        Me.rb_no.TabIndex = 1
        Me.rb_no.TabStop = True
        Me.rb_no.Text = "無し"
        Me.rb_no.UseVisualStyleBackColor = True
        '
        'rb_yes
        '
        Me.rb_yes.AutoSize = True
        Me.rb_yes.Location = New System.Drawing.Point(201, 91)
        Me.rb_yes.Name = "rb_yes"
        Me.rb_yes.Size = New System.Drawing.Size(43, 16)
        Me.rb_yes.TabIndex = 2
        Me.rb_yes.TabStop = True
        Me.rb_yes.Text = "有り"
        Me.rb_yes.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "パスワード"
        '
        'tx_password
        '
        Me.tx_password.Enabled = False
        Me.tx_password.Location = New System.Drawing.Point(151, 116)
        Me.tx_password.MaxLength = 10
        Me.tx_password.Name = "tx_password"
        Me.tx_password.Size = New System.Drawing.Size(100, 19)
        Me.tx_password.TabIndex = 3
        Me.tx_password.UseSystemPasswordChar = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "最初の口座名"
        '
        'tx_account_name
        '
        Me.tx_account_name.Location = New System.Drawing.Point(151, 157)
        Me.tx_account_name.MaxLength = 20
        Me.tx_account_name.Name = "tx_account_name"
        Me.tx_account_name.Size = New System.Drawing.Size(100, 19)
        Me.tx_account_name.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "口座種別"
        '
        'cb_account_category
        '
        Me.cb_account_category.FormattingEnabled = True
        Me.cb_account_category.Location = New System.Drawing.Point(151, 187)
        Me.cb_account_category.MaxLength = 20
        Me.cb_account_category.Name = "cb_account_category"
        Me.cb_account_category.Size = New System.Drawing.Size(100, 20)
        Me.cb_account_category.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 220)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "開始残高"
        '
        'nu_initial_money
        '
        Me.nu_initial_money.Location = New System.Drawing.Point(151, 218)
        Me.nu_initial_money.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nu_initial_money.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nu_initial_money.Name = "nu_initial_money"
        Me.nu_initial_money.Size = New System.Drawing.Size(100, 19)
        Me.nu_initial_money.TabIndex = 6
        Me.nu_initial_money.ThousandsSeparator = True
        '
        'bt_start
        '
        Me.bt_start.BackColor = System.Drawing.Color.Transparent
        Me.bt_start.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_start.Enabled = False
        Me.bt_start.FlatAppearance.BorderSize = 0
        Me.bt_start.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_start.Location = New System.Drawing.Point(54, 266)
        Me.bt_start.Name = "bt_start"
        Me.bt_start.Size = New System.Drawing.Size(80, 25)
        Me.bt_start.TabIndex = 7
        Me.bt_start.Text = "開始"
        Me.bt_start.UseVisualStyleBackColor = False
        '
        'bt_cancel
        '
        Me.bt_cancel.BackColor = System.Drawing.Color.Transparent
        Me.bt_cancel.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bt_cancel.FlatAppearance.BorderSize = 0
        Me.bt_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_cancel.Location = New System.Drawing.Point(151, 266)
        Me.bt_cancel.Name = "bt_cancel"
        Me.bt_cancel.Size = New System.Drawing.Size(80, 25)
        Me.bt_cancel.TabIndex = 8
        Me.bt_cancel.Text = "終了"
        Me.bt_cancel.UseVisualStyleBackColor = False
        '
        'first_step
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.bt_cancel
        Me.ClientSize = New System.Drawing.Size(276, 310)
        Me.Controls.Add(Me.bt_cancel)
        Me.Controls.Add(Me.bt_start)
        Me.Controls.Add(Me.nu_initial_money)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cb_account_category)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tx_account_name)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tx_password)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.rb_yes)
        Me.Controls.Add(Me.rb_no)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tx_username)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "first_step"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "はじめての設定"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nu_initial_money, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tx_username As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rb_no As System.Windows.Forms.RadioButton
    Friend WithEvents rb_yes As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tx_password As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tx_account_name As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cb_account_category As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nu_initial_money As System.Windows.Forms.NumericUpDown
    Friend WithEvents bt_start As System.Windows.Forms.Button
    Friend WithEvents bt_cancel As System.Windows.Forms.Button
End Class
