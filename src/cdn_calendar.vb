Namespace cdn_calendar
    ''' <summary>
    ''' ホームタブの月カレンダー
    ''' </summary>
    Public Class cdn_calendar
        Inherits System.Windows.Forms.UserControl

        Public Event SelectionDateChange(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Public Property ButtonForeColor As Color
        Public Property CalendarBackGroundColor As Color
        Public Property CalendarCellColor As Color
        Public Property CalendarGridColor As Color
        Public Property TitleBackgroundColor As Color
        Public Property TitleForeColor As Color
        Public Property ShowToday As Boolean
        Public Property today As String
        Public Property sunday_color As Color
        Public Property saturday_color As Color
        Public Property disable_color As Color

        Public Sub CalendarInitial()
        End Sub

        Public Sub cal_today_select()
        End Sub

        Public Function SelectionStart() As Date
            Return Date.Today
        End Function

        Public Function SelectionEnd() As Date
            Return Date.Today
        End Function

        Public Function SelectionCount() As Integer
            Return 0
        End Function
    End Class
End Namespace
