Partial Class YosanControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource3 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YosanControl))
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.rb_yosan_graph = New System.Windows.Forms.RadioButton()
        Me.yosanMonthGraph = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.dgYosanB = New System.Windows.Forms.DataGridView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tx_yosan_comment = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.bt_yosan_view = New System.Windows.Forms.Button()
        Me.cb_yosan_view = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cb_yosan_cat = New System.Windows.Forms.ComboBox()
        Me.bt_yosan_set = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.bt_y_c = New System.Windows.Forms.Button()
        Me.bt_y_3 = New System.Windows.Forms.Button()
        Me.bt_y_6 = New System.Windows.Forms.Button()
        Me.bt_y_9 = New System.Windows.Forms.Button()
        Me.bt_y_00 = New System.Windows.Forms.Button()
        Me.bt_y_2 = New System.Windows.Forms.Button()
        Me.bt_y_5 = New System.Windows.Forms.Button()
        Me.bt_y_8 = New System.Windows.Forms.Button()
        Me.bt_y_0 = New System.Windows.Forms.Button()
        Me.bt_y_1 = New System.Windows.Forms.Button()
        Me.bt_y_4 = New System.Windows.Forms.Button()
        Me.bt_y_7 = New System.Windows.Forms.Button()
        Me.tb_yosan = New System.Windows.Forms.TextBox()
        Me.rb_yosan_hikaku = New System.Windows.Forms.RadioButton()
        Me.rb_yosan_set = New System.Windows.Forms.RadioButton()
        Me.yosanYearGraph = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.dgYosanA = New System.Windows.Forms.DataGridView()
        Me.rb_yosan_index = New System.Windows.Forms.RadioButton()
        Me.lb_yosan_index = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TreeGridView1 = New AdvancedDataGridView.TreeGridView()
        Me.カテゴリ = New AdvancedDataGridView.TreeGridColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.bt_yosan_preview = New System.Windows.Forms.Button()
        Me.bt_yosan_next = New System.Windows.Forms.Button()
        CType(Me.dgYosanB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.dgYosanA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rb_yosan_graph
        '
        Me.rb_yosan_graph.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rb_yosan_graph.AutoSize = True
        Me.rb_yosan_graph.Location = New System.Drawing.Point(600, 8)
        Me.rb_yosan_graph.Name = "rb_yosan_graph"
        Me.rb_yosan_graph.Size = New System.Drawing.Size(31, 16)
        Me.rb_yosan_graph.TabIndex = 9
        Me.rb_yosan_graph.Text = "  "
        Me.rb_yosan_graph.UseVisualStyleBackColor = True
        '
        'yosanMonthGraph
        '
        Me.yosanMonthGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        ReportDataSource3.Name = "accountDataSet_収支"
        ReportDataSource3.Value = Nothing
        Me.yosanMonthGraph.LocalReport.DataSources.Add(ReportDataSource3)
        Me.yosanMonthGraph.LocalReport.ReportEmbeddedResource = "caldelix.Report15.rdlc"
        Me.yosanMonthGraph.Location = New System.Drawing.Point(158, 25)
        Me.yosanMonthGraph.Name = "yosanMonthGraph"
        Me.yosanMonthGraph.ShowBackButton = False
        Me.yosanMonthGraph.ShowContextMenu = False
        Me.yosanMonthGraph.ShowCredentialPrompts = False
        Me.yosanMonthGraph.ShowDocumentMapButton = False
        Me.yosanMonthGraph.ShowExportButton = False
        Me.yosanMonthGraph.ShowFindControls = False
        Me.yosanMonthGraph.ShowPageNavigationControls = False
        Me.yosanMonthGraph.ShowParameterPrompts = False
        Me.yosanMonthGraph.ShowPromptAreaButton = False
        Me.yosanMonthGraph.ShowRefreshButton = False
        Me.yosanMonthGraph.ShowStopButton = False
        Me.yosanMonthGraph.Size = New System.Drawing.Size(533, 296)
        Me.yosanMonthGraph.TabIndex = 14
        Me.yosanMonthGraph.TabStop = False
        Me.yosanMonthGraph.Visible = False
        Me.yosanMonthGraph.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.FullPage
        '
        'dgYosanB
        '
        Me.dgYosanB.AllowUserToAddRows = False
        Me.dgYosanB.AllowUserToDeleteRows = False
        Me.dgYosanB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgYosanB.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgYosanB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgYosanB.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = "0"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgYosanB.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgYosanB.EnableHeadersVisualStyles = False
        Me.dgYosanB.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgYosanB.Location = New System.Drawing.Point(158, 325)
        Me.dgYosanB.MultiSelect = False
        Me.dgYosanB.Name = "dgYosanB"
        Me.dgYosanB.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgYosanB.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgYosanB.RowHeadersVisible = False
        Me.dgYosanB.RowTemplate.Height = 21
        Me.dgYosanB.Size = New System.Drawing.Size(533, 24)
        Me.dgYosanB.TabIndex = 3
        Me.dgYosanB.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Controls.Add(Me.tx_yosan_comment)
        Me.Panel7.Controls.Add(Me.Label22)
        Me.Panel7.Controls.Add(Me.bt_yosan_view)
        Me.Panel7.Controls.Add(Me.cb_yosan_view)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Controls.Add(Me.Label21)
        Me.Panel7.Controls.Add(Me.cb_yosan_cat)
        Me.Panel7.Controls.Add(Me.bt_yosan_set)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.rb_yosan_hikaku)
        Me.Panel7.Controls.Add(Me.rb_yosan_set)
        Me.Panel7.Location = New System.Drawing.Point(3, 25)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(150, 325)
        Me.Panel7.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 11)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "備考"
        '
        'tx_yosan_comment
        '
        Me.tx_yosan_comment.Enabled = False
        Me.tx_yosan_comment.Location = New System.Drawing.Point(38, 124)
        Me.tx_yosan_comment.MaxLength = 50
        Me.tx_yosan_comment.Name = "tx_yosan_comment"
        Me.tx_yosan_comment.Size = New System.Drawing.Size(103, 19)
        Me.tx_yosan_comment.TabIndex = 17
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(8, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 11)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "表示"
        '
        'bt_yosan_view
        '
        Me.bt_yosan_view.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_yosan_view.BackgroundImage = My.Resources.Resources.bt_st
        Me.bt_yosan_view.FlatAppearance.BorderSize = 0
        Me.bt_yosan_view.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_yosan_view.Location = New System.Drawing.Point(30, 46)
        Me.bt_yosan_view.Name = "bt_yosan_view"
        Me.bt_yosan_view.Size = New System.Drawing.Size(116, 25)
        Me.bt_yosan_view.TabIndex = 3
        Me.bt_yosan_view.Text = "表示切替"
        Me.bt_yosan_view.UseVisualStyleBackColor = False
        '
        'cb_yosan_view
        '
        Me.cb_yosan_view.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_yosan_view.FormattingEnabled = True
        Me.cb_yosan_view.Items.AddRange(New Object() {"月間支出一覧", "年間支出一覧", "[Ex]年間収入一覧", "[Ex]年間支出一覧", "[Ex]年間収支一覧"})
        Me.cb_yosan_view.Location = New System.Drawing.Point(39, 22)
        Me.cb_yosan_view.Name = "cb_yosan_view"
        Me.cb_yosan_view.Size = New System.Drawing.Size(102, 20)
        Me.cb_yosan_view.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 161)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 11)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "金額"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(8, 103)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 11)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "費目"
        '
        'cb_yosan_cat
        '
        Me.cb_yosan_cat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_yosan_cat.Enabled = False
        Me.cb_yosan_cat.FormattingEnabled = True
        Me.cb_yosan_cat.Location = New System.Drawing.Point(38, 99)
        Me.cb_yosan_cat.MaxDropDownItems = 15
        Me.cb_yosan_cat.Name = "cb_yosan_cat"
        Me.cb_yosan_cat.Size = New System.Drawing.Size(103, 20)
        Me.cb_yosan_cat.TabIndex = 8
        '
        'bt_yosan_set
        '
        Me.bt_yosan_set.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_yosan_set.BackgroundImage = My.Resources.Resources.bt_st
        Me.bt_yosan_set.Enabled = False
        Me.bt_yosan_set.FlatAppearance.BorderSize = 0
        Me.bt_yosan_set.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_yosan_set.Location = New System.Drawing.Point(30, 294)
        Me.bt_yosan_set.Name = "bt_yosan_set"
        Me.bt_yosan_set.Size = New System.Drawing.Size(116, 25)
        Me.bt_yosan_set.TabIndex = 7
        Me.bt_yosan_set.Text = "予算を設定"
        Me.bt_yosan_set.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.bt_y_c)
        Me.Panel8.Controls.Add(Me.bt_y_3)
        Me.Panel8.Controls.Add(Me.bt_y_6)
        Me.Panel8.Controls.Add(Me.bt_y_9)
        Me.Panel8.Controls.Add(Me.bt_y_00)
        Me.Panel8.Controls.Add(Me.bt_y_2)
        Me.Panel8.Controls.Add(Me.bt_y_5)
        Me.Panel8.Controls.Add(Me.bt_y_8)
        Me.Panel8.Controls.Add(Me.bt_y_0)
        Me.Panel8.Controls.Add(Me.bt_y_1)
        Me.Panel8.Controls.Add(Me.bt_y_4)
        Me.Panel8.Controls.Add(Me.bt_y_7)
        Me.Panel8.Controls.Add(Me.tb_yosan)
        Me.Panel8.Location = New System.Drawing.Point(34, 148)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(110, 140)
        Me.Panel8.TabIndex = 9
        Me.Panel8.TabStop = True
        '
        'bt_y_c
        '
        Me.bt_y_c.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_c.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_c.Enabled = False
        Me.bt_y_c.FlatAppearance.BorderSize = 0
        Me.bt_y_c.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.bt_y_c.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_c.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_c.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_c.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.bt_y_c.ForeColor = System.Drawing.Color.Red
        Me.bt_y_c.Location = New System.Drawing.Point(77, 115)
        Me.bt_y_c.Name = "bt_y_c"
        Me.bt_y_c.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_c.TabIndex = 12
        Me.bt_y_c.TabStop = False
        Me.bt_y_c.Text = "C"
        Me.bt_y_c.UseVisualStyleBackColor = False
        '
        'bt_y_3
        '
        Me.bt_y_3.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_3.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_3.Enabled = False
        Me.bt_y_3.FlatAppearance.BorderSize = 0
        Me.bt_y_3.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.bt_y_3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_3.Location = New System.Drawing.Point(77, 89)
        Me.bt_y_3.Name = "bt_y_3"
        Me.bt_y_3.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_3.TabIndex = 11
        Me.bt_y_3.TabStop = False
        Me.bt_y_3.Text = "3"
        Me.bt_y_3.UseVisualStyleBackColor = False
        '
        'bt_y_6
        '
        Me.bt_y_6.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_6.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_6.Enabled = False
        Me.bt_y_6.FlatAppearance.BorderSize = 0
        Me.bt_y_6.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.bt_y_6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_6.Location = New System.Drawing.Point(77, 63)
        Me.bt_y_6.Name = "bt_y_6"
        Me.bt_y_6.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_6.TabIndex = 10
        Me.bt_y_6.TabStop = False
        Me.bt_y_6.Text = "6"
        Me.bt_y_6.UseVisualStyleBackColor = False
        '
        'bt_y_9
        '
        Me.bt_y_9.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_9.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_9.Enabled = False
        Me.bt_y_9.FlatAppearance.BorderSize = 0
        Me.bt_y_9.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.bt_y_9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_9.Location = New System.Drawing.Point(77, 37)
        Me.bt_y_9.Name = "bt_y_9"
        Me.bt_y_9.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_9.TabIndex = 9
        Me.bt_y_9.TabStop = False
        Me.bt_y_9.Text = "9"
        Me.bt_y_9.UseVisualStyleBackColor = False
        '
        'bt_y_00
        '
        Me.bt_y_00.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_00.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_00.Enabled = False
        Me.bt_y_00.FlatAppearance.BorderSize = 0
        Me.bt_y_00.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.bt_y_00.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_00.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_00.Location = New System.Drawing.Point(41, 115)
        Me.bt_y_00.Name = "bt_y_00"
        Me.bt_y_00.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_00.TabIndex = 8
        Me.bt_y_00.TabStop = False
        Me.bt_y_00.Text = "00"
        Me.bt_y_00.UseVisualStyleBackColor = False
        '
        'bt_y_2
        '
        Me.bt_y_2.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_2.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_2.Enabled = False
        Me.bt_y_2.FlatAppearance.BorderSize = 0
        Me.bt_y_2.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.bt_y_2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_2.Location = New System.Drawing.Point(41, 89)
        Me.bt_y_2.Name = "bt_y_2"
        Me.bt_y_2.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_2.TabIndex = 7
        Me.bt_y_2.TabStop = False
        Me.bt_y_2.Text = "2"
        Me.bt_y_2.UseVisualStyleBackColor = False
        '
        'bt_y_5
        '
        Me.bt_y_5.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_5.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_5.Enabled = False
        Me.bt_y_5.FlatAppearance.BorderSize = 0
        Me.bt_y_5.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.bt_y_5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_5.Location = New System.Drawing.Point(41, 63)
        Me.bt_y_5.Name = "bt_y_5"
        Me.bt_y_5.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_5.TabIndex = 6
        Me.bt_y_5.TabStop = False
        Me.bt_y_5.Text = "5"
        Me.bt_y_5.UseVisualStyleBackColor = False
        '
        'bt_y_8
        '
        Me.bt_y_8.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_8.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_8.Enabled = False
        Me.bt_y_8.FlatAppearance.BorderSize = 0
        Me.bt_y_8.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.bt_y_8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_8.Location = New System.Drawing.Point(41, 37)
        Me.bt_y_8.Name = "bt_y_8"
        Me.bt_y_8.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_8.TabIndex = 5
        Me.bt_y_8.TabStop = False
        Me.bt_y_8.Text = "8"
        Me.bt_y_8.UseVisualStyleBackColor = False
        '
        'bt_y_0
        '
        Me.bt_y_0.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_0.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_0.Enabled = False
        Me.bt_y_0.FlatAppearance.BorderSize = 0
        Me.bt_y_0.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.bt_y_0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_0.Location = New System.Drawing.Point(5, 115)
        Me.bt_y_0.Name = "bt_y_0"
        Me.bt_y_0.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_0.TabIndex = 4
        Me.bt_y_0.TabStop = False
        Me.bt_y_0.Text = "0"
        Me.bt_y_0.UseVisualStyleBackColor = False
        '
        'bt_y_1
        '
        Me.bt_y_1.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_1.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_1.Enabled = False
        Me.bt_y_1.FlatAppearance.BorderSize = 0
        Me.bt_y_1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.bt_y_1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_1.Location = New System.Drawing.Point(5, 89)
        Me.bt_y_1.Name = "bt_y_1"
        Me.bt_y_1.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_1.TabIndex = 3
        Me.bt_y_1.TabStop = False
        Me.bt_y_1.Text = "1"
        Me.bt_y_1.UseVisualStyleBackColor = False
        '
        'bt_y_4
        '
        Me.bt_y_4.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_4.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_4.Enabled = False
        Me.bt_y_4.FlatAppearance.BorderSize = 0
        Me.bt_y_4.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.bt_y_4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_4.Location = New System.Drawing.Point(5, 63)
        Me.bt_y_4.Name = "bt_y_4"
        Me.bt_y_4.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_4.TabIndex = 2
        Me.bt_y_4.TabStop = False
        Me.bt_y_4.Text = "4"
        Me.bt_y_4.UseVisualStyleBackColor = False
        '
        'bt_y_7
        '
        Me.bt_y_7.BackColor = System.Drawing.Color.Transparent
        Me.bt_y_7.BackgroundImage = My.Resources.Resources.bt_calc
        Me.bt_y_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_y_7.Enabled = False
        Me.bt_y_7.FlatAppearance.BorderSize = 0
        Me.bt_y_7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bt_y_7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bt_y_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_y_7.Location = New System.Drawing.Point(5, 37)
        Me.bt_y_7.Name = "bt_y_7"
        Me.bt_y_7.Size = New System.Drawing.Size(28, 20)
        Me.bt_y_7.TabIndex = 1
        Me.bt_y_7.TabStop = False
        Me.bt_y_7.Text = "7"
        Me.bt_y_7.UseVisualStyleBackColor = False
        '
        'tb_yosan
        '
        Me.tb_yosan.Enabled = False
        Me.tb_yosan.Location = New System.Drawing.Point(5, 9)
        Me.tb_yosan.MaxLength = 10
        Me.tb_yosan.Name = "tb_yosan"
        Me.tb_yosan.Size = New System.Drawing.Size(101, 19)
        Me.tb_yosan.TabIndex = 10
        Me.tb_yosan.Text = "0"
        Me.tb_yosan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rb_yosan_hikaku
        '
        Me.rb_yosan_hikaku.AutoSize = True
        Me.rb_yosan_hikaku.Checked = True
        Me.rb_yosan_hikaku.Location = New System.Drawing.Point(3, 3)
        Me.rb_yosan_hikaku.Name = "rb_yosan_hikaku"
        Me.rb_yosan_hikaku.Size = New System.Drawing.Size(113, 16)
        Me.rb_yosan_hikaku.TabIndex = 1
        Me.rb_yosan_hikaku.TabStop = True
        Me.rb_yosan_hikaku.Text = "予算と実績の比較"
        Me.rb_yosan_hikaku.UseVisualStyleBackColor = True
        '
        'rb_yosan_set
        '
        Me.rb_yosan_set.AutoSize = True
        Me.rb_yosan_set.Location = New System.Drawing.Point(3, 80)
        Me.rb_yosan_set.Name = "rb_yosan_set"
        Me.rb_yosan_set.Size = New System.Drawing.Size(71, 16)
        Me.rb_yosan_set.TabIndex = 7
        Me.rb_yosan_set.Text = "予算設定"
        Me.rb_yosan_set.UseVisualStyleBackColor = True
        '
        'yosanYearGraph
        '
        Me.yosanYearGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        ReportDataSource1.Name = "accountDataSet_収支"
        ReportDataSource1.Value = Nothing
        Me.yosanYearGraph.LocalReport.DataSources.Add(ReportDataSource1)
        Me.yosanYearGraph.LocalReport.ReportEmbeddedResource = "caldelix.Report16.rdlc"
        Me.yosanYearGraph.Location = New System.Drawing.Point(158, 25)
        Me.yosanYearGraph.Name = "yosanYearGraph"
        Me.yosanYearGraph.ShowBackButton = False
        Me.yosanYearGraph.ShowContextMenu = False
        Me.yosanYearGraph.ShowCredentialPrompts = False
        Me.yosanYearGraph.ShowDocumentMapButton = False
        Me.yosanYearGraph.ShowExportButton = False
        Me.yosanYearGraph.ShowFindControls = False
        Me.yosanYearGraph.ShowPageNavigationControls = False
        Me.yosanYearGraph.ShowParameterPrompts = False
        Me.yosanYearGraph.ShowPromptAreaButton = False
        Me.yosanYearGraph.ShowRefreshButton = False
        Me.yosanYearGraph.ShowStopButton = False
        Me.yosanYearGraph.Size = New System.Drawing.Size(533, 296)
        Me.yosanYearGraph.TabIndex = 13
        Me.yosanYearGraph.TabStop = False
        Me.yosanYearGraph.Visible = False
        Me.yosanYearGraph.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.FullPage
        '
        'dgYosanA
        '
        Me.dgYosanA.AllowUserToAddRows = False
        Me.dgYosanA.AllowUserToDeleteRows = False
        Me.dgYosanA.AllowUserToOrderColumns = True
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer))
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = "0"
        Me.dgYosanA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgYosanA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgYosanA.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgYosanA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.Format = "N0"
        DataGridViewCellStyle9.NullValue = "0"
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgYosanA.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgYosanA.EnableHeadersVisualStyles = False
        Me.dgYosanA.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgYosanA.Location = New System.Drawing.Point(158, 25)
        Me.dgYosanA.MultiSelect = False
        Me.dgYosanA.Name = "dgYosanA"
        Me.dgYosanA.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgYosanA.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgYosanA.RowHeadersVisible = False
        Me.dgYosanA.RowTemplate.Height = 21
        Me.dgYosanA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgYosanA.Size = New System.Drawing.Size(533, 296)
        Me.dgYosanA.TabIndex = 1
        Me.dgYosanA.TabStop = False
        '
        'rb_yosan_index
        '
        Me.rb_yosan_index.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rb_yosan_index.AutoSize = True
        Me.rb_yosan_index.Checked = True
        Me.rb_yosan_index.Location = New System.Drawing.Point(563, 8)
        Me.rb_yosan_index.Name = "rb_yosan_index"
        Me.rb_yosan_index.Size = New System.Drawing.Size(31, 16)
        Me.rb_yosan_index.TabIndex = 10
        Me.rb_yosan_index.TabStop = True
        Me.rb_yosan_index.Text = "  "
        Me.rb_yosan_index.UseVisualStyleBackColor = True
        '
        'lb_yosan_index
        '
        Me.lb_yosan_index.AutoSize = True
        Me.lb_yosan_index.Location = New System.Drawing.Point(159, 11)
        Me.lb_yosan_index.Name = "lb_yosan_index"
        Me.lb_yosan_index.Size = New System.Drawing.Size(53, 12)
        Me.lb_yosan_index.TabIndex = 5
        Me.lb_yosan_index.Text = "予算一覧"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(5, 11)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(78, 12)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "予算設定エリア"
        '
        'TreeGridView1
        '
        Me.TreeGridView1.AllowUserToAddRows = False
        Me.TreeGridView1.AllowUserToDeleteRows = False
        Me.TreeGridView1.AllowUserToOrderColumns = True
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TreeGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.TreeGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.TreeGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TreeGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.TreeGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.カテゴリ, Me.Column2, Me.Column3, Me.Column1, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TreeGridView1.DefaultCellStyle = DataGridViewCellStyle4
        Me.TreeGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.TreeGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TreeGridView1.ImageList = Nothing
        Me.TreeGridView1.Location = New System.Drawing.Point(158, 25)
        Me.TreeGridView1.Name = "TreeGridView1"
        Me.TreeGridView1.RowHeadersVisible = False
        Me.TreeGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.TreeGridView1.Size = New System.Drawing.Size(533, 296)
        Me.TreeGridView1.TabIndex = 17
        Me.TreeGridView1.Visible = False
        '
        'カテゴリ
        '
        Me.カテゴリ.DefaultNodeImage = Nothing
        Me.カテゴリ.HeaderText = "費目・内訳"
        Me.カテゴリ.Name = "カテゴリ"
        Me.カテゴリ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column2.HeaderText = "1月"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = "0"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column3.HeaderText = "2月"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column1
        '
        Me.Column1.HeaderText = "3月"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4
        '
        Me.Column4.HeaderText = "4月"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.HeaderText = "5月"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column6
        '
        Me.Column6.HeaderText = "6月"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column7
        '
        Me.Column7.HeaderText = "7月"
        Me.Column7.Name = "Column7"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column8
        '
        Me.Column8.HeaderText = "8月"
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column9
        '
        Me.Column9.HeaderText = "9月"
        Me.Column9.Name = "Column9"
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column10
        '
        Me.Column10.HeaderText = "10月"
        Me.Column10.Name = "Column10"
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column11
        '
        Me.Column11.HeaderText = "11月"
        Me.Column11.Name = "Column11"
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column12
        '
        Me.Column12.HeaderText = "12月"
        Me.Column12.Name = "Column12"
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column13
        '
        Me.Column13.HeaderText = "合計"
        Me.Column13.Name = "Column13"
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.BackgroundImage = My.Resources.Resources.stats1
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox4.Enabled = False
        Me.PictureBox4.Location = New System.Drawing.Point(615, 6)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.TabIndex = 16
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.search_blue
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox3.Enabled = False
        Me.PictureBox3.Location = New System.Drawing.Point(577, 7)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.TabIndex = 15
        Me.PictureBox3.TabStop = False
        '
        'bt_yosan_preview
        '
        Me.bt_yosan_preview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_yosan_preview.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_yosan_preview.BackgroundImage = My.Resources.Resources.bt_page_nav
        Me.bt_yosan_preview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_yosan_preview.FlatAppearance.BorderSize = 0
        Me.bt_yosan_preview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_yosan_preview.Image = My.Resources.Resources.left_blue
        Me.bt_yosan_preview.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_yosan_preview.Location = New System.Drawing.Point(646, 2)
        Me.bt_yosan_preview.Name = "bt_yosan_preview"
        Me.bt_yosan_preview.Size = New System.Drawing.Size(22, 22)
        Me.bt_yosan_preview.TabIndex = 7
        Me.bt_yosan_preview.TabStop = False
        Me.bt_yosan_preview.UseVisualStyleBackColor = False
        '
        'bt_yosan_next
        '
        Me.bt_yosan_next.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_yosan_next.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_yosan_next.BackgroundImage = My.Resources.Resources.bt_page_nav
        Me.bt_yosan_next.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_yosan_next.FlatAppearance.BorderSize = 0
        Me.bt_yosan_next.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_yosan_next.Image = My.Resources.Resources.right_blue
        Me.bt_yosan_next.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_yosan_next.Location = New System.Drawing.Point(669, 2)
        Me.bt_yosan_next.Name = "bt_yosan_next"
        Me.bt_yosan_next.Size = New System.Drawing.Size(22, 22)
        Me.bt_yosan_next.TabIndex = 8
        Me.bt_yosan_next.TabStop = False
        Me.bt_yosan_next.UseVisualStyleBackColor = False
        '
        'YosanControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TreeGridView1)
        Me.Controls.Add(Me.dgYosanA)
        Me.Controls.Add(Me.yosanYearGraph)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.rb_yosan_graph)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.yosanMonthGraph)
        Me.Controls.Add(Me.lb_yosan_index)
        Me.Controls.Add(Me.bt_yosan_preview)
        Me.Controls.Add(Me.rb_yosan_index)
        Me.Controls.Add(Me.dgYosanB)
        Me.Controls.Add(Me.bt_yosan_next)
        Me.Name = "YosanControl"
        Me.Size = New System.Drawing.Size(694, 352)
        CType(Me.dgYosanB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.dgYosanA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
