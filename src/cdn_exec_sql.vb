''' <summary>
''' Runs SQL text through OleDb commands, and builds date-range conditions that are appended to a
''' caller's SQL. Each command opens mainForm.cdc.cn only for the call and closes it in Finally.
''' setSqlStrings picks the range relative to the current date or the search pickers. The two shift
''' methods move the range back or forward by one period from an anchor passed as sqlStringDate.
''' Each builder writes the range kind to lbIsRange and the anchor to lbSqlDate, in the same text
''' form the shift methods parse back: a date, or a year number for "thisYear".
''' </summary>
Public Class cdn_exec_sql
    ''' <summary>
    ''' Shared by both execute methods and replaced on each call; it is disposed in Finally, so it
    ''' never stays valid between calls.
    ''' </summary>
    Dim commandCn As OleDb.OleDbCommand

    Public Sub execSql(ByVal sqlStr As String)
        commandCn = mainForm.cdc.cn.CreateCommand()

        commandCn.CommandText = sqlStr
        ' Opened only after the command is prepared, so a failure before this point leaves nothing
        ' open; Finally closes and disposes even when execution throws, and the exception still
        ' reaches the caller.
        mainForm.cdc.cn.Open()
        Try
            commandCn.ExecuteNonQuery()
        Finally
            mainForm.cdc.cn.Close()
            commandCn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as text, or "" when the query yields no row; a
    ''' database null also becomes "" because DBNull.ToString is empty.
    ''' </summary>
    Public Function execSqlReturn(ByVal sqlStr As String) As String
        Dim sqlReturn As Object
        Dim returnStr As String = ""

        commandCn = mainForm.cdc.cn.CreateCommand() 'SELECT成功
        commandCn.CommandText = sqlStr 'SELECT成功
        mainForm.cdc.cn.Open()
        Try
            sqlReturn = commandCn.ExecuteScalar() 'SELECT
            If sqlReturn IsNot Nothing Then
                returnStr = sqlReturn.ToString()
            End If
        Finally
            mainForm.cdc.cn.Close()
            commandCn.Dispose()
        End Try
        Return returnStr
    End Function

    '日付の範囲からSQL文の日付抽出部分(月指定はDB格納日付で指定、給与日で、とかの場合)を作成
    '通常ならスパンからSQL文を作成
    '2014/11/20
    '2014/11/23 where句の記述方法を変えた。
    '2014/11/25  間違えて#なしで日付を置き換えているのを修正(12/5のコードの通り)
    '            +2行
    Public Function setSqlStrings(ByVal sqlStr As String, ByVal targetRange As String, Optional ByVal monthstartday As String = "", Optional ByVal monthendday As String = "") As String
        ' Every builder advances the progress bar by exactly one step, whichever range is chosen.
        mainForm.progressBar.PerformStep()
        Dim today As Date

        Dim year As Integer
        Dim month As Integer

        Dim endDay As Date
        Dim startDay As Date
        ' A targetRange outside these six cases falls through, returning sqlStr unchanged and
        ' leaving both labels as they were.
        Select Case targetRange
            Case "today"
                today = DateTime.Today
                ' Matches rows whose input_date text begins with today's date as produced by the
                ' default Date-to-String conversion.
                sqlStr = sqlStr & " and input_date LIKE '" & today & "%'"

                mainForm.SearchControl.lbIsRange.Text = "today"
                mainForm.SearchControl.lbSqlDate.Text = Convert.ToString(today)
            Case "thisWeek"

                Dim d As Date = DateTime.Today
                startDay = firstDayOfThisWeek(d)

                ' Half-open range of seven days from Monday; for a Thursday (DayOfWeek 4) the
                ' start is three days back, so Monday to Sunday are included.
                sqlStr = sqlStr & " and input_date >= #" & startDay & "# AND input_date < #" & startDay.AddDays(7) & "#"

                mainForm.SearchControl.lbIsRange.Text = "week"
                mainForm.SearchControl.lbSqlDate.Text = startDay.ToString()
            Case "thisMonth"

                ' The month bounds come from the caller as text and are inclusive at both ends;
                ' the start becomes the anchor for later shifts.
                sqlStr = sqlStr & " and input_date >= #" & monthstartday & "# AND input_date <= #" & monthendday & "#"
                mainForm.SearchControl.lbIsRange.Text = "month"
                mainForm.SearchControl.lbSqlDate.Text = monthstartday
            Case "thisYear"
                today = DateTime.Today
                year = today.Year
                ' A prefix match on the four-digit year, so the anchor stored is just the year
                ' number.
                sqlStr = sqlStr & " and input_date like '" & year & "%'"
                mainForm.SearchControl.lbIsRange.Text = "year"
                mainForm.SearchControl.lbSqlDate.Text = year.ToString()
            Case "allRange"
                ' No condition is added; the anchor is cleared because an unbounded range cannot
                ' be shifted.
                sqlStr = sqlStr
                mainForm.SearchControl.lbIsRange.Text = "all"
                mainForm.SearchControl.lbSqlDate.Text = ""
            Case "customRange"

                'make where statement local
                startDay = mainForm.SearchControl.DateTimePicker1.Value.Date

                endDay = mainForm.SearchControl.DateTimePicker2.Value.Date
                ' Adding a day and using < keeps rows with any time on the last chosen day.
                endDay = endDay.AddDays(1)
                sqlStr = sqlStr & " and input_date >= #" & startDay & "# AND input_date < #" & endDay & "#"

                mainForm.SearchControl.lbIsRange.Text = "custom"
                mainForm.SearchControl.lbSqlDate.Text = ""
        End Select
        Return sqlStr
    End Function

    ''' <summary>
    ''' 日時を受けて、その週の月曜日(起点になる日)を返す
    ''' </summary>
    ''' <param name="d">日時</param>
    Public Shared Function firstDayOfThisWeek(ByVal d As Date) As Date
        ' DayOfWeek runs from Sunday = 0 to Saturday = 6, while weeks here start on Monday, so
        ' Sunday steps back six days and Saturday (Case Else) steps back five.
        Select Case CInt(d.DayOfWeek)
            Case 0
                Return d.AddDays(-6)
            Case 1
                Return d.Date
            Case 2
                Return d.AddDays(-1)
            Case 3
                Return d.AddDays(-2)
            Case 4
                Return d.AddDays(-3)
            Case 5
                Return d.AddDays(-4)
            Case Else
                Return d.AddDays(-5)
        End Select
    End Function

    '1つ前の範囲への移動。
    '月の時前月、年の時前年。
    '2014/12/17
    Public Function setSqlStringsPreNext(ByVal sqlStr As String, ByVal targetRange As String, Optional ByVal monthstartday As String = "", Optional ByVal monthendday As String = "", Optional ByVal sqlStringDate As String = "") As String
        ' Steps back one period from the anchor; "allRange" and "customRange" have no case and
        ' return sqlStr unchanged.
        mainForm.progressBar.PerformStep()
        Dim year As Integer
        Dim month As Integer

        Dim today As Date

        Dim startDay As Date
        Select Case targetRange
            Case "today"
                today = System.Convert.ToDateTime(sqlStringDate)
                Dim d As Date = today.AddDays(-1)

                ' One day before the anchor, matched by the same date-text prefix as the "today"
                ' case.
                sqlStr = sqlStr & "and input_date LIKE '" & d & "%'"

                mainForm.SearchControl.lbIsRange.Text = "today"
                mainForm.SearchControl.lbSqlDate.Text = Convert.ToString(d)
            Case "thisWeek"
                today = DateTime.Today

                Dim sqlStringDate2 As Date
                sqlStringDate2 = System.Convert.ToDateTime(sqlStringDate)
                Dim startDay2 As Date
                startDay2 = sqlStringDate2.AddDays(-7)
                Dim endDay As Date
                endDay = System.Convert.ToDateTime(sqlStringDate)

                ' The seven days ending just before the anchor; if the anchor is a Monday, that is
                ' the previous Monday-to-Sunday week.
                sqlStr = sqlStr & "and input_date >= #" & startDay2 & "# AND input_date < #" & endDay & "#"

                mainForm.SearchControl.lbIsRange.Text = "week"
                mainForm.SearchControl.lbSqlDate.Text = startDay2.ToString()

            Case "thisMonth"
                Dim s As Date
                s = System.Convert.ToDateTime(sqlStringDate)

                ' One month back to the anchor, with the anchor itself excluded; AddMonths clamps
                ' the day, so an anchor on day 31 gives day 30 in a 30-day month.
                sqlStr = sqlStr & "and input_date >= #" & s.AddMonths(-1).ToString() & "# AND input_date < #" & s & "#"

                mainForm.SearchControl.lbIsRange.Text = "month"
                mainForm.SearchControl.lbSqlDate.Text = s.AddMonths(-1).ToString()

            Case "thisYear"
                ' The anchor must be an integer year; other text makes Convert.ToInt32 throw a
                ' FormatException.
                sqlStr = sqlStr & "and input_date like '" & System.Convert.ToInt32(sqlStringDate) - 1 & "%'"

                mainForm.SearchControl.lbIsRange.Text = "year"
                mainForm.SearchControl.lbSqlDate.Text = (System.Convert.ToInt32(sqlStringDate) - 1).ToString()

        End Select
        Return sqlStr
    End Function


    '1つ次の範囲へ移動
    '追加2 2014/12/05
    Public Function setSqlStringsNext2(ByVal sqlStr As String, ByVal targetRange As String, Optional ByVal monthstartday As String = "", Optional ByVal monthendday As String = "", Optional ByVal sqlStringDate As String = "") As String
        ' Steps forward one period; any targetRange other than the first three, including
        ' "allRange" and "customRange", is handled as a year.
        mainForm.progressBar.PerformStep()
        Dim year As Integer
        Dim month As Integer

        Dim today As Date

        If targetRange = "today" Then
            today = System.Convert.ToDateTime(sqlStringDate)


            Dim d As Date = today.AddDays(1)

            sqlStr = sqlStr & "and input_date LIKE '" & d & "%'"


            mainForm.SearchControl.lbIsRange.Text = "today"
            mainForm.SearchControl.lbSqlDate.Text = Convert.ToString(d)

        ElseIf targetRange = "thisWeek" Then
            Dim endDay As Date
            Dim startDay As Date

            today = DateTime.Today
            'make where statement local
            startDay = System.Convert.ToDateTime(sqlStringDate)
            ' The window is anchor plus 7 up to, but not including, anchor plus 14: the week after
            ' the one starting at the anchor.
            startDay = startDay.AddDays(7)

            endDay = System.Convert.ToDateTime(sqlStringDate)
            endDay = endDay.AddDays(14)

            'only way by oledb

            sqlStr = sqlStr & "and input_date >= #" & startDay & "# AND input_date < #" & endDay & "#"

            mainForm.SearchControl.lbIsRange.Text = "week"
            mainForm.SearchControl.lbSqlDate.Text = startDay.ToString()
        ElseIf targetRange = "thisMonth" Then
            Dim s As Date

            'make where statement local
            s = System.Convert.ToDateTime(sqlStringDate)

            ' One to two months after the anchor, end excluded; the new start is stored so
            ' repeated steps keep advancing.
            sqlStr = sqlStr & "and input_date >= #" & s.AddMonths(1).ToString() & "# AND input_date < #" & s.AddMonths(2).ToString() & "#"


            mainForm.SearchControl.lbIsRange.Text = "month"
            mainForm.SearchControl.lbSqlDate.Text = s.AddMonths(1).ToString()
        Else
            'make where statement local
            sqlStr = sqlStr & "and input_date like '" & System.Convert.ToInt32(sqlStringDate) + 1 & "%'"


            mainForm.SearchControl.lbIsRange.Text = "year"
            mainForm.SearchControl.lbSqlDate.Text = (System.Convert.ToInt32(sqlStringDate) + 1).ToString()
        End If
        Return sqlStr

    End Function
End Class
