<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputControl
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputControl))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.rb_all_records = New System.Windows.Forms.RadioButton()
        Me.input_panel = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cb_detail = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.money_field = New System.Windows.Forms.TextBox()
        Me.bt_5 = New System.Windows.Forms.Button()
        Me.bt_9 = New System.Windows.Forms.Button()
        Me.bt_7 = New System.Windows.Forms.Button()
        Me.bt_8 = New System.Windows.Forms.Button()
        Me.bt_6 = New System.Windows.Forms.Button()
        Me.bt_0 = New System.Windows.Forms.Button()
        Me.bt_2 = New System.Windows.Forms.Button()
        Me.bt_3 = New System.Windows.Forms.Button()
        Me.bt_1 = New System.Windows.Forms.Button()
        Me.bt_4 = New System.Windows.Forms.Button()
        Me.bt_00 = New System.Windows.Forms.Button()
        Me.bt_c = New System.Windows.Forms.Button()
        Me.cb_comment = New System.Windows.Forms.ComboBox()
        Me.lb_money = New System.Windows.Forms.Label()
        Me.cb_account = New System.Windows.Forms.ComboBox()
        Me.lb_account = New System.Windows.Forms.Label()
        Me.DateTime1 = New System.Windows.Forms.DateTimePicker()
        Me.lb_date = New System.Windows.Forms.Label()
        Me.bt_insert = New System.Windows.Forms.Button()
        Me.lb_comment = New System.Windows.Forms.Label()
        Me.lb_detail = New System.Windows.Forms.Label()
        Me.lb_category = New System.Windows.Forms.Label()
        Me.cb_category = New System.Windows.Forms.ComboBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.ch_dt_option = New System.Windows.Forms.CheckBox()
        Me.bt_equal = New System.Windows.Forms.Button()
        Me.bt_multi = New System.Windows.Forms.Button()
        Me.bt_plus = New System.Windows.Forms.Button()
        Me.rb_latest_100 = New System.Windows.Forms.RadioButton()
        Me.lb_input_index = New System.Windows.Forms.Label()
        Me.dgInputIndex = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.修正ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.input_refresh = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.input_panel.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.dgInputIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'rb_all_records
        '
        Me.rb_all_records.AutoSize = True
        Me.rb_all_records.Location = New System.Drawing.Point(311, 9)
        Me.rb_all_records.Name = "rb_all_records"
        Me.rb_all_records.Size = New System.Drawing.Size(47, 16)
        Me.rb_all_records.TabIndex = 12
        Me.rb_all_records.Text = "全件"
        Me.rb_all_records.UseVisualStyleBackColor = True
        '
        'input_panel
        '
        Me.input_panel.BackColor = System.Drawing.Color.White
        Me.input_panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.input_panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.input_panel.Controls.Add(Me.Label2)
        Me.input_panel.Controls.Add(Me.cb_detail)
        Me.input_panel.Controls.Add(Me.Panel3)
        Me.input_panel.Controls.Add(Me.cb_comment)
        Me.input_panel.Controls.Add(Me.lb_money)
        Me.input_panel.Controls.Add(Me.cb_account)
        Me.input_panel.Controls.Add(Me.lb_account)
        Me.input_panel.Controls.Add(Me.DateTime1)
        Me.input_panel.Controls.Add(Me.lb_date)
        Me.input_panel.Controls.Add(Me.bt_insert)
        Me.input_panel.Controls.Add(Me.lb_comment)
        Me.input_panel.Controls.Add(Me.lb_detail)
        Me.input_panel.Controls.Add(Me.lb_category)
        Me.input_panel.Controls.Add(Me.cb_category)
        Me.input_panel.Controls.Add(Me.Panel9)
        Me.input_panel.Location = New System.Drawing.Point(3, 25)
        Me.input_panel.Name = "input_panel"
        Me.input_panel.Size = New System.Drawing.Size(150, 325)
        Me.input_panel.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(16, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 11)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "↑"
        Me.Label2.Visible = False
        '
        'cb_detail
        '
        Me.cb_detail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_detail.FormattingEnabled = True
        Me.cb_detail.Location = New System.Drawing.Point(41, 62)
        Me.cb_detail.MaxDropDownItems = 15
        Me.cb_detail.MaxLength = 20
        Me.cb_detail.Name = "cb_detail"
        Me.cb_detail.Size = New System.Drawing.Size(101, 20)
        Me.cb_detail.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.money_field)
        Me.Panel3.Controls.Add(Me.bt_5)
        Me.Panel3.Controls.Add(Me.bt_9)
        Me.Panel3.Controls.Add(Me.bt_7)
        Me.Panel3.Controls.Add(Me.bt_8)
        Me.Panel3.Controls.Add(Me.bt_6)
        Me.Panel3.Controls.Add(Me.bt_0)
        Me.Panel3.Controls.Add(Me.bt_2)
        Me.Panel3.Controls.Add(Me.bt_3)
        Me.Panel3.Controls.Add(Me.bt_1)
        Me.Panel3.Controls.Add(Me.bt_4)
        Me.Panel3.Controls.Add(Me.bt_00)
        Me.Panel3.Controls.Add(Me.bt_c)
        Me.Panel3.Location = New System.Drawing.Point(34, 143)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(110, 140)
        Me.Panel3.TabIndex = 5
        Me.Panel3.TabStop = True
        '
        'money_field
        '
        Me.money_field.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.money_field.Location = New System.Drawing.Point(5, 8)
        Me.money_field.MaxLength = 10
        Me.money_field.Name = "money_field"
        Me.money_field.Size = New System.Drawing.Size(101, 19)
        Me.money_field.TabIndex = 5
        Me.money_field.Text = "0"
        Me.money_field.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'bt_5
        '
        Me.bt_5.BackColor = System.Drawing.Color.Transparent
        Me.bt_5.BackgroundImage = CType(resources.GetObject("bt_5.BackgroundImage"), System.Drawing.Image)
        Me.bt_5.FlatAppearance.BorderSize = 0
        Me.bt_5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_5.Location = New System.Drawing.Point(41, 62)
        Me.bt_5.Name = "bt_5"
        Me.bt_5.Size = New System.Drawing.Size(28, 20)
        Me.bt_5.TabIndex = 11
        Me.bt_5.TabStop = False
        Me.bt_5.Text = "5"
        Me.bt_5.UseVisualStyleBackColor = False
        '
        'bt_9
        '
        Me.bt_9.BackColor = System.Drawing.Color.Transparent
        Me.bt_9.BackgroundImage = CType(resources.GetObject("bt_9.BackgroundImage"), System.Drawing.Image)
        Me.bt_9.FlatAppearance.BorderSize = 0
        Me.bt_9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_9.Location = New System.Drawing.Point(77, 36)
        Me.bt_9.Name = "bt_9"
        Me.bt_9.Size = New System.Drawing.Size(28, 20)
        Me.bt_9.TabIndex = 9
        Me.bt_9.TabStop = False
        Me.bt_9.Text = "9"
        Me.bt_9.UseVisualStyleBackColor = False
        '
        'bt_7
        '
        Me.bt_7.BackColor = System.Drawing.Color.Transparent
        Me.bt_7.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_7.FlatAppearance.BorderSize = 0
        Me.bt_7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_7.Location = New System.Drawing.Point(5, 36)
        Me.bt_7.Name = "bt_7"
        Me.bt_7.Size = New System.Drawing.Size(28, 20)
        Me.bt_7.TabIndex = 7
        Me.bt_7.TabStop = False
        Me.bt_7.Text = "7"
        Me.bt_7.UseVisualStyleBackColor = False
        '
        'bt_8
        '
        Me.bt_8.BackColor = System.Drawing.Color.Transparent
        Me.bt_8.BackgroundImage = CType(resources.GetObject("bt_8.BackgroundImage"), System.Drawing.Image)
        Me.bt_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_8.FlatAppearance.BorderSize = 0
        Me.bt_8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_8.Location = New System.Drawing.Point(41, 36)
        Me.bt_8.Name = "bt_8"
        Me.bt_8.Size = New System.Drawing.Size(28, 20)
        Me.bt_8.TabIndex = 8
        Me.bt_8.TabStop = False
        Me.bt_8.Text = "8"
        Me.bt_8.UseVisualStyleBackColor = False
        '
        'bt_6
        '
        Me.bt_6.BackColor = System.Drawing.Color.Transparent
        Me.bt_6.BackgroundImage = CType(resources.GetObject("bt_6.BackgroundImage"), System.Drawing.Image)
        Me.bt_6.FlatAppearance.BorderSize = 0
        Me.bt_6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_6.Location = New System.Drawing.Point(77, 62)
        Me.bt_6.Name = "bt_6"
        Me.bt_6.Size = New System.Drawing.Size(28, 20)
        Me.bt_6.TabIndex = 12
        Me.bt_6.TabStop = False
        Me.bt_6.Text = "6"
        Me.bt_6.UseVisualStyleBackColor = False
        '
        'bt_0
        '
        Me.bt_0.BackColor = System.Drawing.Color.Transparent
        Me.bt_0.BackgroundImage = CType(resources.GetObject("bt_0.BackgroundImage"), System.Drawing.Image)
        Me.bt_0.FlatAppearance.BorderSize = 0
        Me.bt_0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_0.Location = New System.Drawing.Point(5, 114)
        Me.bt_0.Name = "bt_0"
        Me.bt_0.Size = New System.Drawing.Size(28, 20)
        Me.bt_0.TabIndex = 16
        Me.bt_0.TabStop = False
        Me.bt_0.Text = "0"
        Me.bt_0.UseVisualStyleBackColor = False
        '
        'bt_2
        '
        Me.bt_2.BackColor = System.Drawing.Color.Transparent
        Me.bt_2.BackgroundImage = CType(resources.GetObject("bt_2.BackgroundImage"), System.Drawing.Image)
        Me.bt_2.FlatAppearance.BorderSize = 0
        Me.bt_2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_2.Location = New System.Drawing.Point(41, 88)
        Me.bt_2.Name = "bt_2"
        Me.bt_2.Size = New System.Drawing.Size(28, 20)
        Me.bt_2.TabIndex = 14
        Me.bt_2.TabStop = False
        Me.bt_2.Text = "2"
        Me.bt_2.UseVisualStyleBackColor = False
        '
        'bt_3
        '
        Me.bt_3.BackColor = System.Drawing.Color.Transparent
        Me.bt_3.BackgroundImage = CType(resources.GetObject("bt_3.BackgroundImage"), System.Drawing.Image)
        Me.bt_3.FlatAppearance.BorderSize = 0
        Me.bt_3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_3.Location = New System.Drawing.Point(77, 88)
        Me.bt_3.Name = "bt_3"
        Me.bt_3.Size = New System.Drawing.Size(28, 20)
        Me.bt_3.TabIndex = 15
        Me.bt_3.TabStop = False
        Me.bt_3.Text = "3"
        Me.bt_3.UseVisualStyleBackColor = False
        '
        'bt_1
        '
        Me.bt_1.BackColor = System.Drawing.Color.Transparent
        Me.bt_1.BackgroundImage = CType(resources.GetObject("bt_1.BackgroundImage"), System.Drawing.Image)
        Me.bt_1.FlatAppearance.BorderSize = 0
        Me.bt_1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_1.Location = New System.Drawing.Point(5, 88)
        Me.bt_1.Name = "bt_1"
        Me.bt_1.Size = New System.Drawing.Size(28, 20)
        Me.bt_1.TabIndex = 13
        Me.bt_1.TabStop = False
        Me.bt_1.Text = "1"
        Me.bt_1.UseVisualStyleBackColor = False
        '
        'bt_4
        '
        Me.bt_4.BackColor = System.Drawing.Color.Transparent
        Me.bt_4.BackgroundImage = CType(resources.GetObject("bt_4.BackgroundImage"), System.Drawing.Image)
        Me.bt_4.FlatAppearance.BorderSize = 0
        Me.bt_4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_4.Location = New System.Drawing.Point(5, 62)
        Me.bt_4.Name = "bt_4"
        Me.bt_4.Size = New System.Drawing.Size(28, 20)
        Me.bt_4.TabIndex = 10
        Me.bt_4.TabStop = False
        Me.bt_4.Text = "4"
        Me.bt_4.UseVisualStyleBackColor = False
        '
        'bt_00
        '
        Me.bt_00.BackColor = System.Drawing.Color.Transparent
        Me.bt_00.BackgroundImage = CType(resources.GetObject("bt_00.BackgroundImage"), System.Drawing.Image)
        Me.bt_00.FlatAppearance.BorderSize = 0
        Me.bt_00.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_00.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_00.Location = New System.Drawing.Point(41, 114)
        Me.bt_00.Name = "bt_00"
        Me.bt_00.Size = New System.Drawing.Size(28, 20)
        Me.bt_00.TabIndex = 17
        Me.bt_00.TabStop = False
        Me.bt_00.Text = "00"
        Me.bt_00.UseVisualStyleBackColor = False
        '
        'bt_c
        '
        Me.bt_c.BackColor = System.Drawing.Color.Transparent
        Me.bt_c.BackgroundImage = CType(resources.GetObject("bt_c.BackgroundImage"), System.Drawing.Image)
        Me.bt_c.FlatAppearance.BorderSize = 0
        Me.bt_c.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_c.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_c.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_c.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.bt_c.ForeColor = System.Drawing.Color.Red
        Me.bt_c.Location = New System.Drawing.Point(77, 114)
        Me.bt_c.Name = "bt_c"
        Me.bt_c.Size = New System.Drawing.Size(28, 20)
        Me.bt_c.TabIndex = 18
        Me.bt_c.TabStop = False
        Me.bt_c.Text = "C"
        Me.bt_c.UseVisualStyleBackColor = False
        '
        'cb_comment
        '
        Me.cb_comment.AllowDrop = True
        Me.cb_comment.FormattingEnabled = True
        Me.cb_comment.Location = New System.Drawing.Point(41, 116)
        Me.cb_comment.MaxDropDownItems = 15
        Me.cb_comment.MaxLength = 200
        Me.cb_comment.Name = "cb_comment"
        Me.cb_comment.Size = New System.Drawing.Size(101, 20)
        Me.cb_comment.TabIndex = 4
        '
        'lb_money
        '
        Me.lb_money.AutoSize = True
        Me.lb_money.BackColor = System.Drawing.Color.Transparent
        Me.lb_money.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_money.Location = New System.Drawing.Point(5, 155)
        Me.lb_money.Name = "lb_money"
        Me.lb_money.Size = New System.Drawing.Size(27, 11)
        Me.lb_money.TabIndex = 24
        Me.lb_money.Text = "金額"
        '
        'cb_account
        '
        Me.cb_account.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_account.FormattingEnabled = True
        Me.cb_account.Items.AddRange(New Object() {"銀行１", "銀行２", "カード"})
        Me.cb_account.Location = New System.Drawing.Point(41, 89)
        Me.cb_account.MaxDropDownItems = 15
        Me.cb_account.Name = "cb_account"
        Me.cb_account.Size = New System.Drawing.Size(101, 20)
        Me.cb_account.TabIndex = 3
        '
        'lb_account
        '
        Me.lb_account.AutoSize = True
        Me.lb_account.BackColor = System.Drawing.Color.Transparent
        Me.lb_account.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_account.Location = New System.Drawing.Point(5, 93)
        Me.lb_account.Name = "lb_account"
        Me.lb_account.Size = New System.Drawing.Size(27, 11)
        Me.lb_account.TabIndex = 23
        Me.lb_account.Text = "口座"
        '
        'DateTime1
        '
        Me.DateTime1.CustomFormat = ""
        Me.DateTime1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTime1.Location = New System.Drawing.Point(41, 9)
        Me.DateTime1.Name = "DateTime1"
        Me.DateTime1.Size = New System.Drawing.Size(101, 19)
        Me.DateTime1.TabIndex = 0
        '
        'lb_date
        '
        Me.lb_date.AutoSize = True
        Me.lb_date.BackColor = System.Drawing.Color.Transparent
        Me.lb_date.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_date.Location = New System.Drawing.Point(5, 13)
        Me.lb_date.Name = "lb_date"
        Me.lb_date.Size = New System.Drawing.Size(27, 11)
        Me.lb_date.TabIndex = 21
        Me.lb_date.Text = "日付"
        '
        'bt_insert
        '
        Me.bt_insert.BackColor = System.Drawing.Color.Transparent
        Me.bt_insert.BackgroundImage = My.Resources.Resources.bt_st
        Me.bt_insert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_insert.Enabled = False
        Me.bt_insert.FlatAppearance.BorderSize = 0
        Me.bt_insert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_insert.Location = New System.Drawing.Point(29, 290)
        Me.bt_insert.Name = "bt_insert"
        Me.bt_insert.Size = New System.Drawing.Size(116, 25)
        Me.bt_insert.TabIndex = 6
        Me.bt_insert.Text = "家計簿へ記入"
        Me.bt_insert.UseVisualStyleBackColor = False
        '
        'lb_comment
        '
        Me.lb_comment.AutoSize = True
        Me.lb_comment.BackColor = System.Drawing.Color.Transparent
        Me.lb_comment.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_comment.Location = New System.Drawing.Point(5, 120)
        Me.lb_comment.Name = "lb_comment"
        Me.lb_comment.Size = New System.Drawing.Size(27, 11)
        Me.lb_comment.TabIndex = 6
        Me.lb_comment.Text = "備考"
        '
        'lb_detail
        '
        Me.lb_detail.AutoSize = True
        Me.lb_detail.BackColor = System.Drawing.Color.Transparent
        Me.lb_detail.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_detail.Location = New System.Drawing.Point(5, 66)
        Me.lb_detail.Name = "lb_detail"
        Me.lb_detail.Size = New System.Drawing.Size(27, 11)
        Me.lb_detail.TabIndex = 5
        Me.lb_detail.Text = "内訳"
        '
        'lb_category
        '
        Me.lb_category.AutoSize = True
        Me.lb_category.BackColor = System.Drawing.Color.Transparent
        Me.lb_category.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_category.Location = New System.Drawing.Point(5, 39)
        Me.lb_category.Name = "lb_category"
        Me.lb_category.Size = New System.Drawing.Size(27, 11)
        Me.lb_category.TabIndex = 4
        Me.lb_category.Text = "費目"
        '
        'cb_category
        '
        Me.cb_category.DisplayMember = "category_name"
        Me.cb_category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_category.FormattingEnabled = True
        Me.cb_category.Location = New System.Drawing.Point(41, 35)
        Me.cb_category.MaxDropDownItems = 15
        Me.cb_category.Name = "cb_category"
        Me.cb_category.Size = New System.Drawing.Size(101, 20)
        Me.cb_category.TabIndex = 1
        Me.cb_category.ValueMember = "category_name"
        '
        'Panel9
        '
        Me.Panel9.BackgroundImage = My.Resources.Resources.calc_back_sub
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel9.Controls.Add(Me.ch_dt_option)
        Me.Panel9.Controls.Add(Me.bt_equal)
        Me.Panel9.Controls.Add(Me.bt_multi)
        Me.Panel9.Controls.Add(Me.bt_plus)
        Me.Panel9.Location = New System.Drawing.Point(6, 179)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(32, 100)
        Me.Panel9.TabIndex = 13
        '
        'ch_dt_option
        '
        Me.ch_dt_option.AutoSize = True
        Me.ch_dt_option.Location = New System.Drawing.Point(8, 5)
        Me.ch_dt_option.Name = "ch_dt_option"
        Me.ch_dt_option.Size = New System.Drawing.Size(15, 14)
        Me.ch_dt_option.TabIndex = 28
        Me.ch_dt_option.UseVisualStyleBackColor = True
        '
        'bt_equal
        '
        Me.bt_equal.BackColor = System.Drawing.Color.Transparent
        Me.bt_equal.BackgroundImage = My.Resources.Resources.bt_calc_op
        Me.bt_equal.Enabled = False
        Me.bt_equal.FlatAppearance.BorderSize = 0
        Me.bt_equal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_equal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_equal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_equal.Location = New System.Drawing.Point(5, 78)
        Me.bt_equal.Name = "bt_equal"
        Me.bt_equal.Size = New System.Drawing.Size(20, 20)
        Me.bt_equal.TabIndex = 27
        Me.bt_equal.Text = "="
        Me.bt_equal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_equal.UseVisualStyleBackColor = False
        '
        'bt_multi
        '
        Me.bt_multi.BackColor = System.Drawing.Color.Transparent
        Me.bt_multi.BackgroundImage = My.Resources.Resources.bt_calc_op
        Me.bt_multi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_multi.Enabled = False
        Me.bt_multi.FlatAppearance.BorderSize = 0
        Me.bt_multi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_multi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_multi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_multi.Location = New System.Drawing.Point(5, 26)
        Me.bt_multi.Name = "bt_multi"
        Me.bt_multi.Size = New System.Drawing.Size(20, 20)
        Me.bt_multi.TabIndex = 25
        Me.bt_multi.Text = "*"
        Me.bt_multi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_multi.UseVisualStyleBackColor = False
        '
        'bt_plus
        '
        Me.bt_plus.BackColor = System.Drawing.Color.Transparent
        Me.bt_plus.BackgroundImage = My.Resources.Resources.bt_calc_op
        Me.bt_plus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_plus.Enabled = False
        Me.bt_plus.FlatAppearance.BorderSize = 0
        Me.bt_plus.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_plus.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_plus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_plus.Location = New System.Drawing.Point(5, 52)
        Me.bt_plus.Name = "bt_plus"
        Me.bt_plus.Size = New System.Drawing.Size(20, 20)
        Me.bt_plus.TabIndex = 26
        Me.bt_plus.Text = "+"
        Me.bt_plus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_plus.UseVisualStyleBackColor = False
        '
        'rb_latest_100
        '
        Me.rb_latest_100.AutoSize = True
        Me.rb_latest_100.Checked = True
        Me.rb_latest_100.Location = New System.Drawing.Point(232, 9)
        Me.rb_latest_100.Name = "rb_latest_100"
        Me.rb_latest_100.Size = New System.Drawing.Size(77, 16)
        Me.rb_latest_100.TabIndex = 11
        Me.rb_latest_100.TabStop = True
        Me.rb_latest_100.Text = "最新100件"
        Me.rb_latest_100.UseVisualStyleBackColor = True
        '
        'lb_input_index
        '
        Me.lb_input_index.AutoSize = True
        Me.lb_input_index.Location = New System.Drawing.Point(162, 11)
        Me.lb_input_index.Name = "lb_input_index"
        Me.lb_input_index.Size = New System.Drawing.Size(53, 12)
        Me.lb_input_index.TabIndex = 9
        Me.lb_input_index.Text = "収支一覧"
        '
        'dgInputIndex
        '
        Me.dgInputIndex.AllowUserToAddRows = False
        Me.dgInputIndex.AllowUserToDeleteRows = False
        Me.dgInputIndex.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer))
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.dgInputIndex.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgInputIndex.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgInputIndex.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgInputIndex.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgInputIndex.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgInputIndex.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgInputIndex.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgInputIndex.EnableHeadersVisualStyles = False
        Me.dgInputIndex.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgInputIndex.Location = New System.Drawing.Point(158, 25)
        Me.dgInputIndex.Name = "dgInputIndex"
        Me.dgInputIndex.ReadOnly = True
        Me.dgInputIndex.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgInputIndex.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgInputIndex.RowTemplate.Height = 21
        Me.dgInputIndex.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgInputIndex.Size = New System.Drawing.Size(527, 325)
        Me.dgInputIndex.TabIndex = 6
        Me.dgInputIndex.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.修正ToolStripMenuItem, Me.ToolStripSeparator1, Me.削除ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(95, 54)
        '
        '修正ToolStripMenuItem
        '
        Me.修正ToolStripMenuItem.Image = My.Resources.Resources.erase3
        Me.修正ToolStripMenuItem.Name = "修正ToolStripMenuItem"
        Me.修正ToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.修正ToolStripMenuItem.Text = "修正"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(91, 6)
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.削除ToolStripMenuItem.Text = "削除"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 12)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "家計簿入力エリア"
        '
        'input_refresh
        '
        Me.input_refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.input_refresh.BackColor = System.Drawing.Color.WhiteSmoke
        Me.input_refresh.BackgroundImage = My.Resources.Resources.bt_refresh
        Me.input_refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.input_refresh.FlatAppearance.BorderSize = 0
        Me.input_refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.input_refresh.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.input_refresh.Location = New System.Drawing.Point(663, 2)
        Me.input_refresh.Name = "input_refresh"
        Me.input_refresh.Size = New System.Drawing.Size(22, 22)
        Me.input_refresh.TabIndex = 10
        Me.input_refresh.TabStop = False
        Me.input_refresh.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(219, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(151, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "(　　　　　　　　　　　　　　　　　）"
        '
        'InputControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.input_refresh)
        Me.Controls.Add(Me.rb_all_records)
        Me.Controls.Add(Me.input_panel)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.rb_latest_100)
        Me.Controls.Add(Me.dgInputIndex)
        Me.Controls.Add(Me.lb_input_index)
        Me.Controls.Add(Me.Label3)
        Me.Name = "InputControl"
        Me.Size = New System.Drawing.Size(688, 353)
        Me.input_panel.ResumeLayout(False)
        Me.input_panel.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.dgInputIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents input_refresh As System.Windows.Forms.Button
    Friend WithEvents rb_all_records As System.Windows.Forms.RadioButton
    Friend WithEvents input_panel As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents money_field As System.Windows.Forms.TextBox
    Friend WithEvents bt_5 As System.Windows.Forms.Button
    Friend WithEvents bt_9 As System.Windows.Forms.Button
    Friend WithEvents bt_7 As System.Windows.Forms.Button
    Friend WithEvents bt_8 As System.Windows.Forms.Button
    Friend WithEvents bt_6 As System.Windows.Forms.Button
    Friend WithEvents bt_0 As System.Windows.Forms.Button
    Friend WithEvents bt_2 As System.Windows.Forms.Button
    Friend WithEvents bt_3 As System.Windows.Forms.Button
    Friend WithEvents bt_1 As System.Windows.Forms.Button
    Friend WithEvents bt_4 As System.Windows.Forms.Button
    Friend WithEvents bt_00 As System.Windows.Forms.Button
    Friend WithEvents bt_c As System.Windows.Forms.Button
    Friend WithEvents cb_comment As System.Windows.Forms.ComboBox
    Friend WithEvents lb_money As System.Windows.Forms.Label
    Friend WithEvents cb_account As System.Windows.Forms.ComboBox
    Friend WithEvents lb_account As System.Windows.Forms.Label
    Friend WithEvents DateTime1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lb_date As System.Windows.Forms.Label
    Friend WithEvents bt_insert As System.Windows.Forms.Button
    Friend WithEvents lb_comment As System.Windows.Forms.Label
    Friend WithEvents lb_detail As System.Windows.Forms.Label
    Friend WithEvents lb_category As System.Windows.Forms.Label
    Friend WithEvents cb_detail As System.Windows.Forms.ComboBox
    Friend WithEvents cb_category As System.Windows.Forms.ComboBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents ch_dt_option As System.Windows.Forms.CheckBox
    Friend WithEvents bt_equal As System.Windows.Forms.Button
    Friend WithEvents bt_multi As System.Windows.Forms.Button
    Friend WithEvents bt_plus As System.Windows.Forms.Button
    Friend WithEvents rb_latest_100 As System.Windows.Forms.RadioButton
    Friend WithEvents lb_input_index As System.Windows.Forms.Label
    Friend WithEvents dgInputIndex As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 修正ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
