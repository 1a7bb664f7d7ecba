Partial Class YosanControl
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents rb_yosan_graph As System.Windows.Forms.RadioButton
    Friend WithEvents yosanMonthGraph As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents bt_yosan_preview As System.Windows.Forms.Button
    Friend WithEvents dgYosanB As System.Windows.Forms.DataGridView
    Friend WithEvents bt_yosan_next As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents bt_yosan_view As System.Windows.Forms.Button
    Friend WithEvents cb_yosan_view As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cb_yosan_cat As System.Windows.Forms.ComboBox
    Friend WithEvents bt_yosan_set As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents bt_y_c As System.Windows.Forms.Button
    Friend WithEvents bt_y_3 As System.Windows.Forms.Button
    Friend WithEvents bt_y_6 As System.Windows.Forms.Button
    Friend WithEvents bt_y_9 As System.Windows.Forms.Button
    Friend WithEvents bt_y_00 As System.Windows.Forms.Button
    Friend WithEvents bt_y_2 As System.Windows.Forms.Button
    Friend WithEvents bt_y_5 As System.Windows.Forms.Button
    Friend WithEvents bt_y_8 As System.Windows.Forms.Button
    Friend WithEvents bt_y_0 As System.Windows.Forms.Button
    Friend WithEvents bt_y_1 As System.Windows.Forms.Button
    Friend WithEvents bt_y_4 As System.Windows.Forms.Button
    Friend WithEvents bt_y_7 As System.Windows.Forms.Button
End Class
