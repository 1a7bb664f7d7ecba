<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MemoControl
    Inherits System.Windows.Forms.UserControl

    'UserControl は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.lb_keyword_results = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cb_memo_keyword = New System.Windows.Forms.ComboBox()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.tx_memo_keyword = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.bt_new_memo = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lv_index = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.memoRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.名前の変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tx_memo_area = New System.Windows.Forms.RichTextBox()
        Me.memoRightTextClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.切り取りToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼り付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.全て選択ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.キャンセルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lb_txtfile_name = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lb_filename = New System.Windows.Forms.Label()
        Me.lb_count = New System.Windows.Forms.Label()
        Me.bt_mome_text_search = New System.Windows.Forms.Button()
        Me.bt_previous_keyword = New System.Windows.Forms.Button()
        Me.bt_cancel_memo = New System.Windows.Forms.Button()
        Me.bt_next_keyword = New System.Windows.Forms.Button()
        Me.bt_save_memo = New System.Windows.Forms.Button()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.memoRightClick.SuspendLayout()
        Me.memoRightTextClick.SuspendLayout()
        Me.SuspendLayout()
        '
        'lb_keyword_results
        '
        Me.lb_keyword_results.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lb_keyword_results.AutoSize = True
        Me.lb_keyword_results.Location = New System.Drawing.Point(391, 348)
        Me.lb_keyword_results.Name = "lb_keyword_results"
        Me.lb_keyword_results.Size = New System.Drawing.Size(44, 12)
        Me.lb_keyword_results.TabIndex = 16
        Me.lb_keyword_results.Text = "Label24"
        Me.lb_keyword_results.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("MS UI Gothic", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"MS UI Gothic", "MS Pゴシック", "MS ゴシック", "MS P明朝", "MS 明朝", "メイリオ"})
        Me.ComboBox1.Location = New System.Drawing.Point(416, 4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(80, 17)
        Me.ComboBox1.TabIndex = 18
        Me.ComboBox1.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(5, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 12)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "メモ管理エリア"
        '
        'cb_memo_keyword
        '
        Me.cb_memo_keyword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cb_memo_keyword.Enabled = False
        Me.cb_memo_keyword.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.cb_memo_keyword.FormattingEnabled = True
        Me.cb_memo_keyword.Location = New System.Drawing.Point(158, 341)
        Me.cb_memo_keyword.Name = "cb_memo_keyword"
        Me.cb_memo_keyword.Size = New System.Drawing.Size(155, 27)
        Me.cb_memo_keyword.TabIndex = 4
        '
        'TrackBar1
        '
        Me.TrackBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TrackBar1.Location = New System.Drawing.Point(498, 3)
        Me.TrackBar1.Maximum = 30
        Me.TrackBar1.MaximumSize = New System.Drawing.Size(100, 18)
        Me.TrackBar1.Minimum = 7
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(100, 42)
        Me.TrackBar1.TabIndex = 17
        Me.TrackBar1.TabStop = False
        Me.TrackBar1.Value = 13
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Font = New System.Drawing.Font("MS UI Gothic", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(598, 7)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(86, 14)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "右端で折り返す"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.tx_memo_keyword)
        Me.Panel10.Controls.Add(Me.Label23)
        Me.Panel10.Controls.Add(Me.bt_new_memo)
        Me.Panel10.Controls.Add(Me.Label7)
        Me.Panel10.Controls.Add(Me.lv_index)
        Me.Panel10.Location = New System.Drawing.Point(3, 25)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(150, 344)
        Me.Panel10.TabIndex = 0
        '
        'tx_memo_keyword
        '
        Me.tx_memo_keyword.Location = New System.Drawing.Point(3, 20)
        Me.tx_memo_keyword.Name = "tx_memo_keyword"
        Me.tx_memo_keyword.Size = New System.Drawing.Size(140, 19)
        Me.tx_memo_keyword.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 45)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 12)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "ファイル一覧"
        '
        'bt_new_memo
        '
        Me.bt_new_memo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_new_memo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_new_memo.BackgroundImage = My.Resources.Resources.bt_st
        Me.bt_new_memo.FlatAppearance.BorderSize = 0
        Me.bt_new_memo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_new_memo.Location = New System.Drawing.Point(16, 313)
        Me.bt_new_memo.Name = "bt_new_memo"
        Me.bt_new_memo.Size = New System.Drawing.Size(116, 25)
        Me.bt_new_memo.TabIndex = 3
        Me.bt_new_memo.Text = "新規ファイル作成"
        Me.bt_new_memo.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "検索"
        '
        'lv_index
        '
        Me.lv_index.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lv_index.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lv_index.ContextMenuStrip = Me.memoRightClick
        Me.lv_index.FullRowSelect = True
        Me.lv_index.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lv_index.HideSelection = False
        Me.lv_index.LabelEdit = True
        Me.lv_index.Location = New System.Drawing.Point(4, 60)
        Me.lv_index.MultiSelect = False
        Me.lv_index.Name = "lv_index"
        Me.lv_index.Size = New System.Drawing.Size(140, 250)
        Me.lv_index.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv_index.TabIndex = 2
        Me.lv_index.UseCompatibleStateImageBehavior = False
        Me.lv_index.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 115
        '
        'memoRightClick
        '
        Me.memoRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.名前の変更ToolStripMenuItem, Me.ToolStripSeparator1, Me.削除ToolStripMenuItem})
        Me.memoRightClick.Name = "memoRightClick"
        Me.memoRightClick.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.memoRightClick.Size = New System.Drawing.Size(129, 54)
        '
        '名前の変更ToolStripMenuItem
        '
        Me.名前の変更ToolStripMenuItem.Image = My.Resources.Resources.erase3
        Me.名前の変更ToolStripMenuItem.Name = "名前の変更ToolStripMenuItem"
        Me.名前の変更ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.名前の変更ToolStripMenuItem.Text = "名前の変更"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(125, 6)
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.削除ToolStripMenuItem.Text = "削除"
        '
        'tx_memo_area
        '
        Me.tx_memo_area.AcceptsTab = True
        Me.tx_memo_area.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tx_memo_area.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.tx_memo_area.ContextMenuStrip = Me.memoRightTextClick
        Me.tx_memo_area.Cursor = System.Windows.Forms.Cursors.Default
        Me.tx_memo_area.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tx_memo_area.HideSelection = False
        Me.tx_memo_area.Location = New System.Drawing.Point(158, 25)
        Me.tx_memo_area.Name = "tx_memo_area"
        Me.tx_memo_area.ReadOnly = True
        Me.tx_memo_area.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.tx_memo_area.ShowSelectionMargin = True
        Me.tx_memo_area.Size = New System.Drawing.Size(523, 313)
        Me.tx_memo_area.TabIndex = 8
        Me.tx_memo_area.TabStop = False
        Me.tx_memo_area.Text = ""
        '
        'memoRightTextClick
        '
        Me.memoRightTextClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.切り取りToolStripMenuItem, Me.コピーToolStripMenuItem, Me.貼り付けToolStripMenuItem, Me.ToolStripSeparator2, Me.全て選択ToolStripMenuItem, Me.ToolStripSeparator3, Me.保存ToolStripMenuItem, Me.キャンセルToolStripMenuItem})
        Me.memoRightTextClick.Name = "memoRightTextClick"
        Me.memoRightTextClick.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.memoRightTextClick.Size = New System.Drawing.Size(156, 148)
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(152, 6)
        '
        '全て選択ToolStripMenuItem
        '
        Me.全て選択ToolStripMenuItem.Enabled = False
        Me.全て選択ToolStripMenuItem.Name = "全て選択ToolStripMenuItem"
        Me.全て選択ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.全て選択ToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.全て選択ToolStripMenuItem.Text = "全て選択"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(152, 6)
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
        'lb_txtfile_name
        '
        Me.lb_txtfile_name.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lb_txtfile_name.AutoSize = True
        Me.lb_txtfile_name.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_txtfile_name.ForeColor = System.Drawing.Color.DarkGray
        Me.lb_txtfile_name.Location = New System.Drawing.Point(363, 3)
        Me.lb_txtfile_name.Name = "lb_txtfile_name"
        Me.lb_txtfile_name.Size = New System.Drawing.Size(38, 11)
        Me.lb_txtfile_name.TabIndex = 6
        Me.lb_txtfile_name.Text = "文字数"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.DarkGray
        Me.Label1.Location = New System.Drawing.Point(161, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 12)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "ファイル名："
        '
        'lb_filename
        '
        Me.lb_filename.AutoEllipsis = True
        Me.lb_filename.AutoSize = True
        Me.lb_filename.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.lb_filename.Location = New System.Drawing.Point(215, 11)
        Me.lb_filename.Name = "lb_filename"
        Me.lb_filename.Size = New System.Drawing.Size(13, 12)
        Me.lb_filename.TabIndex = 20
        Me.lb_filename.Text = "  "
        '
        'lb_count
        '
        Me.lb_count.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lb_count.AutoEllipsis = True
        Me.lb_count.AutoSize = True
        Me.lb_count.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_count.Location = New System.Drawing.Point(363, 13)
        Me.lb_count.Name = "lb_count"
        Me.lb_count.Size = New System.Drawing.Size(11, 11)
        Me.lb_count.TabIndex = 21
        Me.lb_count.Text = "  "
        '
        'bt_mome_text_search
        '
        Me.bt_mome_text_search.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_mome_text_search.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_mome_text_search.BackgroundImage = My.Resources.Resources.bt_search
        Me.bt_mome_text_search.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bt_mome_text_search.Enabled = False
        Me.bt_mome_text_search.FlatAppearance.BorderSize = 0
        Me.bt_mome_text_search.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_mome_text_search.Location = New System.Drawing.Point(319, 342)
        Me.bt_mome_text_search.Name = "bt_mome_text_search"
        Me.bt_mome_text_search.Size = New System.Drawing.Size(43, 25)
        Me.bt_mome_text_search.TabIndex = 5
        Me.bt_mome_text_search.Text = "検索"
        Me.bt_mome_text_search.UseVisualStyleBackColor = False
        '
        'bt_previous_keyword
        '
        Me.bt_previous_keyword.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_previous_keyword.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_previous_keyword.BackgroundImage = My.Resources.Resources.bt_up_down
        Me.bt_previous_keyword.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_previous_keyword.Enabled = False
        Me.bt_previous_keyword.FlatAppearance.BorderSize = 0
        Me.bt_previous_keyword.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_previous_keyword.Image = My.Resources.Resources.arrow_up
        Me.bt_previous_keyword.Location = New System.Drawing.Point(368, 339)
        Me.bt_previous_keyword.Name = "bt_previous_keyword"
        Me.bt_previous_keyword.Size = New System.Drawing.Size(20, 15)
        Me.bt_previous_keyword.TabIndex = 6
        Me.bt_previous_keyword.UseVisualStyleBackColor = False
        '
        'bt_cancel_memo
        '
        Me.bt_cancel_memo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_cancel_memo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_cancel_memo.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_cancel_memo.Enabled = False
        Me.bt_cancel_memo.FlatAppearance.BorderSize = 0
        Me.bt_cancel_memo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_cancel_memo.Location = New System.Drawing.Point(601, 342)
        Me.bt_cancel_memo.Name = "bt_cancel_memo"
        Me.bt_cancel_memo.Size = New System.Drawing.Size(80, 25)
        Me.bt_cancel_memo.TabIndex = 9
        Me.bt_cancel_memo.Text = "キャンセル"
        Me.bt_cancel_memo.UseVisualStyleBackColor = False
        '
        'bt_next_keyword
        '
        Me.bt_next_keyword.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_next_keyword.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_next_keyword.BackgroundImage = My.Resources.Resources.bt_up_down
        Me.bt_next_keyword.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_next_keyword.Enabled = False
        Me.bt_next_keyword.FlatAppearance.BorderSize = 0
        Me.bt_next_keyword.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_next_keyword.Image = My.Resources.Resources.arrow_down
        Me.bt_next_keyword.Location = New System.Drawing.Point(368, 355)
        Me.bt_next_keyword.Name = "bt_next_keyword"
        Me.bt_next_keyword.Size = New System.Drawing.Size(20, 15)
        Me.bt_next_keyword.TabIndex = 7
        Me.bt_next_keyword.UseVisualStyleBackColor = False
        '
        'bt_save_memo
        '
        Me.bt_save_memo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_save_memo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_save_memo.BackgroundImage = My.Resources.Resources.bt_st
        Me.bt_save_memo.Enabled = False
        Me.bt_save_memo.FlatAppearance.BorderSize = 0
        Me.bt_save_memo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_save_memo.Location = New System.Drawing.Point(480, 342)
        Me.bt_save_memo.Name = "bt_save_memo"
        Me.bt_save_memo.Size = New System.Drawing.Size(116, 25)
        Me.bt_save_memo.TabIndex = 8
        Me.bt_save_memo.Text = "保存"
        Me.bt_save_memo.UseVisualStyleBackColor = False
        '
        'MemoControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lb_count)
        Me.Controls.Add(Me.lb_filename)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lb_keyword_results)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.lb_txtfile_name)
        Me.Controls.Add(Me.tx_memo_area)
        Me.Controls.Add(Me.bt_mome_text_search)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.bt_previous_keyword)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.cb_memo_keyword)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.bt_cancel_memo)
        Me.Controls.Add(Me.bt_next_keyword)
        Me.Controls.Add(Me.bt_save_memo)
        Me.Name = "MemoControl"
        Me.Size = New System.Drawing.Size(685, 371)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.memoRightClick.ResumeLayout(False)
        Me.memoRightTextClick.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lb_keyword_results As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents bt_mome_text_search As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cb_memo_keyword As System.Windows.Forms.ComboBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents bt_cancel_memo As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents bt_save_memo As System.Windows.Forms.Button
    Friend WithEvents bt_next_keyword As System.Windows.Forms.Button
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents tx_memo_keyword As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents bt_new_memo As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lv_index As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents bt_previous_keyword As System.Windows.Forms.Button
    Friend WithEvents tx_memo_area As System.Windows.Forms.RichTextBox
    Friend WithEvents lb_txtfile_name As System.Windows.Forms.Label
    Friend WithEvents memoRightClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 名前の変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents memoRightTextClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 切り取りToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼り付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全て選択ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents キャンセルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lb_filename As System.Windows.Forms.Label
    Friend WithEvents lb_count As System.Windows.Forms.Label

End Class
