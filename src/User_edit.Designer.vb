<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class user_edit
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tx_username = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tx_password = New System.Windows.Forms.TextBox()
        Me.bt_update = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.rb_yes = New System.Windows.Forms.RadioButton()
        Me.rb_no = New System.Windows.Forms.RadioButton()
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
        Me.Panel1.Size = New System.Drawing.Size(276, 25)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ユーザー情報の編集を行います"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ユーザ名"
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
        'tx_username
        '
        Me.tx_username.Location = New System.Drawing.Point(151, 53)
        Me.tx_username.MaxLength = 10
        Me.tx_username.Name = "tx_username"
        Me.tx_username.Size = New System.Drawing.Size(100, 19)
        Me.tx_username.TabIndex = 0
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
        'bt_update
        '
        Me.bt_update.BackColor = System.Drawing.Color.Transparent
        Me.bt_update.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_update.Enabled = False
        Me.bt_update.FlatAppearance.BorderSize = 0
        Me.bt_update.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_update.Location = New System.Drawing.Point(54, 178)
        Me.bt_update.Name = "bt_update"
        Me.bt_update.Size = New System.Drawing.Size(80, 25)
        Me.bt_update.TabIndex = 5
        Me.bt_update.Text = "変更"
        Me.bt_update.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(151, 178)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 25)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "キャンセル"
        Me.Button2.UseVisualStyleBackColor = False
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
        'user_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(276, 222)
        Me.Controls.Add(Me.rb_no)
        Me.Controls.Add(Me.rb_yes)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.bt_update)
        Me.Controls.Add(Me.tx_password)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tx_username)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "user_edit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ユーザ設定の編集"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tx_username As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tx_password As System.Windows.Forms.TextBox
    Friend WithEvents bt_update As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents rb_yes As System.Windows.Forms.RadioButton
    Friend WithEvents rb_no As System.Windows.Forms.RadioButton
End Class
