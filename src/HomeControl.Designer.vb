<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HomeControl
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HomeControl))
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.hello_label = New System.Windows.Forms.Label
        Me.dg_inout = New System.Windows.Forms.DataGridView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.家計簿の管理 = New System.Windows.Forms.GroupBox
        Me.home_account_edit = New System.Windows.Forms.Button
        Me.home_category_edit = New System.Windows.Forms.Button
        Me.home_user_edit = New System.Windows.Forms.Button
        Me.Cdn_calendar1 = New cdn_calendar.cdn_calendar
        Me.lb_input_index = New System.Windows.Forms.Label
        Me.lb_total_future = New System.Windows.Forms.Label
        Me.lb_total = New System.Windows.Forms.Label
        Me.lb_yosan = New System.Windows.Forms.Label
        Me.lb_inout = New System.Windows.Forms.Label
        Me.lb_yosan_title = New System.Windows.Forms.Label
        Me.lb_inout_title = New System.Windows.Forms.Label
        Me.lb_out_title = New System.Windows.Forms.Label
        Me.lb_in_title = New System.Windows.Forms.Label
        Me.lb_total_title = New System.Windows.Forms.Label
        Me.lb_in = New System.Windows.Forms.Label
        Me.lb_out = New System.Windows.Forms.Label
        Me.lb_account = New System.Windows.Forms.Label
        Me.dg_account = New System.Windows.Forms.DataGridView
        Me.lb_total_graph = New System.Windows.Forms.Label
        Me.pl_summary = New System.Windows.Forms.Panel
        Me.lb_yosan_future = New System.Windows.Forms.Label
        Me.lb_inout_future = New System.Windows.Forms.Label
        Me.lb_out_future = New System.Windows.Forms.Label
        Me.lb_in_future = New System.Windows.Forms.Label
        Me.lb_summary = New System.Windows.Forms.Label
        Me.bt_info = New System.Windows.Forms.Button
        Me.bar_graph = New System.Windows.Forms.PictureBox
        Me.line_graph = New System.Windows.Forms.PictureBox
        Me.home_refresh = New System.Windows.Forms.Button
        CType(Me.dg_inout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.家計簿の管理.SuspendLayout()
        CType(Me.dg_account, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pl_summary.SuspendLayout()
        CType(Me.bar_graph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.line_graph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'hello_label
        '
        Me.hello_label.AutoSize = True
        Me.hello_label.Location = New System.Drawing.Point(5, 12)
        Me.hello_label.Name = "hello_label"
        Me.hello_label.Size = New System.Drawing.Size(93, 12)
        Me.hello_label.TabIndex = 13
        Me.hello_label.Text = "○○さんこんにちは"
        '
        'dg_inout
        '
        Me.dg_inout.AllowUserToAddRows = False
        Me.dg_inout.AllowUserToDeleteRows = False
        Me.dg_inout.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.dg_inout.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_inout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg_inout.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_inout.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_inout.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_inout.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_inout.EnableHeadersVisualStyles = False
        Me.dg_inout.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dg_inout.Location = New System.Drawing.Point(158, 212)
        Me.dg_inout.MultiSelect = False
        Me.dg_inout.Name = "dg_inout"
        Me.dg_inout.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_inout.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg_inout.RowHeadersVisible = False
        Me.dg_inout.RowTemplate.Height = 21
        Me.dg_inout.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg_inout.Size = New System.Drawing.Size(168, 138)
        Me.dg_inout.TabIndex = 14
        Me.dg_inout.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.家計簿の管理)
        Me.Panel1.Controls.Add(Me.Cdn_calendar1)
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(3, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(150, 325)
        Me.Panel1.TabIndex = 7
        '
        '家計簿の管理
        '
        Me.家計簿の管理.Controls.Add(Me.home_account_edit)
        Me.家計簿の管理.Controls.Add(Me.home_category_edit)
        Me.家計簿の管理.Controls.Add(Me.home_user_edit)
        Me.家計簿の管理.Location = New System.Drawing.Point(3, 192)
        Me.家計簿の管理.Name = "家計簿の管理"
        Me.家計簿の管理.Size = New System.Drawing.Size(142, 126)
        Me.家計簿の管理.TabIndex = 19
        Me.家計簿の管理.TabStop = False
        Me.家計簿の管理.Text = "家計簿の管理"
        '
        'home_account_edit
        '
        Me.home_account_edit.BackColor = System.Drawing.Color.Transparent
        Me.home_account_edit.BackgroundImage = My.Resources.Resources.bt_st_new
        Me.home_account_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.home_account_edit.Enabled = False
        Me.home_account_edit.FlatAppearance.BorderSize = 0
        Me.home_account_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.home_account_edit.Location = New System.Drawing.Point(13, 27)
        Me.home_account_edit.Name = "home_account_edit"
        Me.home_account_edit.Size = New System.Drawing.Size(116, 25)
        Me.home_account_edit.TabIndex = 1
        Me.home_account_edit.Text = "口座の登録・削除"
        Me.home_account_edit.UseVisualStyleBackColor = False
        '
        'home_category_edit
        '
        Me.home_category_edit.BackColor = System.Drawing.Color.Transparent
        Me.home_category_edit.BackgroundImage = CType(resources.GetObject("home_category_edit.BackgroundImage"), System.Drawing.Image)
        Me.home_category_edit.Enabled = False
        Me.home_category_edit.FlatAppearance.BorderSize = 0
        Me.home_category_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.home_category_edit.Location = New System.Drawing.Point(13, 58)
        Me.home_category_edit.Name = "home_category_edit"
        Me.home_category_edit.Size = New System.Drawing.Size(116, 25)
        Me.home_category_edit.TabIndex = 2
        Me.home_category_edit.Text = "費目・内訳の編集"
        Me.home_category_edit.UseVisualStyleBackColor = False
        '
        'home_user_edit
        '
        Me.home_user_edit.BackColor = System.Drawing.Color.Transparent
        Me.home_user_edit.BackgroundImage = CType(resources.GetObject("home_user_edit.BackgroundImage"), System.Drawing.Image)
        Me.home_user_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.home_user_edit.Enabled = False
        Me.home_user_edit.FlatAppearance.BorderSize = 0
        Me.home_user_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.home_user_edit.Location = New System.Drawing.Point(13, 89)
        Me.home_user_edit.Name = "home_user_edit"
        Me.home_user_edit.Size = New System.Drawing.Size(116, 25)
        Me.home_user_edit.TabIndex = 3
        Me.home_user_edit.Text = "表の配色を変更"
        Me.home_user_edit.UseVisualStyleBackColor = False
        '
        'Cdn_calendar1
        '
        Me.Cdn_calendar1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Cdn_calendar1.ButtonForeColor = System.Drawing.Color.Black
        Me.Cdn_calendar1.CalendarBackGroundColor = System.Drawing.Color.WhiteSmoke
        Me.Cdn_calendar1.CalendarCellColor = System.Drawing.Color.Black
        Me.Cdn_calendar1.CalendarGridColor = System.Drawing.Color.Black
        Me.Cdn_calendar1.Location = New System.Drawing.Point(-1, -1)
        Me.Cdn_calendar1.Name = "Cdn_calendar1"
        Me.Cdn_calendar1.ShowToday = True
        Me.Cdn_calendar1.Size = New System.Drawing.Size(150, 187)
        Me.Cdn_calendar1.TabIndex = 16
        Me.Cdn_calendar1.TitleBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.Cdn_calendar1.TitleForeColor = System.Drawing.Color.WhiteSmoke
        '
        'lb_input_index
        '
        Me.lb_input_index.AutoSize = True
        Me.lb_input_index.Location = New System.Drawing.Point(159, 197)
        Me.lb_input_index.Name = "lb_input_index"
        Me.lb_input_index.Size = New System.Drawing.Size(87, 12)
        Me.lb_input_index.TabIndex = 9
        Me.lb_input_index.Text = "今月の収支一覧"
        '
        'lb_total_future
        '
        Me.lb_total_future.BackColor = System.Drawing.Color.Transparent
        Me.lb_total_future.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_total_future.ForeColor = System.Drawing.Color.Gray
        Me.lb_total_future.Location = New System.Drawing.Point(98, 148)
        Me.lb_total_future.Name = "lb_total_future"
        Me.lb_total_future.Size = New System.Drawing.Size(94, 12)
        Me.lb_total_future.TabIndex = 20
        Me.lb_total_future.Text = "--------"
        Me.lb_total_future.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lb_total_future.Visible = False
        '
        'lb_total
        '
        Me.lb_total.BackColor = System.Drawing.Color.Transparent
        Me.lb_total.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_total.Location = New System.Drawing.Point(90, 135)
        Me.lb_total.Name = "lb_total"
        Me.lb_total.Size = New System.Drawing.Size(102, 13)
        Me.lb_total.TabIndex = 19
        Me.lb_total.Text = "Labe7"
        Me.lb_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_yosan
        '
        Me.lb_yosan.BackColor = System.Drawing.Color.Transparent
        Me.lb_yosan.Location = New System.Drawing.Point(90, 103)
        Me.lb_yosan.Name = "lb_yosan"
        Me.lb_yosan.Size = New System.Drawing.Size(102, 13)
        Me.lb_yosan.TabIndex = 18
        Me.lb_yosan.Text = "Label7"
        Me.lb_yosan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_inout
        '
        Me.lb_inout.BackColor = System.Drawing.Color.Transparent
        Me.lb_inout.Location = New System.Drawing.Point(90, 74)
        Me.lb_inout.Name = "lb_inout"
        Me.lb_inout.Size = New System.Drawing.Size(102, 13)
        Me.lb_inout.TabIndex = 17
        Me.lb_inout.Text = "Label7"
        Me.lb_inout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_yosan_title
        '
        Me.lb_yosan_title.AutoSize = True
        Me.lb_yosan_title.BackColor = System.Drawing.Color.Transparent
        Me.lb_yosan_title.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_yosan_title.Location = New System.Drawing.Point(12, 103)
        Me.lb_yosan_title.Name = "lb_yosan_title"
        Me.lb_yosan_title.Size = New System.Drawing.Size(75, 12)
        Me.lb_yosan_title.TabIndex = 13
        Me.lb_yosan_title.Text = "今月の予算残"
        '
        'lb_inout_title
        '
        Me.lb_inout_title.AutoSize = True
        Me.lb_inout_title.BackColor = System.Drawing.Color.Transparent
        Me.lb_inout_title.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_inout_title.Location = New System.Drawing.Point(12, 74)
        Me.lb_inout_title.Name = "lb_inout_title"
        Me.lb_inout_title.Size = New System.Drawing.Size(75, 12)
        Me.lb_inout_title.TabIndex = 6
        Me.lb_inout_title.Text = "今月の収支計"
        '
        'lb_out_title
        '
        Me.lb_out_title.AutoSize = True
        Me.lb_out_title.BackColor = System.Drawing.Color.Transparent
        Me.lb_out_title.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_out_title.Location = New System.Drawing.Point(12, 42)
        Me.lb_out_title.Name = "lb_out_title"
        Me.lb_out_title.Size = New System.Drawing.Size(75, 12)
        Me.lb_out_title.TabIndex = 2
        Me.lb_out_title.Text = "今月の支出計"
        '
        'lb_in_title
        '
        Me.lb_in_title.AutoSize = True
        Me.lb_in_title.BackColor = System.Drawing.Color.Transparent
        Me.lb_in_title.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_in_title.Location = New System.Drawing.Point(12, 9)
        Me.lb_in_title.Name = "lb_in_title"
        Me.lb_in_title.Size = New System.Drawing.Size(75, 12)
        Me.lb_in_title.TabIndex = 1
        Me.lb_in_title.Text = "今月の収入計"
        '
        'lb_total_title
        '
        Me.lb_total_title.AutoSize = True
        Me.lb_total_title.BackColor = System.Drawing.Color.Transparent
        Me.lb_total_title.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_total_title.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_total_title.Location = New System.Drawing.Point(14, 134)
        Me.lb_total_title.Name = "lb_total_title"
        Me.lb_total_title.Size = New System.Drawing.Size(67, 14)
        Me.lb_total_title.TabIndex = 0
        Me.lb_total_title.Text = "総資産額"
        '
        'lb_in
        '
        Me.lb_in.BackColor = System.Drawing.Color.Transparent
        Me.lb_in.ForeColor = System.Drawing.Color.Green
        Me.lb_in.Location = New System.Drawing.Point(90, 8)
        Me.lb_in.Name = "lb_in"
        Me.lb_in.Size = New System.Drawing.Size(102, 13)
        Me.lb_in.TabIndex = 3
        Me.lb_in.Text = "Label7"
        Me.lb_in.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_out
        '
        Me.lb_out.BackColor = System.Drawing.Color.Transparent
        Me.lb_out.ForeColor = System.Drawing.Color.Red
        Me.lb_out.Location = New System.Drawing.Point(90, 42)
        Me.lb_out.Name = "lb_out"
        Me.lb_out.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_out.Size = New System.Drawing.Size(102, 13)
        Me.lb_out.TabIndex = 4
        Me.lb_out.Text = "Label8"
        Me.lb_out.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_account
        '
        Me.lb_account.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lb_account.AutoSize = True
        Me.lb_account.Location = New System.Drawing.Point(513, 12)
        Me.lb_account.Name = "lb_account"
        Me.lb_account.Size = New System.Drawing.Size(77, 12)
        Me.lb_account.TabIndex = 10
        Me.lb_account.Text = "口座情報一覧"
        '
        'dg_account
        '
        Me.dg_account.AllowUserToAddRows = False
        Me.dg_account.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.dg_account.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dg_account.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_account.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_account.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_account.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_account.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_account.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg_account.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dg_account.Location = New System.Drawing.Point(510, 25)
        Me.dg_account.MultiSelect = False
        Me.dg_account.Name = "dg_account"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_account.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dg_account.RowHeadersVisible = False
        Me.dg_account.RowTemplate.Height = 21
        Me.dg_account.RowTemplate.ReadOnly = True
        Me.dg_account.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg_account.Size = New System.Drawing.Size(208, 140)
        Me.dg_account.TabIndex = 6
        Me.dg_account.TabStop = False
        '
        'lb_total_graph
        '
        Me.lb_total_graph.AutoSize = True
        Me.lb_total_graph.Location = New System.Drawing.Point(156, 12)
        Me.lb_total_graph.Name = "lb_total_graph"
        Me.lb_total_graph.Size = New System.Drawing.Size(77, 12)
        Me.lb_total_graph.TabIndex = 18
        Me.lb_total_graph.Text = "総資産額推移"
        '
        'pl_summary
        '
        Me.pl_summary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pl_summary.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pl_summary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pl_summary.Controls.Add(Me.lb_total)
        Me.pl_summary.Controls.Add(Me.lb_yosan_future)
        Me.pl_summary.Controls.Add(Me.lb_inout_future)
        Me.pl_summary.Controls.Add(Me.lb_out_future)
        Me.pl_summary.Controls.Add(Me.lb_in_future)
        Me.pl_summary.Controls.Add(Me.lb_total_future)
        Me.pl_summary.Controls.Add(Me.lb_in_title)
        Me.pl_summary.Controls.Add(Me.lb_yosan)
        Me.pl_summary.Controls.Add(Me.lb_out_title)
        Me.pl_summary.Controls.Add(Me.lb_inout)
        Me.pl_summary.Controls.Add(Me.lb_total_title)
        Me.pl_summary.Controls.Add(Me.lb_yosan_title)
        Me.pl_summary.Controls.Add(Me.lb_in)
        Me.pl_summary.Controls.Add(Me.lb_inout_title)
        Me.pl_summary.Controls.Add(Me.lb_out)
        Me.pl_summary.Location = New System.Drawing.Point(510, 188)
        Me.pl_summary.Name = "pl_summary"
        Me.pl_summary.Size = New System.Drawing.Size(208, 163)
        Me.pl_summary.TabIndex = 19
        '
        'lb_yosan_future
        '
        Me.lb_yosan_future.BackColor = System.Drawing.Color.Transparent
        Me.lb_yosan_future.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_yosan_future.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lb_yosan_future.Location = New System.Drawing.Point(98, 115)
        Me.lb_yosan_future.Name = "lb_yosan_future"
        Me.lb_yosan_future.Size = New System.Drawing.Size(94, 12)
        Me.lb_yosan_future.TabIndex = 24
        Me.lb_yosan_future.Text = "--------"
        Me.lb_yosan_future.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_inout_future
        '
        Me.lb_inout_future.BackColor = System.Drawing.Color.Transparent
        Me.lb_inout_future.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_inout_future.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lb_inout_future.Location = New System.Drawing.Point(98, 86)
        Me.lb_inout_future.Name = "lb_inout_future"
        Me.lb_inout_future.Size = New System.Drawing.Size(94, 12)
        Me.lb_inout_future.TabIndex = 23
        Me.lb_inout_future.Text = "--------"
        Me.lb_inout_future.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_out_future
        '
        Me.lb_out_future.BackColor = System.Drawing.Color.Transparent
        Me.lb_out_future.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_out_future.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lb_out_future.Location = New System.Drawing.Point(98, 54)
        Me.lb_out_future.Name = "lb_out_future"
        Me.lb_out_future.Size = New System.Drawing.Size(94, 12)
        Me.lb_out_future.TabIndex = 22
        Me.lb_out_future.Text = "--------"
        Me.lb_out_future.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_in_future
        '
        Me.lb_in_future.BackColor = System.Drawing.Color.Transparent
        Me.lb_in_future.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_in_future.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lb_in_future.Location = New System.Drawing.Point(98, 21)
        Me.lb_in_future.Name = "lb_in_future"
        Me.lb_in_future.Size = New System.Drawing.Size(94, 12)
        Me.lb_in_future.TabIndex = 21
        Me.lb_in_future.Text = "--------"
        Me.lb_in_future.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_summary
        '
        Me.lb_summary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lb_summary.AutoSize = True
        Me.lb_summary.Location = New System.Drawing.Point(513, 173)
        Me.lb_summary.Name = "lb_summary"
        Me.lb_summary.Size = New System.Drawing.Size(29, 12)
        Me.lb_summary.TabIndex = 20
        Me.lb_summary.Text = "概要"
        '
        'bt_info
        '
        Me.bt_info.AccessibleName = "更新"
        Me.bt_info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_info.BackColor = System.Drawing.Color.Transparent
        Me.bt_info.BackgroundImage = My.Resources.Resources.bt_info
        Me.bt_info.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_info.FlatAppearance.BorderSize = 0
        Me.bt_info.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_info.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_info.Location = New System.Drawing.Point(696, 166)
        Me.bt_info.Name = "bt_info"
        Me.bt_info.Size = New System.Drawing.Size(22, 22)
        Me.bt_info.TabIndex = 21
        Me.bt_info.UseVisualStyleBackColor = False
        '
        'bar_graph
        '
        Me.bar_graph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bar_graph.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.bar_graph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bar_graph.Location = New System.Drawing.Point(332, 212)
        Me.bar_graph.Name = "bar_graph"
        Me.bar_graph.Size = New System.Drawing.Size(172, 138)
        Me.bar_graph.TabIndex = 17
        Me.bar_graph.TabStop = False
        '
        'line_graph
        '
        Me.line_graph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.line_graph.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.line_graph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.line_graph.Location = New System.Drawing.Point(158, 25)
        Me.line_graph.Name = "line_graph"
        Me.line_graph.Size = New System.Drawing.Size(347, 166)
        Me.line_graph.TabIndex = 16
        Me.line_graph.TabStop = False
        '
        'home_refresh
        '
        Me.home_refresh.AccessibleName = "更新"
        Me.home_refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.home_refresh.BackColor = System.Drawing.Color.WhiteSmoke
        Me.home_refresh.BackgroundImage = My.Resources.Resources.bt_refresh
        Me.home_refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.home_refresh.FlatAppearance.BorderSize = 0
        Me.home_refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.home_refresh.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.home_refresh.Location = New System.Drawing.Point(696, 2)
        Me.home_refresh.Name = "home_refresh"
        Me.home_refresh.Size = New System.Drawing.Size(22, 22)
        Me.home_refresh.TabIndex = 15
        Me.home_refresh.UseVisualStyleBackColor = False
        '
        'HomeControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.bt_info)
        Me.Controls.Add(Me.lb_summary)
        Me.Controls.Add(Me.pl_summary)
        Me.Controls.Add(Me.lb_total_graph)
        Me.Controls.Add(Me.bar_graph)
        Me.Controls.Add(Me.line_graph)
        Me.Controls.Add(Me.home_refresh)
        Me.Controls.Add(Me.hello_label)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dg_inout)
        Me.Controls.Add(Me.dg_account)
        Me.Controls.Add(Me.lb_account)
        Me.Controls.Add(Me.lb_input_index)
        Me.Name = "HomeControl"
        Me.Size = New System.Drawing.Size(721, 355)
        CType(Me.dg_inout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.家計簿の管理.ResumeLayout(False)
        CType(Me.dg_account, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pl_summary.ResumeLayout(False)
        Me.pl_summary.PerformLayout()
        CType(Me.bar_graph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.line_graph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents home_refresh As System.Windows.Forms.Button
    Friend WithEvents hello_label As System.Windows.Forms.Label
    Friend WithEvents dg_inout As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents home_category_edit As System.Windows.Forms.Button
    Friend WithEvents home_user_edit As System.Windows.Forms.Button
    Friend WithEvents lb_input_index As System.Windows.Forms.Label
    Friend WithEvents lb_total_future As System.Windows.Forms.Label
    Friend WithEvents lb_total As System.Windows.Forms.Label
    Friend WithEvents lb_yosan As System.Windows.Forms.Label
    Friend WithEvents lb_inout As System.Windows.Forms.Label
    Friend WithEvents lb_yosan_title As System.Windows.Forms.Label
    Friend WithEvents lb_inout_title As System.Windows.Forms.Label
    Friend WithEvents lb_out_title As System.Windows.Forms.Label
    Friend WithEvents lb_in_title As System.Windows.Forms.Label
    Friend WithEvents lb_total_title As System.Windows.Forms.Label
    Friend WithEvents lb_in As System.Windows.Forms.Label
    Friend WithEvents lb_out As System.Windows.Forms.Label
    Friend WithEvents lb_account As System.Windows.Forms.Label
    Friend WithEvents home_account_edit As System.Windows.Forms.Button
    Friend WithEvents dg_account As System.Windows.Forms.DataGridView
    Friend WithEvents Cdn_calendar1 As cdn_calendar.cdn_calendar
    Friend WithEvents line_graph As System.Windows.Forms.PictureBox
    Friend WithEvents bar_graph As System.Windows.Forms.PictureBox
    Friend WithEvents lb_total_graph As System.Windows.Forms.Label
    Friend WithEvents 家計簿の管理 As System.Windows.Forms.GroupBox
    Friend WithEvents pl_summary As System.Windows.Forms.Panel
    Friend WithEvents lb_summary As System.Windows.Forms.Label
    Friend WithEvents lb_in_future As System.Windows.Forms.Label
    Friend WithEvents lb_yosan_future As System.Windows.Forms.Label
    Friend WithEvents lb_inout_future As System.Windows.Forms.Label
    Friend WithEvents lb_out_future As System.Windows.Forms.Label
    Friend WithEvents bt_info As System.Windows.Forms.Button

End Class
