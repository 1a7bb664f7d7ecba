<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainForm))
        Me.収支BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AccountDataSetBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AccountDataSet = New caldelix.accountDataSet()
        Me.right_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.memoRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.切り取りToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼り付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.全て選択ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.キャンセルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lb_total_money = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.バグレポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.データのバックアップToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.tab_search = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.tab_label_search = New System.Windows.Forms.Label()
        Me.tab_input = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.tab_label_input = New System.Windows.Forms.Label()
        Me.tab_yosan = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.tab_label_yosan = New System.Windows.Forms.Label()
        Me.tab_home = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.tab_label_home = New System.Windows.Forms.Label()
        Me.tab_memo = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.tab_label_memo = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.status_bar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.progressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menu_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.データのバックアップToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.データのcsv出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.データのxml出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CsvデータのインポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.印刷プレビューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_tool = New System.Windows.Forms.ToolStripMenuItem()
        Me.口座の登録削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.費目内訳の編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.口座種別の編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ユーザ設定の編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.月初めの設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.表の配色を変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_help = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.最新バージョンのチェックToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.バグレポートToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MemoControl = New caldelix.MemoControl()
        Me.YosanControl = New caldelix.YosanControl()
        Me.InputControl = New caldelix.InputControl()
        Me.SearchControl = New caldelix.SearchControl()
        Me.HomeControl = New caldelix.HomeControl()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.収支BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.収支TableAdapter = New caldelix.accountDataSetTableAdapters.収支TableAdapter()
        CType(Me.収支BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountDataSetBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.right_menu.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.memoRightClick.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.tab_search.SuspendLayout()
        Me.tab_input.SuspendLayout()
        Me.tab_yosan.SuspendLayout()
        Me.tab_home.SuspendLayout()
        Me.tab_memo.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.収支BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '収支BindingSource
        '
        Me.収支BindingSource.DataMember = "収支"
        Me.収支BindingSource.DataSource = Me.AccountDataSetBindingSource
        '
        'AccountDataSetBindingSource
        '
        Me.AccountDataSetBindingSource.DataSource = Me.AccountDataSet
        Me.AccountDataSetBindingSource.Position = 0
        '
        'AccountDataSet
        '
        Me.AccountDataSet.DataSetName = "accountDataSet"
        Me.AccountDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'right_menu
        '
        Me.right_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripSeparator5, Me.ToolStripMenuItem2})
        Me.right_menu.Name = "right_menu"
        Me.right_menu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.right_menu.Size = New System.Drawing.Size(95, 54)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(94, 22)
        Me.ToolStripMenuItem3.Text = "修正"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(91, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(94, 22)
        Me.ToolStripMenuItem2.Text = "削除"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(1007, -1265)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(599, 215)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl1.TabIndex = 10
        Me.TabControl1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.ImageIndex = 2
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(591, 188)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ホーム"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(591, 188)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "家計簿の入力・編集"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.ImageIndex = 0
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(591, 188)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "抽出"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.ImageIndex = 3
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(591, 188)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "予算"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.ImageIndex = 4
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(591, 188)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "メモ"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'memoRightClick
        '
        Me.memoRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.切り取りToolStripMenuItem, Me.コピーToolStripMenuItem, Me.貼り付けToolStripMenuItem, Me.ToolStripSeparator10, Me.全て選択ToolStripMenuItem, Me.ToolStripSeparator11, Me.保存ToolStripMenuItem, Me.キャンセルToolStripMenuItem})
        Me.memoRightClick.Name = "memoRightClick"
        Me.memoRightClick.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.memoRightClick.Size = New System.Drawing.Size(156, 148)
        '
        '切り取りToolStripMenuItem
        '
        Me.切り取りToolStripMenuItem.Enabled = False
        Me.切り取りToolStripMenuItem.Name = "切り取りToolStripMenuItem"
        Me.切り取りToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.切り取りToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.切り取りToolStripMenuItem.Text = "切り取り"
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Enabled = False
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.コピーToolStripMenuItem.Text = "コピー"
        '
        '貼り付けToolStripMenuItem
        '
        Me.貼り付けToolStripMenuItem.Enabled = False
        Me.貼り付けToolStripMenuItem.Name = "貼り付けToolStripMenuItem"
        Me.貼り付けToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.貼り付けToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.貼り付けToolStripMenuItem.Text = "貼り付け"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(152, 6)
        '
        '全て選択ToolStripMenuItem
        '
        Me.全て選択ToolStripMenuItem.Enabled = False
        Me.全て選択ToolStripMenuItem.Name = "全て選択ToolStripMenuItem"
        Me.全て選択ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.全て選択ToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.全て選択ToolStripMenuItem.Text = "全て選択"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(152, 6)
        '
        '保存ToolStripMenuItem
        '
        Me.保存ToolStripMenuItem.Enabled = False
        Me.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem"
        Me.保存ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.保存ToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.保存ToolStripMenuItem.Text = "保存"
        '
        'キャンセルToolStripMenuItem
        '
        Me.キャンセルToolStripMenuItem.Enabled = False
        Me.キャンセルToolStripMenuItem.Name = "キャンセルToolStripMenuItem"
        Me.キャンセルToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.キャンセルToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.キャンセルToolStripMenuItem.Text = "キャンセル"
        '
        'lb_total_money
        '
        Me.lb_total_money.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lb_total_money.AutoSize = True
        Me.lb_total_money.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_total_money.Location = New System.Drawing.Point(32767, 240)
        Me.lb_total_money.Name = "lb_total_money"
        Me.lb_total_money.Size = New System.Drawing.Size(51, 12)
        Me.lb_total_money.TabIndex = 5
        Me.lb_total_money.Text = "Label19"
        Me.lb_total_money.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(24, 103)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 12
        Me.Button7.Text = "口座の編集"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(24, 62)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(109, 23)
        Me.Button8.TabIndex = 11
        Me.Button8.Text = "家計簿の記入"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(40, 303)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.TabIndex = 10
        Me.Button9.Text = "Button5"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(40, 263)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "Button4"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "caldelix.mdb"
        Me.SaveFileDialog1.InitialDirectory = "C:\"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(136, 6)
        '
        'バグレポートToolStripMenuItem
        '
        Me.バグレポートToolStripMenuItem.Name = "バグレポートToolStripMenuItem"
        Me.バグレポートToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.バグレポートToolStripMenuItem.Text = "バグレポート"
        '
        'データのバックアップToolStripMenuItem1
        '
        Me.データのバックアップToolStripMenuItem1.Name = "データのバックアップToolStripMenuItem1"
        Me.データのバックアップToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.データのバックアップToolStripMenuItem1.Text = "データのバックアップ(&B)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(171, 6)
        '
        '終了ToolStripMenuItem1
        '
        Me.終了ToolStripMenuItem1.Name = "終了ToolStripMenuItem1"
        Me.終了ToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.終了ToolStripMenuItem1.Text = "終了（&X)"
        '
        'Panel11
        '
        Me.Panel11.BackgroundImage = CType(resources.GetObject("Panel11.BackgroundImage"), System.Drawing.Image)
        Me.Panel11.Controls.Add(Me.tab_search)
        Me.Panel11.Controls.Add(Me.tab_input)
        Me.Panel11.Controls.Add(Me.tab_yosan)
        Me.Panel11.Controls.Add(Me.tab_home)
        Me.Panel11.Controls.Add(Me.tab_memo)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 25)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(731, 24)
        Me.Panel11.TabIndex = 11
        '
        'tab_search
        '
        Me.tab_search.BackColor = System.Drawing.Color.Transparent
        Me.tab_search.BackgroundImage = CType(resources.GetObject("tab_search.BackgroundImage"), System.Drawing.Image)
        Me.tab_search.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tab_search.Controls.Add(Me.Panel19)
        Me.tab_search.Controls.Add(Me.tab_label_search)
        Me.tab_search.Location = New System.Drawing.Point(198, 4)
        Me.tab_search.Name = "tab_search"
        Me.tab_search.Size = New System.Drawing.Size(70, 20)
        Me.tab_search.TabIndex = 1
        Me.tab_search.Tag = "tab_3"
        '
        'Panel19
        '
        Me.Panel19.BackgroundImage = CType(resources.GetObject("Panel19.BackgroundImage"), System.Drawing.Image)
        Me.Panel19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel19.Enabled = False
        Me.Panel19.Location = New System.Drawing.Point(9, 3)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(14, 14)
        Me.Panel19.TabIndex = 15
        '
        'tab_label_search
        '
        Me.tab_label_search.AutoSize = True
        Me.tab_label_search.Location = New System.Drawing.Point(30, 5)
        Me.tab_label_search.Name = "tab_label_search"
        Me.tab_label_search.Size = New System.Drawing.Size(29, 12)
        Me.tab_label_search.TabIndex = 0
        Me.tab_label_search.Text = "抽出"
        '
        'tab_input
        '
        Me.tab_input.BackColor = System.Drawing.Color.Transparent
        Me.tab_input.BackgroundImage = CType(resources.GetObject("tab_input.BackgroundImage"), System.Drawing.Image)
        Me.tab_input.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tab_input.Controls.Add(Me.Panel20)
        Me.tab_input.Controls.Add(Me.tab_label_input)
        Me.tab_input.Location = New System.Drawing.Point(87, 4)
        Me.tab_input.Name = "tab_input"
        Me.tab_input.Size = New System.Drawing.Size(110, 20)
        Me.tab_input.TabIndex = 2
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.Transparent
        Me.Panel20.BackgroundImage = CType(resources.GetObject("Panel20.BackgroundImage"), System.Drawing.Image)
        Me.Panel20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel20.Enabled = False
        Me.Panel20.Location = New System.Drawing.Point(8, 3)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(14, 14)
        Me.Panel20.TabIndex = 15
        '
        'tab_label_input
        '
        Me.tab_label_input.AutoSize = True
        Me.tab_label_input.Location = New System.Drawing.Point(29, 5)
        Me.tab_label_input.Name = "tab_label_input"
        Me.tab_label_input.Size = New System.Drawing.Size(75, 12)
        Me.tab_label_input.TabIndex = 0
        Me.tab_label_input.Text = "家計簿の入力"
        '
        'tab_yosan
        '
        Me.tab_yosan.BackColor = System.Drawing.Color.Transparent
        Me.tab_yosan.BackgroundImage = CType(resources.GetObject("tab_yosan.BackgroundImage"), System.Drawing.Image)
        Me.tab_yosan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tab_yosan.Controls.Add(Me.Panel17)
        Me.tab_yosan.Controls.Add(Me.tab_label_yosan)
        Me.tab_yosan.Location = New System.Drawing.Point(269, 4)
        Me.tab_yosan.Name = "tab_yosan"
        Me.tab_yosan.Size = New System.Drawing.Size(70, 20)
        Me.tab_yosan.TabIndex = 3
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.Transparent
        Me.Panel17.BackgroundImage = CType(resources.GetObject("Panel17.BackgroundImage"), System.Drawing.Image)
        Me.Panel17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel17.Enabled = False
        Me.Panel17.Location = New System.Drawing.Point(10, 3)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(14, 14)
        Me.Panel17.TabIndex = 15
        '
        'tab_label_yosan
        '
        Me.tab_label_yosan.AutoSize = True
        Me.tab_label_yosan.Location = New System.Drawing.Point(31, 5)
        Me.tab_label_yosan.Name = "tab_label_yosan"
        Me.tab_label_yosan.Size = New System.Drawing.Size(29, 12)
        Me.tab_label_yosan.TabIndex = 0
        Me.tab_label_yosan.Text = "予算"
        '
        'tab_home
        '
        Me.tab_home.BackColor = System.Drawing.Color.Transparent
        Me.tab_home.BackgroundImage = CType(resources.GetObject("tab_home.BackgroundImage"), System.Drawing.Image)
        Me.tab_home.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tab_home.Controls.Add(Me.Panel16)
        Me.tab_home.Controls.Add(Me.tab_label_home)
        Me.tab_home.Location = New System.Drawing.Point(6, 4)
        Me.tab_home.Name = "tab_home"
        Me.tab_home.Size = New System.Drawing.Size(79, 20)
        Me.tab_home.TabIndex = 0
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.Transparent
        Me.Panel16.BackgroundImage = CType(resources.GetObject("Panel16.BackgroundImage"), System.Drawing.Image)
        Me.Panel16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel16.Enabled = False
        Me.Panel16.Location = New System.Drawing.Point(10, 3)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(14, 14)
        Me.Panel16.TabIndex = 15
        '
        'tab_label_home
        '
        Me.tab_label_home.AutoSize = True
        Me.tab_label_home.Location = New System.Drawing.Point(32, 5)
        Me.tab_label_home.Name = "tab_label_home"
        Me.tab_label_home.Size = New System.Drawing.Size(35, 12)
        Me.tab_label_home.TabIndex = 0
        Me.tab_label_home.Text = "ホーム"
        '
        'tab_memo
        '
        Me.tab_memo.BackColor = System.Drawing.Color.Transparent
        Me.tab_memo.BackgroundImage = CType(resources.GetObject("tab_memo.BackgroundImage"), System.Drawing.Image)
        Me.tab_memo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tab_memo.Controls.Add(Me.Panel18)
        Me.tab_memo.Controls.Add(Me.tab_label_memo)
        Me.tab_memo.Location = New System.Drawing.Point(340, 4)
        Me.tab_memo.Name = "tab_memo"
        Me.tab_memo.Size = New System.Drawing.Size(70, 20)
        Me.tab_memo.TabIndex = 4
        Me.tab_memo.Tag = "tab_4"
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.Transparent
        Me.Panel18.BackgroundImage = CType(resources.GetObject("Panel18.BackgroundImage"), System.Drawing.Image)
        Me.Panel18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel18.Enabled = False
        Me.Panel18.Location = New System.Drawing.Point(10, 3)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(14, 14)
        Me.Panel18.TabIndex = 15
        '
        'tab_label_memo
        '
        Me.tab_label_memo.AutoSize = True
        Me.tab_label_memo.Location = New System.Drawing.Point(34, 5)
        Me.tab_label_memo.Name = "tab_label_memo"
        Me.tab_label_memo.Size = New System.Drawing.Size(22, 12)
        Me.tab_label_memo.TabIndex = 0
        Me.tab_label_memo.Text = "メモ"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackgroundImage = CType(resources.GetObject("StatusStrip1.BackgroundImage"), System.Drawing.Image)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status_bar, Me.progressBar, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 411)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(731, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'status_bar
        '
        Me.status_bar.BackColor = System.Drawing.Color.Transparent
        Me.status_bar.Name = "status_bar"
        Me.status_bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.status_bar.Size = New System.Drawing.Size(707, 17)
        Me.status_bar.Spring = True
        Me.status_bar.Text = "  "
        Me.status_bar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'progressBar
        '
        Me.progressBar.Name = "progressBar"
        Me.progressBar.Size = New System.Drawing.Size(100, 16)
        Me.progressBar.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(9, 17)
        Me.ToolStripStatusLabel1.Text = " "
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.BackgroundImage = CType(resources.GetObject("MenuStrip1.BackgroundImage"), System.Drawing.Image)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menu_file, Me.menu_tool, Me.menu_help})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MdiWindowListItem = Me.menu_file
        Me.MenuStrip1.MinimumSize = New System.Drawing.Size(0, 25)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(731, 25)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menu_file
        '
        Me.menu_file.AccessibleName = ""
        Me.menu_file.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.menu_file.CheckOnClick = True
        Me.menu_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.データのバックアップToolStripMenuItem2, Me.データのcsv出力ToolStripMenuItem, Me.データのxml出力ToolStripMenuItem, Me.ToolStripSeparator8, Me.CsvデータのインポートToolStripMenuItem, Me.ToolStripSeparator6, Me.印刷プレビューToolStripMenuItem, Me.ToolStripSeparator9, Me.終了ToolStripMenuItem2})
        Me.menu_file.Name = "menu_file"
        Me.menu_file.ShortcutKeyDisplayString = ""
        Me.menu_file.ShowShortcutKeys = False
        Me.menu_file.Size = New System.Drawing.Size(66, 21)
        Me.menu_file.Text = "ファイル(&F)"
        '
        'データのバックアップToolStripMenuItem2
        '
        Me.データのバックアップToolStripMenuItem2.Image = CType(resources.GetObject("データのバックアップToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.データのバックアップToolStripMenuItem2.Name = "データのバックアップToolStripMenuItem2"
        Me.データのバックアップToolStripMenuItem2.Size = New System.Drawing.Size(196, 22)
        Me.データのバックアップToolStripMenuItem2.Text = "データのバックアップ(&B)"
        '
        'データのcsv出力ToolStripMenuItem
        '
        Me.データのcsv出力ToolStripMenuItem.Image = CType(resources.GetObject("データのcsv出力ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.データのcsv出力ToolStripMenuItem.Name = "データのcsv出力ToolStripMenuItem"
        Me.データのcsv出力ToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.データのcsv出力ToolStripMenuItem.Text = "データのcsv出力(&C)"
        '
        'データのxml出力ToolStripMenuItem
        '
        Me.データのxml出力ToolStripMenuItem.Image = CType(resources.GetObject("データのxml出力ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.データのxml出力ToolStripMenuItem.Name = "データのxml出力ToolStripMenuItem"
        Me.データのxml出力ToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.データのxml出力ToolStripMenuItem.Text = "データのxml出力(&D)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(193, 6)
        '
        'CsvデータのインポートToolStripMenuItem
        '
        Me.CsvデータのインポートToolStripMenuItem.Name = "CsvデータのインポートToolStripMenuItem"
        Me.CsvデータのインポートToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.CsvデータのインポートToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.CsvデータのインポートToolStripMenuItem.Text = "csvデータのインポート"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(193, 6)
        '
        '印刷プレビューToolStripMenuItem
        '
        Me.印刷プレビューToolStripMenuItem.Enabled = False
        Me.印刷プレビューToolStripMenuItem.Image = CType(resources.GetObject("印刷プレビューToolStripMenuItem.Image"), System.Drawing.Image)
        Me.印刷プレビューToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.印刷プレビューToolStripMenuItem.Name = "印刷プレビューToolStripMenuItem"
        Me.印刷プレビューToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.印刷プレビューToolStripMenuItem.Text = "印刷プレビュー"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(193, 6)
        '
        '終了ToolStripMenuItem2
        '
        Me.終了ToolStripMenuItem2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.終了ToolStripMenuItem2.Name = "終了ToolStripMenuItem2"
        Me.終了ToolStripMenuItem2.Size = New System.Drawing.Size(196, 22)
        Me.終了ToolStripMenuItem2.Text = "終了(&X)"
        '
        'menu_tool
        '
        Me.menu_tool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.口座の登録削除ToolStripMenuItem, Me.ToolStripSeparator2, Me.費目内訳の編集ToolStripMenuItem, Me.口座種別の編集ToolStripMenuItem, Me.ToolStripSeparator4, Me.ユーザ設定の編集ToolStripMenuItem, Me.月初めの設定ToolStripMenuItem, Me.表の配色を変更ToolStripMenuItem})
        Me.menu_tool.Name = "menu_tool"
        Me.menu_tool.Size = New System.Drawing.Size(61, 21)
        Me.menu_tool.Text = "ツール(&T)"
        '
        '口座の登録削除ToolStripMenuItem
        '
        Me.口座の登録削除ToolStripMenuItem.Name = "口座の登録削除ToolStripMenuItem"
        Me.口座の登録削除ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.口座の登録削除ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.口座の登録削除ToolStripMenuItem.Text = "口座の登録・削除(&E)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(195, 6)
        '
        '費目内訳の編集ToolStripMenuItem
        '
        Me.費目内訳の編集ToolStripMenuItem.Name = "費目内訳の編集ToolStripMenuItem"
        Me.費目内訳の編集ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.費目内訳の編集ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.費目内訳の編集ToolStripMenuItem.Text = "費目・内訳の編集(&C)"
        '
        '口座種別の編集ToolStripMenuItem
        '
        Me.口座種別の編集ToolStripMenuItem.Name = "口座種別の編集ToolStripMenuItem"
        Me.口座種別の編集ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.口座種別の編集ToolStripMenuItem.Text = "口座種別の編集(&A)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(195, 6)
        '
        'ユーザ設定の編集ToolStripMenuItem
        '
        Me.ユーザ設定の編集ToolStripMenuItem.Name = "ユーザ設定の編集ToolStripMenuItem"
        Me.ユーザ設定の編集ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ユーザ設定の編集ToolStripMenuItem.Text = "ユーザ設定の編集(&U)"
        '
        '月初めの設定ToolStripMenuItem
        '
        Me.月初めの設定ToolStripMenuItem.Name = "月初めの設定ToolStripMenuItem"
        Me.月初めの設定ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.月初めの設定ToolStripMenuItem.Text = "月初めの設定（&M)"
        '
        '表の配色を変更ToolStripMenuItem
        '
        Me.表の配色を変更ToolStripMenuItem.Name = "表の配色を変更ToolStripMenuItem"
        Me.表の配色を変更ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.表の配色を変更ToolStripMenuItem.Text = "表の配色を変更"
        '
        'menu_help
        '
        Me.menu_help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.バージョン情報ToolStripMenuItem1, Me.最新バージョンのチェックToolStripMenuItem, Me.ToolStripSeparator1, Me.バグレポートToolStripMenuItem1})
        Me.menu_help.Name = "menu_help"
        Me.menu_help.ShortcutKeyDisplayString = "(H)"
        Me.menu_help.Size = New System.Drawing.Size(62, 21)
        Me.menu_help.Text = "ヘルプ(&H)"
        '
        'バージョン情報ToolStripMenuItem1
        '
        Me.バージョン情報ToolStripMenuItem1.Name = "バージョン情報ToolStripMenuItem1"
        Me.バージョン情報ToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.バージョン情報ToolStripMenuItem1.Text = "バージョン情報(&A)"
        '
        '最新バージョンのチェックToolStripMenuItem
        '
        Me.最新バージョンのチェックToolStripMenuItem.Name = "最新バージョンのチェックToolStripMenuItem"
        Me.最新バージョンのチェックToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.最新バージョンのチェックToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.最新バージョンのチェックToolStripMenuItem.Text = "最新バージョンのチェック"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(195, 6)
        '
        'バグレポートToolStripMenuItem1
        '
        Me.バグレポートToolStripMenuItem1.Name = "バグレポートToolStripMenuItem1"
        Me.バグレポートToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.バグレポートToolStripMenuItem1.Text = "バグレポート(&B)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.MemoControl)
        Me.Panel1.Controls.Add(Me.YosanControl)
        Me.Panel1.Controls.Add(Me.InputControl)
        Me.Panel1.Controls.Add(Me.SearchControl)
        Me.Panel1.Controls.Add(Me.HomeControl)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(731, 362)
        Me.Panel1.TabIndex = 20
        '
        'MemoControl
        '
        Me.MemoControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoControl.Location = New System.Drawing.Point(0, 0)
        Me.MemoControl.Name = "MemoControl"
        Me.MemoControl.Size = New System.Drawing.Size(731, 362)
        Me.MemoControl.TabIndex = 16
        Me.MemoControl.Visible = False
        '
        'YosanControl
        '
        Me.YosanControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.YosanControl.Location = New System.Drawing.Point(0, 0)
        Me.YosanControl.Name = "YosanControl"
        Me.YosanControl.Size = New System.Drawing.Size(731, 362)
        Me.YosanControl.TabIndex = 20
        Me.YosanControl.Visible = False
        '
        'InputControl
        '
        Me.InputControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InputControl.Location = New System.Drawing.Point(0, 0)
        Me.InputControl.Name = "InputControl"
        Me.InputControl.Size = New System.Drawing.Size(731, 362)
        Me.InputControl.TabIndex = 18
        Me.InputControl.Visible = False
        '
        'SearchControl
        '
        Me.SearchControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchControl.Location = New System.Drawing.Point(0, 0)
        Me.SearchControl.Name = "SearchControl"
        Me.SearchControl.Size = New System.Drawing.Size(731, 362)
        Me.SearchControl.TabIndex = 19
        Me.SearchControl.Visible = False
        '
        'HomeControl
        '
        Me.HomeControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomeControl.Location = New System.Drawing.Point(0, 0)
        Me.HomeControl.Name = "HomeControl"
        Me.HomeControl.Size = New System.Drawing.Size(731, 362)
        Me.HomeControl.TabIndex = 21
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        '収支BindingSource1
        '
        Me.収支BindingSource1.DataMember = "収支"
        Me.収支BindingSource1.DataSource = Me.AccountDataSet
        '
        '収支TableAdapter
        '
        Me.収支TableAdapter.ClearBeforeFill = True
        '
        'mainForm
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(731, 433)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lb_total_money)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(4000, 4000)
        Me.MinimumSize = New System.Drawing.Size(720, 460)
        Me.Name = "mainForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "main_form"
        CType(Me.収支BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountDataSetBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.right_menu.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.memoRightClick.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.tab_search.ResumeLayout(False)
        Me.tab_search.PerformLayout()
        Me.tab_input.ResumeLayout(False)
        Me.tab_input.PerformLayout()
        Me.tab_yosan.ResumeLayout(False)
        Me.tab_yosan.PerformLayout()
        Me.tab_home.ResumeLayout(False)
        Me.tab_home.PerformLayout()
        Me.tab_memo.ResumeLayout(False)
        Me.tab_memo.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.収支BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents status_bar As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menu_file As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_tool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents menu_help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents lb_total_money As System.Windows.Forms.Label
    Friend WithEvents 口座の登録削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 費目内訳の編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 口座種別の編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ユーザ設定の編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents right_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 月初めの設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents progressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents データのバックアップToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents バグレポートToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データのバックアップToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents バグレポートToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データのxml出力ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データのcsv出力ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountDataSet As caldelix.accountDataSet
    Friend WithEvents AccountDataSetBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 収支BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 収支TableAdapter As caldelix.accountDataSetTableAdapters.収支TableAdapter
    Friend WithEvents 収支BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents CsvデータのインポートToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 印刷プレビューToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 最新バージョンのチェックToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents memoRightClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 切り取りToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼り付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全て選択ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents キャンセルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents tab_yosan As System.Windows.Forms.Panel
    Friend WithEvents tab_input As System.Windows.Forms.Panel
    Friend WithEvents tab_search As System.Windows.Forms.Panel
    Friend WithEvents tab_home As System.Windows.Forms.Panel
    Friend WithEvents tab_label_home As System.Windows.Forms.Label
    Friend WithEvents tab_memo As System.Windows.Forms.Panel
    Friend WithEvents tab_label_memo As System.Windows.Forms.Label
    Friend WithEvents tab_label_yosan As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents tab_label_search As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents tab_label_input As System.Windows.Forms.Label
    Friend WithEvents InputControl As InputControl
    Friend WithEvents SearchControl As SearchControl
    Friend WithEvents YosanControl As YosanControl
    Friend WithEvents HomeControl As HomeControl
    Friend WithEvents MemoControl As MemoControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents 表の配色を変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
