<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class inputedUpdate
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cb_date = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cb_category = New System.Windows.Forms.ComboBox
        Me.cb_detail = New System.Windows.Forms.ComboBox
        Me.cb_account = New System.Windows.Forms.ComboBox
        Me.bt_update = New System.Windows.Forms.Button
        Me.bt_cancel = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.cb_comment = New System.Windows.Forms.ComboBox
        Me.chDate = New System.Windows.Forms.CheckBox
        Me.chCat = New System.Windows.Forms.CheckBox
        Me.chAcc = New System.Windows.Forms.CheckBox
        Me.chCom = New System.Windows.Forms.CheckBox
        Me.chMoney = New System.Windows.Forms.CheckBox
        Me.tx_money = New System.Windows.Forms.TextBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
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
        Me.Panel1.Size = New System.Drawing.Size(254, 25)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "入力内容の修正を行います。"
        '
        'cb_date
        '
        Me.cb_date.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.cb_date.Location = New System.Drawing.Point(87, 47)
        Me.cb_date.Name = "cb_date"
        Me.cb_date.Size = New System.Drawing.Size(137, 19)
        Me.cb_date.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "日付"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "費目"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "内訳"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(38, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "口座"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(38, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "備考"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(38, 197)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "金額"
        '
        'cb_category
        '
        Me.cb_category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_category.FormattingEnabled = True
        Me.cb_category.Location = New System.Drawing.Point(87, 75)
        Me.cb_category.MaxDropDownItems = 15
        Me.cb_category.Name = "cb_category"
        Me.cb_category.Size = New System.Drawing.Size(137, 20)
        Me.cb_category.TabIndex = 1
        '
        'cb_detail
        '
        Me.cb_detail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_detail.FormattingEnabled = True
        Me.cb_detail.Location = New System.Drawing.Point(87, 105)
        Me.cb_detail.MaxDropDownItems = 15
        Me.cb_detail.Name = "cb_detail"
        Me.cb_detail.Size = New System.Drawing.Size(137, 20)
        Me.cb_detail.TabIndex = 2
        '
        'cb_account
        '
        Me.cb_account.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_account.FormattingEnabled = True
        Me.cb_account.Location = New System.Drawing.Point(87, 135)
        Me.cb_account.MaxDropDownItems = 15
        Me.cb_account.Name = "cb_account"
        Me.cb_account.Size = New System.Drawing.Size(137, 20)
        Me.cb_account.TabIndex = 3
        '
        'bt_update
        '
        Me.bt_update.BackColor = System.Drawing.Color.Transparent
        Me.bt_update.BackgroundImage = My.Resources.Resources.bt_st
        Me.bt_update.FlatAppearance.BorderSize = 0
        Me.bt_update.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_update.Location = New System.Drawing.Point(22, 234)
        Me.bt_update.Name = "bt_update"
        Me.bt_update.Size = New System.Drawing.Size(116, 25)
        Me.bt_update.TabIndex = 6
        Me.bt_update.Text = "修正"
        Me.bt_update.UseVisualStyleBackColor = False
        '
        'bt_cancel
        '
        Me.bt_cancel.BackColor = System.Drawing.Color.Transparent
        Me.bt_cancel.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_cancel.FlatAppearance.BorderSize = 0
        Me.bt_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_cancel.Location = New System.Drawing.Point(144, 234)
        Me.bt_cancel.Name = "bt_cancel"
        Me.bt_cancel.Size = New System.Drawing.Size(80, 25)
        Me.bt_cancel.TabIndex = 7
        Me.bt_cancel.Text = "キャンセル"
        Me.bt_cancel.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(227, 200)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "円"
        '
        'cb_comment
        '
        Me.cb_comment.FormattingEnabled = True
        Me.cb_comment.Location = New System.Drawing.Point(87, 165)
        Me.cb_comment.MaxDropDownItems = 15
        Me.cb_comment.MaxLength = 200
        Me.cb_comment.Name = "cb_comment"
        Me.cb_comment.Size = New System.Drawing.Size(137, 20)
        Me.cb_comment.TabIndex = 4
        '
        'chDate
        '
        Me.chDate.AutoSize = True
        Me.chDate.Location = New System.Drawing.Point(12, 50)
        Me.chDate.Name = "chDate"
        Me.chDate.Size = New System.Drawing.Size(15, 14)
        Me.chDate.TabIndex = 16
        Me.chDate.UseVisualStyleBackColor = True
        Me.chDate.Visible = False
        '
        'chCat
        '
        Me.chCat.AutoSize = True
        Me.chCat.Location = New System.Drawing.Point(12, 77)
        Me.chCat.Name = "chCat"
        Me.chCat.Size = New System.Drawing.Size(15, 14)
        Me.chCat.TabIndex = 17
        Me.chCat.UseVisualStyleBackColor = True
        Me.chCat.Visible = False
        '
        'chAcc
        '
        Me.chAcc.AutoSize = True
        Me.chAcc.Location = New System.Drawing.Point(12, 137)
        Me.chAcc.Name = "chAcc"
        Me.chAcc.Size = New System.Drawing.Size(15, 14)
        Me.chAcc.TabIndex = 19
        Me.chAcc.UseVisualStyleBackColor = True
        Me.chAcc.Visible = False
        '
        'chCom
        '
        Me.chCom.AutoSize = True
        Me.chCom.Location = New System.Drawing.Point(12, 167)
        Me.chCom.Name = "chCom"
        Me.chCom.Size = New System.Drawing.Size(15, 14)
        Me.chCom.TabIndex = 20
        Me.chCom.UseVisualStyleBackColor = True
        Me.chCom.Visible = False
        '
        'chMoney
        '
        Me.chMoney.AutoSize = True
        Me.chMoney.Location = New System.Drawing.Point(12, 196)
        Me.chMoney.Name = "chMoney"
        Me.chMoney.Size = New System.Drawing.Size(15, 14)
        Me.chMoney.TabIndex = 21
        Me.chMoney.UseVisualStyleBackColor = True
        Me.chMoney.Visible = False
        '
        'tx_money
        '
        Me.tx_money.Location = New System.Drawing.Point(87, 194)
        Me.tx_money.MaxLength = 10
        Me.tx_money.Name = "tx_money"
        Me.tx_money.Size = New System.Drawing.Size(137, 19)
        Me.tx_money.TabIndex = 22
        Me.tx_money.Text = "0"
        Me.tx_money.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 266)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(254, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 23
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 266)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(254, 23)
        Me.ProgressBar1.TabIndex = 24
        Me.ProgressBar1.Visible = False
        '
        'inputedUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(254, 288)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tx_money)
        Me.Controls.Add(Me.chMoney)
        Me.Controls.Add(Me.chCom)
        Me.Controls.Add(Me.chAcc)
        Me.Controls.Add(Me.chCat)
        Me.Controls.Add(Me.chDate)
        Me.Controls.Add(Me.cb_comment)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.bt_cancel)
        Me.Controls.Add(Me.bt_update)
        Me.Controls.Add(Me.cb_account)
        Me.Controls.Add(Me.cb_detail)
        Me.Controls.Add(Me.cb_category)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cb_date)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "inputedUpdate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "入力内容の修正"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cb_date As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cb_category As System.Windows.Forms.ComboBox
    Friend WithEvents cb_detail As System.Windows.Forms.ComboBox
    Friend WithEvents cb_account As System.Windows.Forms.ComboBox
    Friend WithEvents bt_update As System.Windows.Forms.Button
    Friend WithEvents bt_cancel As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cb_comment As System.Windows.Forms.ComboBox
    Friend WithEvents chDate As System.Windows.Forms.CheckBox
    Friend WithEvents chCat As System.Windows.Forms.CheckBox
    Friend WithEvents chAcc As System.Windows.Forms.CheckBox
    Friend WithEvents chCom As System.Windows.Forms.CheckBox
    Friend WithEvents chMoney As System.Windows.Forms.CheckBox
    Friend WithEvents tx_money As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
End Class
