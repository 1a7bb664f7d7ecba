<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchControl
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Dim ReportDataSource2 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Dim ReportDataSource3 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchControl))
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.rb_month = New System.Windows.Forms.RadioButton
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.ch_remove = New System.Windows.Forms.CheckBox
        Me.cb_search_keyword = New System.Windows.Forms.ComboBox
        Me.rb_group = New System.Windows.Forms.RadioButton
        Me.rb_keyword = New System.Windows.Forms.RadioButton
        Me.ch_option = New System.Windows.Forms.CheckBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.rb_year_group = New System.Windows.Forms.RadioButton
        Me.rb_acc = New System.Windows.Forms.RadioButton
        Me.rb_month_group = New System.Windows.Forms.RadioButton
        Me.rb_det = New System.Windows.Forms.RadioButton
        Me.rb_date_group = New System.Windows.Forms.RadioButton
        Me.rb_cat = New System.Windows.Forms.RadioButton
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.lb_range_end = New System.Windows.Forms.Label
        Me.lb_range_start = New System.Windows.Forms.Label
        Me.rb_custom = New System.Windows.Forms.RadioButton
        Me.rb_week = New System.Windows.Forms.RadioButton
        Me.rb_today = New System.Windows.Forms.RadioButton
        Me.all_range = New System.Windows.Forms.RadioButton
        Me.rb_year = New System.Windows.Forms.RadioButton
        Me.ch_range = New System.Windows.Forms.CheckBox
        Me.bt_search = New System.Windows.Forms.Button
        Me.dgSearchIndex = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.修正ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.ReportViewer2 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.ReportViewer3 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.Label11 = New System.Windows.Forms.Label
        Me.lb_search_result = New System.Windows.Forms.Label
        Me.lbIsRange = New System.Windows.Forms.Label
        Me.rb_graph = New System.Windows.Forms.RadioButton
        Me.lbSqlDate = New System.Windows.Forms.Label
        Me.rb_dggrid = New System.Windows.Forms.RadioButton
        Me.dgSearchSum = New System.Windows.Forms.DataGridView
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.bt_next = New System.Windows.Forms.Button
        Me.bt_preview = New System.Windows.Forms.Button
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgSearchIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.dgSearchSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.rb_month)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.DateTimePicker2)
        Me.Panel4.Controls.Add(Me.DateTimePicker1)
        Me.Panel4.Controls.Add(Me.lb_range_end)
        Me.Panel4.Controls.Add(Me.lb_range_start)
        Me.Panel4.Controls.Add(Me.rb_custom)
        Me.Panel4.Controls.Add(Me.rb_week)
        Me.Panel4.Controls.Add(Me.rb_today)
        Me.Panel4.Controls.Add(Me.all_range)
        Me.Panel4.Controls.Add(Me.rb_year)
        Me.Panel4.Controls.Add(Me.ch_range)
        Me.Panel4.Controls.Add(Me.bt_search)
        Me.Panel4.Location = New System.Drawing.Point(3, 25)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(150, 325)
        Me.Panel4.TabIndex = 0
        '
        'rb_month
        '
        Me.rb_month.AutoSize = True
        Me.rb_month.BackColor = System.Drawing.Color.Transparent
        Me.rb_month.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_month.Location = New System.Drawing.Point(25, 67)
        Me.rb_month.Name = "rb_month"
        Me.rb_month.Size = New System.Drawing.Size(45, 15)
        Me.rb_month.TabIndex = 3
        Me.rb_month.Text = "今月"
        Me.rb_month.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.ch_remove)
        Me.Panel6.Controls.Add(Me.cb_search_keyword)
        Me.Panel6.Controls.Add(Me.rb_group)
        Me.Panel6.Controls.Add(Me.rb_keyword)
        Me.Panel6.Controls.Add(Me.ch_option)
        Me.Panel6.Controls.Add(Me.Panel5)
        Me.Panel6.Location = New System.Drawing.Point(1, 133)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(149, 151)
        Me.Panel6.TabIndex = 9
        '
        'ch_remove
        '
        Me.ch_remove.AutoSize = True
        Me.ch_remove.Enabled = False
        Me.ch_remove.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ch_remove.Location = New System.Drawing.Point(80, 26)
        Me.ch_remove.Name = "ch_remove"
        Me.ch_remove.Size = New System.Drawing.Size(46, 15)
        Me.ch_remove.TabIndex = 15
        Me.ch_remove.Text = "除外"
        Me.ch_remove.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ch_remove.UseVisualStyleBackColor = True
        '
        'cb_search_keyword
        '
        Me.cb_search_keyword.Enabled = False
        Me.cb_search_keyword.FormattingEnabled = True
        Me.cb_search_keyword.Location = New System.Drawing.Point(17, 42)
        Me.cb_search_keyword.Name = "cb_search_keyword"
        Me.cb_search_keyword.Size = New System.Drawing.Size(126, 20)
        Me.cb_search_keyword.TabIndex = 26
        '
        'rb_group
        '
        Me.rb_group.AutoSize = True
        Me.rb_group.Enabled = False
        Me.rb_group.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_group.Location = New System.Drawing.Point(3, 75)
        Me.rb_group.Name = "rb_group"
        Me.rb_group.Size = New System.Drawing.Size(98, 15)
        Me.rb_group.TabIndex = 13
        Me.rb_group.TabStop = True
        Me.rb_group.Text = "項目をグループ化"
        Me.rb_group.UseVisualStyleBackColor = True
        '
        'rb_keyword
        '
        Me.rb_keyword.AutoSize = True
        Me.rb_keyword.Enabled = False
        Me.rb_keyword.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_keyword.Location = New System.Drawing.Point(3, 25)
        Me.rb_keyword.Name = "rb_keyword"
        Me.rb_keyword.Size = New System.Drawing.Size(66, 15)
        Me.rb_keyword.TabIndex = 11
        Me.rb_keyword.TabStop = True
        Me.rb_keyword.Text = "キーワード"
        Me.rb_keyword.UseVisualStyleBackColor = True
        '
        'ch_option
        '
        Me.ch_option.AutoSize = True
        Me.ch_option.Location = New System.Drawing.Point(4, 5)
        Me.ch_option.Name = "ch_option"
        Me.ch_option.Size = New System.Drawing.Size(67, 16)
        Me.ch_option.TabIndex = 10
        Me.ch_option.Text = "オプション"
        Me.ch_option.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.rb_year_group)
        Me.Panel5.Controls.Add(Me.rb_acc)
        Me.Panel5.Controls.Add(Me.rb_month_group)
        Me.Panel5.Controls.Add(Me.rb_det)
        Me.Panel5.Controls.Add(Me.rb_date_group)
        Me.Panel5.Controls.Add(Me.rb_cat)
        Me.Panel5.Location = New System.Drawing.Point(2, 90)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(147, 54)
        Me.Panel5.TabIndex = 14
        '
        'rb_year_group
        '
        Me.rb_year_group.AutoSize = True
        Me.rb_year_group.Enabled = False
        Me.rb_year_group.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_year_group.Location = New System.Drawing.Point(78, 37)
        Me.rb_year_group.Name = "rb_year_group"
        Me.rb_year_group.Size = New System.Drawing.Size(45, 15)
        Me.rb_year_group.TabIndex = 20
        Me.rb_year_group.TabStop = True
        Me.rb_year_group.Text = "年別"
        Me.rb_year_group.UseVisualStyleBackColor = True
        '
        'rb_acc
        '
        Me.rb_acc.AutoSize = True
        Me.rb_acc.Enabled = False
        Me.rb_acc.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_acc.Location = New System.Drawing.Point(22, 37)
        Me.rb_acc.Name = "rb_acc"
        Me.rb_acc.Size = New System.Drawing.Size(45, 15)
        Me.rb_acc.TabIndex = 17
        Me.rb_acc.Text = "口座"
        Me.rb_acc.UseVisualStyleBackColor = True
        '
        'rb_month_group
        '
        Me.rb_month_group.AutoSize = True
        Me.rb_month_group.Enabled = False
        Me.rb_month_group.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_month_group.Location = New System.Drawing.Point(78, 20)
        Me.rb_month_group.Name = "rb_month_group"
        Me.rb_month_group.Size = New System.Drawing.Size(45, 15)
        Me.rb_month_group.TabIndex = 19
        Me.rb_month_group.TabStop = True
        Me.rb_month_group.Text = "月別"
        Me.rb_month_group.UseVisualStyleBackColor = True
        '
        'rb_det
        '
        Me.rb_det.AutoSize = True
        Me.rb_det.Enabled = False
        Me.rb_det.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_det.Location = New System.Drawing.Point(22, 20)
        Me.rb_det.Name = "rb_det"
        Me.rb_det.Size = New System.Drawing.Size(45, 15)
        Me.rb_det.TabIndex = 16
        Me.rb_det.Text = "内訳"
        Me.rb_det.UseVisualStyleBackColor = True
        '
        'rb_date_group
        '
        Me.rb_date_group.AutoSize = True
        Me.rb_date_group.Enabled = False
        Me.rb_date_group.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_date_group.Location = New System.Drawing.Point(78, 3)
        Me.rb_date_group.Name = "rb_date_group"
        Me.rb_date_group.Size = New System.Drawing.Size(45, 15)
        Me.rb_date_group.TabIndex = 18
        Me.rb_date_group.TabStop = True
        Me.rb_date_group.Text = "日別"
        Me.rb_date_group.UseVisualStyleBackColor = True
        '
        'rb_cat
        '
        Me.rb_cat.AutoSize = True
        Me.rb_cat.Enabled = False
        Me.rb_cat.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_cat.Location = New System.Drawing.Point(22, 3)
        Me.rb_cat.Name = "rb_cat"
        Me.rb_cat.Size = New System.Drawing.Size(45, 15)
        Me.rb_cat.TabIndex = 15
        Me.rb_cat.Text = "費目"
        Me.rb_cat.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CalendarFont = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker2.CustomFormat = ""
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Location = New System.Drawing.Point(53, 111)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(91, 19)
        Me.DateTimePicker2.TabIndex = 8
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker1.CustomFormat = ""
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(53, 89)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(91, 19)
        Me.DateTimePicker1.TabIndex = 7
        '
        'lb_range_end
        '
        Me.lb_range_end.AutoSize = True
        Me.lb_range_end.BackColor = System.Drawing.Color.Transparent
        Me.lb_range_end.Enabled = False
        Me.lb_range_end.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_range_end.Location = New System.Drawing.Point(16, 116)
        Me.lb_range_end.Name = "lb_range_end"
        Me.lb_range_end.Size = New System.Drawing.Size(38, 11)
        Me.lb_range_end.TabIndex = 11
        Me.lb_range_end.Text = "終了日"
        '
        'lb_range_start
        '
        Me.lb_range_start.AutoSize = True
        Me.lb_range_start.BackColor = System.Drawing.Color.Transparent
        Me.lb_range_start.Enabled = False
        Me.lb_range_start.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_range_start.Location = New System.Drawing.Point(16, 94)
        Me.lb_range_start.Name = "lb_range_start"
        Me.lb_range_start.Size = New System.Drawing.Size(38, 11)
        Me.lb_range_start.TabIndex = 10
        Me.lb_range_start.Text = "開始日"
        '
        'rb_custom
        '
        Me.rb_custom.AutoSize = True
        Me.rb_custom.BackColor = System.Drawing.Color.Transparent
        Me.rb_custom.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_custom.Location = New System.Drawing.Point(81, 67)
        Me.rb_custom.Name = "rb_custom"
        Me.rb_custom.Size = New System.Drawing.Size(67, 15)
        Me.rb_custom.TabIndex = 6
        Me.rb_custom.Text = "期間指定"
        Me.rb_custom.UseVisualStyleBackColor = False
        '
        'rb_week
        '
        Me.rb_week.AutoSize = True
        Me.rb_week.BackColor = System.Drawing.Color.Transparent
        Me.rb_week.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_week.Location = New System.Drawing.Point(25, 49)
        Me.rb_week.Name = "rb_week"
        Me.rb_week.Size = New System.Drawing.Size(45, 15)
        Me.rb_week.TabIndex = 2
        Me.rb_week.Text = "今週"
        Me.rb_week.UseVisualStyleBackColor = False
        '
        'rb_today
        '
        Me.rb_today.AutoSize = True
        Me.rb_today.BackColor = System.Drawing.Color.Transparent
        Me.rb_today.Checked = True
        Me.rb_today.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_today.Location = New System.Drawing.Point(25, 31)
        Me.rb_today.Name = "rb_today"
        Me.rb_today.Size = New System.Drawing.Size(45, 15)
        Me.rb_today.TabIndex = 1
        Me.rb_today.TabStop = True
        Me.rb_today.Text = "今日"
        Me.rb_today.UseVisualStyleBackColor = False
        '
        'all_range
        '
        Me.all_range.AutoSize = True
        Me.all_range.BackColor = System.Drawing.Color.Transparent
        Me.all_range.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.all_range.Location = New System.Drawing.Point(81, 49)
        Me.all_range.Name = "all_range"
        Me.all_range.Size = New System.Drawing.Size(56, 15)
        Me.all_range.TabIndex = 5
        Me.all_range.Text = "全期間"
        Me.all_range.UseVisualStyleBackColor = False
        '
        'rb_year
        '
        Me.rb_year.AutoSize = True
        Me.rb_year.BackColor = System.Drawing.Color.Transparent
        Me.rb_year.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_year.Location = New System.Drawing.Point(81, 31)
        Me.rb_year.Name = "rb_year"
        Me.rb_year.Size = New System.Drawing.Size(45, 15)
        Me.rb_year.TabIndex = 4
        Me.rb_year.Text = "今年"
        Me.rb_year.UseVisualStyleBackColor = False
        '
        'ch_range
        '
        Me.ch_range.AutoSize = True
        Me.ch_range.BackColor = System.Drawing.Color.Transparent
        Me.ch_range.Checked = True
        Me.ch_range.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ch_range.Location = New System.Drawing.Point(5, 11)
        Me.ch_range.Name = "ch_range"
        Me.ch_range.Size = New System.Drawing.Size(81, 16)
        Me.ch_range.TabIndex = 0
        Me.ch_range.Text = "期間を指定"
        Me.ch_range.UseVisualStyleBackColor = False
        '
        'bt_search
        '
        Me.bt_search.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_search.BackgroundImage = Global.caldelix.My.Resources.Resources.bt_st
        Me.bt_search.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_search.FlatAppearance.BorderSize = 0
        Me.bt_search.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_search.Location = New System.Drawing.Point(17, 292)
        Me.bt_search.Name = "bt_search"
        Me.bt_search.Size = New System.Drawing.Size(116, 25)
        Me.bt_search.TabIndex = 21
        Me.bt_search.Text = "抽出"
        Me.bt_search.UseVisualStyleBackColor = False
        '
        'dgSearchIndex
        '
        Me.dgSearchIndex.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgSearchIndex.AllowUserToAddRows = False
        Me.dgSearchIndex.AllowUserToDeleteRows = False
        Me.dgSearchIndex.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.dgSearchIndex.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgSearchIndex.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgSearchIndex.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgSearchIndex.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgSearchIndex.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgSearchIndex.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgSearchIndex.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgSearchIndex.EnableHeadersVisualStyles = False
        Me.dgSearchIndex.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgSearchIndex.Location = New System.Drawing.Point(158, 25)
        Me.dgSearchIndex.Name = "dgSearchIndex"
        Me.dgSearchIndex.ReadOnly = True
        Me.dgSearchIndex.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgSearchIndex.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgSearchIndex.RowTemplate.Height = 21
        Me.dgSearchIndex.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSearchIndex.Size = New System.Drawing.Size(559, 297)
        Me.dgSearchIndex.TabIndex = 2
        Me.dgSearchIndex.TabStop = False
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
        Me.修正ToolStripMenuItem.Image = Global.caldelix.My.Resources.Resources.erase3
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
        Me.削除ToolStripMenuItem.Image = Global.caldelix.My.Resources.Resources.delete
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.削除ToolStripMenuItem.Text = "削除"
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ReportDataSource1.Name = "accountDataSet_収支"
        ReportDataSource1.Value = Nothing
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "caldelix.Report1.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(158, 25)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.ShowBackButton = False
        Me.ReportViewer1.ShowContextMenu = False
        Me.ReportViewer1.ShowCredentialPrompts = False
        Me.ReportViewer1.ShowDocumentMapButton = False
        Me.ReportViewer1.ShowExportButton = False
        Me.ReportViewer1.ShowFindControls = False
        Me.ReportViewer1.ShowPageNavigationControls = False
        Me.ReportViewer1.ShowPromptAreaButton = False
        Me.ReportViewer1.ShowRefreshButton = False
        Me.ReportViewer1.ShowStopButton = False
        Me.ReportViewer1.Size = New System.Drawing.Size(559, 297)
        Me.ReportViewer1.TabIndex = 12
        Me.ReportViewer1.Visible = False
        Me.ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
        '
        'ReportViewer2
        '
        Me.ReportViewer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ReportDataSource2.Name = "accountDataSet_収支"
        ReportDataSource2.Value = Nothing
        Me.ReportViewer2.LocalReport.DataSources.Add(ReportDataSource2)
        Me.ReportViewer2.LocalReport.ReportEmbeddedResource = "caldelix.Report2.rdlc"
        Me.ReportViewer2.Location = New System.Drawing.Point(158, 25)
        Me.ReportViewer2.Name = "ReportViewer2"
        Me.ReportViewer2.ShowBackButton = False
        Me.ReportViewer2.ShowContextMenu = False
        Me.ReportViewer2.ShowCredentialPrompts = False
        Me.ReportViewer2.ShowDocumentMapButton = False
        Me.ReportViewer2.ShowExportButton = False
        Me.ReportViewer2.ShowFindControls = False
        Me.ReportViewer2.ShowPageNavigationControls = False
        Me.ReportViewer2.ShowRefreshButton = False
        Me.ReportViewer2.ShowStopButton = False
        Me.ReportViewer2.Size = New System.Drawing.Size(559, 297)
        Me.ReportViewer2.TabIndex = 13
        Me.ReportViewer2.TabStop = False
        Me.ReportViewer2.Visible = False
        Me.ReportViewer2.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
        '
        'ReportViewer3
        '
        Me.ReportViewer3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ReportDataSource3.Name = "accountDataSet_収支"
        ReportDataSource3.Value = Nothing
        Me.ReportViewer3.LocalReport.DataSources.Add(ReportDataSource3)
        Me.ReportViewer3.LocalReport.ReportEmbeddedResource = "caldelix.Report4.rdlc"
        Me.ReportViewer3.Location = New System.Drawing.Point(158, 25)
        Me.ReportViewer3.Name = "ReportViewer3"
        Me.ReportViewer3.ShowBackButton = False
        Me.ReportViewer3.ShowContextMenu = False
        Me.ReportViewer3.ShowCredentialPrompts = False
        Me.ReportViewer3.ShowDocumentMapButton = False
        Me.ReportViewer3.ShowExportButton = False
        Me.ReportViewer3.ShowFindControls = False
        Me.ReportViewer3.ShowPageNavigationControls = False
        Me.ReportViewer3.ShowParameterPrompts = False
        Me.ReportViewer3.ShowPromptAreaButton = False
        Me.ReportViewer3.ShowRefreshButton = False
        Me.ReportViewer3.ShowStopButton = False
        Me.ReportViewer3.Size = New System.Drawing.Size(559, 297)
        Me.ReportViewer3.TabIndex = 14
        Me.ReportViewer3.TabStop = False
        Me.ReportViewer3.Visible = False
        Me.ReportViewer3.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "抽出条件"
        '
        'lb_search_result
        '
        Me.lb_search_result.AutoSize = True
        Me.lb_search_result.Location = New System.Drawing.Point(161, 12)
        Me.lb_search_result.Name = "lb_search_result"
        Me.lb_search_result.Size = New System.Drawing.Size(77, 12)
        Me.lb_search_result.TabIndex = 3
        Me.lb_search_result.Text = "抽出結果一覧"
        '
        'lbIsRange
        '
        Me.lbIsRange.AutoSize = True
        Me.lbIsRange.Location = New System.Drawing.Point(408, 12)
        Me.lbIsRange.Name = "lbIsRange"
        Me.lbIsRange.Size = New System.Drawing.Size(38, 12)
        Me.lbIsRange.TabIndex = 6
        Me.lbIsRange.Text = "Label2"
        Me.lbIsRange.Visible = False
        '
        'rb_graph
        '
        Me.rb_graph.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rb_graph.AutoSize = True
        Me.rb_graph.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_graph.Location = New System.Drawing.Point(626, 8)
        Me.rb_graph.Name = "rb_graph"
        Me.rb_graph.Size = New System.Drawing.Size(31, 16)
        Me.rb_graph.TabIndex = 23
        Me.rb_graph.Text = "　"
        Me.rb_graph.UseVisualStyleBackColor = True
        '
        'lbSqlDate
        '
        Me.lbSqlDate.AutoSize = True
        Me.lbSqlDate.Location = New System.Drawing.Point(452, 12)
        Me.lbSqlDate.Name = "lbSqlDate"
        Me.lbSqlDate.Size = New System.Drawing.Size(38, 12)
        Me.lbSqlDate.TabIndex = 7
        Me.lbSqlDate.Text = "Label2"
        Me.lbSqlDate.Visible = False
        '
        'rb_dggrid
        '
        Me.rb_dggrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rb_dggrid.AutoSize = True
        Me.rb_dggrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rb_dggrid.Checked = True
        Me.rb_dggrid.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rb_dggrid.Location = New System.Drawing.Point(589, 8)
        Me.rb_dggrid.Name = "rb_dggrid"
        Me.rb_dggrid.Size = New System.Drawing.Size(31, 16)
        Me.rb_dggrid.TabIndex = 22
        Me.rb_dggrid.TabStop = True
        Me.rb_dggrid.Tag = "    "
        Me.rb_dggrid.Text = "　"
        Me.rb_dggrid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_dggrid.UseVisualStyleBackColor = True
        '
        'dgSearchSum
        '
        Me.dgSearchSum.AllowUserToAddRows = False
        Me.dgSearchSum.AllowUserToDeleteRows = False
        Me.dgSearchSum.AllowUserToResizeColumns = False
        Me.dgSearchSum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgSearchSum.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgSearchSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSearchSum.ColumnHeadersVisible = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgSearchSum.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgSearchSum.Enabled = False
        Me.dgSearchSum.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgSearchSum.Location = New System.Drawing.Point(158, 326)
        Me.dgSearchSum.Name = "dgSearchSum"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgSearchSum.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgSearchSum.RowHeadersVisible = False
        Me.dgSearchSum.RowTemplate.Height = 21
        Me.dgSearchSum.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgSearchSum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgSearchSum.Size = New System.Drawing.Size(559, 24)
        Me.dgSearchSum.TabIndex = 8
        Me.dgSearchSum.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Location = New System.Drawing.Point(603, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Enabled = False
        Me.PictureBox2.Location = New System.Drawing.Point(640, 7)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 18
        Me.PictureBox2.TabStop = False
        '
        'bt_next
        '
        Me.bt_next.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_next.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_next.BackgroundImage = Global.caldelix.My.Resources.Resources.bt_page_nav
        Me.bt_next.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_next.Enabled = False
        Me.bt_next.FlatAppearance.BorderSize = 0
        Me.bt_next.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_next.Image = Global.caldelix.My.Resources.Resources.right_blue
        Me.bt_next.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_next.Location = New System.Drawing.Point(695, 2)
        Me.bt_next.Name = "bt_next"
        Me.bt_next.Size = New System.Drawing.Size(22, 22)
        Me.bt_next.TabIndex = 25
        Me.bt_next.UseVisualStyleBackColor = False
        '
        'bt_preview
        '
        Me.bt_preview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_preview.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_preview.BackgroundImage = Global.caldelix.My.Resources.Resources.bt_page_nav
        Me.bt_preview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_preview.Enabled = False
        Me.bt_preview.FlatAppearance.BorderSize = 0
        Me.bt_preview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_preview.Image = Global.caldelix.My.Resources.Resources.left_blue
        Me.bt_preview.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_preview.Location = New System.Drawing.Point(672, 2)
        Me.bt_preview.Name = "bt_preview"
        Me.bt_preview.Size = New System.Drawing.Size(22, 22)
        Me.bt_preview.TabIndex = 24
        Me.bt_preview.Text = "　"
        Me.bt_preview.UseVisualStyleBackColor = False
        '
        'SearchControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ReportViewer3)
        Me.Controls.Add(Me.ReportViewer2)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.dgSearchSum)
        Me.Controls.Add(Me.dgSearchIndex)
        Me.Controls.Add(Me.rb_dggrid)
        Me.Controls.Add(Me.lbSqlDate)
        Me.Controls.Add(Me.rb_graph)
        Me.Controls.Add(Me.bt_next)
        Me.Controls.Add(Me.bt_preview)
        Me.Controls.Add(Me.lbIsRange)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lb_search_result)
        Me.Name = "SearchControl"
        Me.Size = New System.Drawing.Size(720, 353)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dgSearchIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.dgSearchSum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents ch_remove As System.Windows.Forms.CheckBox
    Friend WithEvents cb_search_keyword As System.Windows.Forms.ComboBox
    Friend WithEvents rb_group As System.Windows.Forms.RadioButton
    Friend WithEvents rb_keyword As System.Windows.Forms.RadioButton
    Friend WithEvents ch_option As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents rb_date_group As System.Windows.Forms.RadioButton
    Friend WithEvents rb_year_group As System.Windows.Forms.RadioButton
    Friend WithEvents rb_month_group As System.Windows.Forms.RadioButton
    Friend WithEvents rb_cat As System.Windows.Forms.RadioButton
    Friend WithEvents rb_det As System.Windows.Forms.RadioButton
    Friend WithEvents rb_acc As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lb_range_end As System.Windows.Forms.Label
    Friend WithEvents lb_range_start As System.Windows.Forms.Label
    Friend WithEvents rb_custom As System.Windows.Forms.RadioButton
    Friend WithEvents rb_week As System.Windows.Forms.RadioButton
    Friend WithEvents rb_today As System.Windows.Forms.RadioButton
    Friend WithEvents all_range As System.Windows.Forms.RadioButton
    Friend WithEvents rb_year As System.Windows.Forms.RadioButton
    Friend WithEvents rb_month As System.Windows.Forms.RadioButton
    Friend WithEvents ch_range As System.Windows.Forms.CheckBox
    Friend WithEvents bt_search As System.Windows.Forms.Button
    Friend WithEvents dgSearchIndex As System.Windows.Forms.DataGridView
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ReportViewer2 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ReportViewer3 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents bt_preview As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lb_search_result As System.Windows.Forms.Label
    Friend WithEvents lbIsRange As System.Windows.Forms.Label
    Friend WithEvents bt_next As System.Windows.Forms.Button
    Friend WithEvents rb_graph As System.Windows.Forms.RadioButton
    Friend WithEvents lbSqlDate As System.Windows.Forms.Label
    Friend WithEvents rb_dggrid As System.Windows.Forms.RadioButton
    Friend WithEvents dgSearchSum As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 修正ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
