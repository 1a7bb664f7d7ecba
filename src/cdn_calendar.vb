Namespace cdn_calendar
    ''' <summary>
    ''' ホームタブの月カレンダー
    ''' 日付はグリッドのセル(日曜はじまり6週分)で、マウスでなぞった日付の範囲を選択できる
    ''' </summary>
    Public Class cdn_calendar

        '日付の選択を終えた時(マウスボタンを離した時)に発生する
        Public Event SelectionDateChange(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

        '表示中の月の1日
        Private show_month As Date
        '左上のセル(1日を含む週の日曜日)の日付
        Private first_date As Date
        'ドラッグを始めたセルの日付
        Private drag_start As Date

        '曜日と前後の月の日付の文字色
        Public Property sunday_color As Color = Color.Red
        ''' <summary>
        ''' Used in dg_calendar_CellFormatting, where the out-of-month color takes precedence over
        ''' the weekend colors.
        ''' </summary>
        Public Property saturday_color As Color = Color.Blue
        Public Property disable_color As Color = Color.Gray

        ''' <summary>
        ''' The getter reads only lb_prev; the setter changes both buttons so they stay equal.
        ''' </summary>
        Public Property ButtonForeColor As Color
            Get
                Return lb_prev.ForeColor
            End Get
            Set(ByVal value As Color)
                lb_prev.ForeColor = value
                lb_next.ForeColor = value
            End Set
        End Property

        Public Property CalendarBackGroundColor As Color
            Get
                Return dg_calendar.BackgroundColor
            End Get
            Set(ByVal value As Color)
                dg_calendar.BackgroundColor = value
            End Set
        End Property

        Public Property CalendarCellColor As Color
            Get
                Return dg_calendar.DefaultCellStyle.BackColor
            End Get
            Set(ByVal value As Color)
                dg_calendar.DefaultCellStyle.BackColor = value
            End Set
        End Property

        Public Property CalendarGridColor As Color
            Get
                Return dg_calendar.GridColor
            End Get
            Set(ByVal value As Color)
                dg_calendar.GridColor = value
            End Set
        End Property

        Public Property TitleBackgroundColor As Color
            Get
                Return pl_title.BackColor
            End Get
            Set(ByVal value As Color)
                pl_title.BackColor = value
            End Set
        End Property

        Public Property TitleForeColor As Color
            Get
                Return lb_title.ForeColor
            End Get
            Set(ByVal value As Color)
                lb_title.ForeColor = value
            End Set
        End Property

        '今日の日付を下に表示し、今日のセルを太字にする
        Public Property ShowToday As Boolean
            Get
                ' Also decides in CellFormatting whether today's cell is drawn bold.
                Return lb_today.Visible
            End Get
            Set(ByVal value As Boolean)
                lb_today.Visible = value
            End Set
        End Property

        '下に表示する今日の日付の文字列
        Public Property today As String
            Get
                ' Only display text; the bold cell is still chosen by Date.Today, whatever this
                ' text says.
                Return lb_today.Text
            End Get
            Set(ByVal value As String)
                lb_today.Text = value
            End Set
        End Property

        ''' <summary>
        ''' 今日のある月を表示する(選択なし)
        ''' </summary>
        Public Sub CalendarInitial()
            ' set_month also clears the selection, so no day is selected afterwards.
            set_month(Date.Today)
        End Sub

        ''' <summary>
        ''' 今日のある月を表示して今日を選択する
        ''' </summary>
        Public Sub cal_today_select()
            set_month(Date.Today)
            ' Day offset from the grid's first Sunday. For example, n = 17 gives row 17 \ 7 = 2
            ' and column 17 Mod 7 = 3 (Wednesday).
            Dim n As Integer = (Date.Today - first_date).Days
            ' Today is always inside the grid, since the 1st lies in row 0 and at most 6 + 31 = 37
            ' of the 42 cells are needed.
            dg_calendar.Rows(n \ 7).Cells(n Mod 7).Selected = True
        End Sub

        '選択している最初の日付
        Public Function SelectionStart() As Date
            ' Needs at least one selected cell; with none, indexing the empty list throws.
            Return selected_dates()(0)
        End Function

        '選択している最後の日付
        Public Function SelectionEnd() As Date
            Dim dates As List(Of Date) = selected_dates()
            Return dates(dates.Count - 1)
        End Function

        '選択している日数
        Public Function SelectionCount() As Integer
            ' Each cell is one day, so the cell count is the number of selected days.
            Return dg_calendar.SelectedCells.Count
        End Function

        Private Function selected_dates() As List(Of Date)
            Dim dates As New List(Of Date)
            ' SelectedCells does not come in date order, which is why the list is sorted
            ' afterwards.
            For Each c As DataGridViewCell In dg_calendar.SelectedCells
                dates.Add(cell_date(c.RowIndex, c.ColumnIndex))
            Next
            dates.Sort()
            Return dates
        End Function

        Private Function cell_date(ByVal row As Integer, ByVal col As Integer) As Date
            ' Every cell position maps to a date as an offset from first_date; for example, row 2
            ' and column 3 give first_date plus 17 days.
            Return first_date.AddDays(row * 7 + col)
        End Function

        ''' <summary>
        ''' targetDate の月の表(日〜土の7列×6週)を作って表示する
        ''' 1日より前は前月の、末日より後は翌月の日付で埋める
        ''' </summary>
        Private Sub set_month(ByVal targetDate As Date)
            ' Any day of the month is reduced to the 1st, so month navigation always starts from a
            ' valid day.
            show_month = New Date(targetDate.Year, targetDate.Month, 1)
            ' With Sunday first, Weekday returns 1 for Sunday up to 7 for Saturday. If the 1st is
            ' a Wednesday (4), AddDays(-3) reaches the Sunday before it; if the 1st is a Sunday,
            ' it stays in place.
            first_date = show_month.AddDays(1 - Weekday(show_month, FirstDayOfWeek.Sunday))

            Dim table As New DataTable("calTable")
            ' The column order Sunday to Saturday matches the column offsets that cell_date adds.
            For Each youbi As String In New String() {"日", "月", "火", "水", "木", "金", "土"}
                table.Columns.Add(New DataColumn(youbi, GetType(String)))
            Next
            ' Always 6 rows of 7 days, which covers every month, including a 31-day month that
            ' starts on a Saturday.
            For i As Integer = 0 To 5
                Dim row As DataRow = table.NewRow
                For j As Integer = 0 To 6
                    ' Only the day number is stored in each cell; every date is recovered through
                    ' cell_date, so first_date must already be set for this month.
                    row(j) = cell_date(i, j).Day.ToString
                Next
                table.Rows.Add(row)
            Next
            ' Rebinding regenerates the columns, which is why the sort mode is set again below.
            dg_calendar.DataSource = table

            For Each clm As DataGridViewColumn In dg_calendar.Columns
                ' Sorting by a header click would reorder the rows and break the mapping from row
                ' and column to date.
                clm.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' The title shows the year and then the month, without zero padding.
            lb_title.Text = show_month.ToString("yyyy年M月")
            ' The new binding may leave a cell selected, so the selection is cleared.
            dg_calendar.ClearSelection()
        End Sub

        '前月
        Private Sub lb_prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb_prev.Click
            ' AddMonths from the 1st always gives a valid date.
            set_month(show_month.AddMonths(-1))
        End Sub

        '翌月
        Private Sub lb_next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb_next.Click
            set_month(show_month.AddMonths(1))
        End Sub

        '土日・前後の月の日付の文字色と、今日の太字
        Private Sub dg_calendar_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dg_calendar.CellFormatting
            ' The date comes from the cell's position, not from its text.
            Dim d As Date = cell_date(e.RowIndex, e.ColumnIndex)
            ' Comparing only the month is enough, because the 42 cells never reach the same month
            ' number in another year.
            If d.Month <> show_month.Month Then
                e.CellStyle.ForeColor = disable_color
            ElseIf d.DayOfWeek = DayOfWeek.Sunday Then
                e.CellStyle.ForeColor = sunday_color
            ElseIf d.DayOfWeek = DayOfWeek.Saturday Then
                e.CellStyle.ForeColor = saturday_color
            Else
                ' Weekdays in the shown month use the control's own ForeColor.
                e.CellStyle.ForeColor = Me.ForeColor
            End If
            If ShowToday And d = Date.Today Then
                e.CellStyle.Font = New Font(dg_calendar.Font, FontStyle.Bold)
            End If
        End Sub

        'ドラッグの開始
        Private Sub dg_calendar_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg_calendar.CellMouseDown
            ' A RowIndex of -1 means the header row; a press there keeps the previous drag_start.
            If e.RowIndex >= 0 Then
                drag_start = cell_date(e.RowIndex, e.ColumnIndex)
            End If
        End Sub

        'ドラッグ中は開始日からマウスのある日までを選択する
        Private Sub dg_calendar_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg_calendar.CellMouseMove
            ' The selection is only updated while the left button is held, and it is recomputed
            ' from drag_start on each move.
            If e.RowIndex >= 0 And e.Button = MouseButtons.Left Then
                select_range(drag_start, cell_date(e.RowIndex, e.ColumnIndex))
            End If
        End Sub

        'ボタンを離した日までを選択して、選択の変更を知らせる
        Private Sub dg_calendar_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg_calendar.CellMouseUp
            ' The event is raised only when the button is released over a date cell, and the mouse
            ' arguments are passed on unchanged.
            If e.RowIndex >= 0 Then
                select_range(drag_start, cell_date(e.RowIndex, e.ColumnIndex))
                RaiseEvent SelectionDateChange(Me, e)
            End If
        End Sub

        '2つの日付の間(両端を含む)のセルを選択する
        Private Sub select_range(ByVal d1 As Date, ByVal d2 As Date)
            ' Every one of the 42 cells is visited so that cells outside the range are deselected.
            For Each r As DataGridViewRow In dg_calendar.Rows
                For Each c As DataGridViewCell In r.Cells
                    Dim d As Date = cell_date(c.RowIndex, c.ColumnIndex)
                    ' Either order works: dragging from the 20th back to the 15th gives d1 = 20
                    ' and d2 = 15, and the second test selects the 15th through the 20th.
                    c.Selected = (d >= d1 And d <= d2) Or (d >= d2 And d <= d1)
                Next
            Next
        End Sub
    End Class
End Namespace
