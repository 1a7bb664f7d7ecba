Public Class summary_info
    Inherits System.Windows.Forms.Form
    Friend WithEvents lb_in As New System.Windows.Forms.Label
    Friend WithEvents lb_in_future As New System.Windows.Forms.Label
    Friend WithEvents lb_out As New System.Windows.Forms.Label
    Friend WithEvents lb_out_future As New System.Windows.Forms.Label
    Friend WithEvents lb_inout As New System.Windows.Forms.Label
    Friend WithEvents lb_inout_future As New System.Windows.Forms.Label
    Friend WithEvents lb_yosan As New System.Windows.Forms.Label
    Friend WithEvents lb_yosan_future As New System.Windows.Forms.Label
    Friend WithEvents lb_total As New System.Windows.Forms.Label
    Friend WithEvents lb_total_future As New System.Windows.Forms.Label
End Class
