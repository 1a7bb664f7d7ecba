<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class csv_import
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tx_file_path = New System.Windows.Forms.TextBox()
        Me.bt_select = New System.Windows.Forms.Button()
        Me.bt_import = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "取り込むcsvファイル（入力日,費目,内訳,口座名称,収支,備考）"
        '
        'tx_file_path
        '
        Me.tx_file_path.Location = New System.Drawing.Point(14, 34)
        Me.tx_file_path.Name = "tx_file_path"
        Me.tx_file_path.Size = New System.Drawing.Size(290, 19)
        Me.tx_file_path.TabIndex = 1
        '
        'bt_select
        '
        Me.bt_select.Location = New System.Drawing.Point(310, 32)
        Me.bt_select.Name = "bt_select"
        Me.bt_select.Size = New System.Drawing.Size(60, 23)
        Me.bt_select.TabIndex = 2
        Me.bt_select.Text = "参照..."
        Me.bt_select.UseVisualStyleBackColor = True
        '
        'bt_import
        '
        Me.bt_import.BackColor = System.Drawing.Color.Transparent
        Me.bt_import.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_import.FlatAppearance.BorderSize = 0
        Me.bt_import.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_import.Location = New System.Drawing.Point(104, 70)
        Me.bt_import.Name = "bt_import"
        Me.bt_import.Size = New System.Drawing.Size(80, 25)
        Me.bt_import.TabIndex = 3
        Me.bt_import.Text = "インポート"
        Me.bt_import.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(200, 70)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 25)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "閉じる"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'csv_import
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(384, 110)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.bt_import)
        Me.Controls.Add(Me.bt_select)
        Me.Controls.Add(Me.tx_file_path)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "csv_import"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "csvデータのインポート"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tx_file_path As System.Windows.Forms.TextBox
    Friend WithEvents bt_select As System.Windows.Forms.Button
    Friend WithEvents bt_import As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
