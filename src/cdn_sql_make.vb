''' <summary>
''' 検索タブの条件から抽出用のSQL文を作る
''' </summary>
Public Class cdn_sql_make

    ''' <summary>
    ''' 検索タブの期間・オプションから収支の抽出SQLを作る
    ''' </summary>
    ''' <param name="mode">0:抽出ボタン 1:前の期間 2:次の期間</param>
    Public Function searchSqlMake(ByVal mode As Integer) As String
        Dim sc As SearchControl = mainForm.SearchControl
        Dim sqlStr As String
        Dim groupStr As String = ""
        Dim orderStr As String
        ' allRange is used when search_range is not 1, when no period button is checked, or when a
        ' previous range name is not recognised.
        Dim targetRange As String = "allRange"

        'グループ化する項目
        If mainForm.search_option = 1 And sc.rb_group.Checked = True Then
            If sc.rb_cat.Checked = True Then
                groupStr = "category_name"
            ElseIf sc.rb_det.Checked = True Then
                groupStr = "detail_name"
            ElseIf sc.rb_acc.Checked = True Then
                groupStr = "account_name"
            ElseIf sc.rb_date_group.Checked = True Then
                ' The mid lengths 10, 7 and 4 give day, month and year keys only if the input_date
                ' text begins with a four-digit year.
                groupStr = "mid(input_date,1,10)"
            ElseIf sc.rb_month_group.Checked = True Then
                groupStr = "mid(input_date,1,7)"
            ElseIf sc.rb_year_group.Checked = True Then
                groupStr = "mid(input_date,1,4)"
            End If
        End If

        '抽出項目(合計はin_out_moneyの名前で返す。収支合計の集計が読むため)
        If groupStr = "" Then
            ' The detail column order is date text, category, detail, account, amount, remark, id.
            ' The grids label these by position and hide column 6.
            sqlStr = "SELECT mid(input_date,1,10),category_name,detail_name,account_name,in_out_money,comment_area,id FROM 収支"
            orderStr = " ORDER BY input_date,id"
        Else
            sqlStr = "SELECT " & groupStr & ",sum(in_out_money) AS in_out_money FROM 収支"
            ' GROUP BY and ORDER BY use the same expression, so each key appears once and in key
            ' order.
            orderStr = " GROUP BY " & groupStr & " ORDER BY " & groupStr
        End If
        '期間の条件は "and" で後ろに付くので、where句をここで作っておく(前後移動の条件は先頭に空白が無い)
        sqlStr = sqlStr & " WHERE (category_division = '収入' or category_division = '支出' or category_division = '口座間移動') "

        'キーワード(費目・内訳・口座・備考のどれかに含む、除外の時は含まない)
        If mainForm.search_option = 1 And sc.rb_keyword.Checked = True Then
            ' Single quotes are doubled so they cannot end the literal. % and _ still act as LIKE
            ' wildcards; for example, 食費 becomes LIKE '%食費%'.
            Dim kw As String = " LIKE '%" & sc.cb_search_keyword.Text.Replace("'", "''") & "%'"
            Dim keywordStr As String = "(category_name" & kw & " or detail_name" & kw & " or account_name" & kw & " or comment_area" & kw & ")"
            ' The whole OR group is negated, so a row matching the keyword in any of the four
            ' columns is excluded.
            If sc.ch_remove.Checked = True Then
                keywordStr = "not " & keywordStr
            End If
            ' The WHERE clause above ends with a space, so this "and" joins cleanly.
            sqlStr = sqlStr & "and " & keywordStr & " "
        End If

        If mode = 0 Then
            '期間
            If mainForm.search_range = 1 Then
                If sc.rb_today.Checked = True Then
                    targetRange = "today"
                ElseIf sc.rb_week.Checked = True Then
                    targetRange = "thisWeek"
                ElseIf sc.rb_month.Checked = True Then
                    targetRange = "thisMonth"
                ElseIf sc.rb_year.Checked = True Then
                    targetRange = "thisYear"
                ElseIf sc.rb_custom.Checked = True Then
                    targetRange = "customRange"
                End If
            End If
            ' The end day gets " 23:59:59" so that rows on the last day are included up to its
            ' final second.
            sqlStr = mainForm.ces.setSqlStrings(sqlStr, targetRange, mainForm.monthStartDay, mainForm.monthEndDay & " 23:59:59")
        Else
            '前後の移動は前回の抽出の期間(lbIsRange)と表示中の開始日(lbSqlDate)から
            Select Case sc.lbIsRange.Text
                Case "today"
                    targetRange = "today"
                Case "week"
                    targetRange = "thisWeek"
                Case "month"
                    targetRange = "thisMonth"
                Case "year"
                    targetRange = "thisYear"
            End Select
            ' mode 1 calls setSqlStringsPreNext and any other non-zero mode calls
            ' setSqlStringsNext2. Both start from the date text in lbSqlDate and leave the two
            ' optional arguments at their defaults.
            If mode = 1 Then
                sqlStr = mainForm.ces.setSqlStringsPreNext(sqlStr, targetRange, , , sc.lbSqlDate.Text)
            Else
                sqlStr = mainForm.ces.setSqlStringsNext2(sqlStr, targetRange, , , sc.lbSqlDate.Text)
            End If
        End If

        ' The ordering, or grouping plus ordering, goes last, after the period condition has been
        ' added.
        Return sqlStr & orderStr
    End Function

End Class
