<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class bug_report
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
        Me.tx_report = New System.Windows.Forms.TextBox()
        Me.bt_send = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "不具合の内容を入力して送信してください"
        '
        'tx_report
        '
        Me.tx_report.Location = New System.Drawing.Point(14, 32)
        Me.tx_report.Multiline = True
        Me.tx_report.Name = "tx_report"
        Me.tx_report.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tx_report.Size = New System.Drawing.Size(360, 160)
        Me.tx_report.TabIndex = 1
        '
        'bt_send
        '
        Me.bt_send.BackColor = System.Drawing.Color.Transparent
        Me.bt_send.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.bt_send.FlatAppearance.BorderSize = 0
        Me.bt_send.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_send.Location = New System.Drawing.Point(110, 204)
        Me.bt_send.Name = "bt_send"
        Me.bt_send.Size = New System.Drawing.Size(80, 25)
        Me.bt_send.TabIndex = 2
        Me.bt_send.Text = "送信"
        Me.bt_send.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.bt_st_half
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(200, 204)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 25)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "キャンセル"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'bug_report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(388, 242)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.bt_send)
        Me.Controls.Add(Me.tx_report)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "bug_report"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "バグレポート"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tx_report As System.Windows.Forms.TextBox
    Friend WithEvents bt_send As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
