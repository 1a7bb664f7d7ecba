' Stand-in for the Jet (Access) SQL engine behind System.Data.OleDb: the program's Jet SQL, as the
' files write it, rewritten for SQLite, and SQLite's results turned back into what Jet returns under
' ja-JP settings. Dates are stored as sortable text yyyy/MM/dd HH:mm:ss in columns declared TEXT_DATE
' (src/data/account.sql), so comparing, LIKE and Mid work on that text as Jet does on the date.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module JetSql
        ''' <summary>日付列の宣言型。Mono.Data.Sqlite は TEXT で始まる型を文字列のまま返す</summary>
        Friend Const DateType As String = "TEXT_DATE"
        Private Const StoredDate As String = "yyyy/MM/dd HH:mm:ss"
        Private ReadOnly ja As CultureInfo = CultureInfo.GetCultureInfo("ja-JP")
        ''' <summary>書き換えの間、文字列リテラルは \x01番号\x01 に置き換えておく</summary>
        Private ReadOnly Mark As String = ChrW(1)
        Private ReadOnly MarkedText As String = Mark & "(\d+)" & Mark
        Private Const Ic As RegexOptions = RegexOptions.IgnoreCase

        ''' <summary>
        ''' Jet の SQL を SQLite の SQL にする。dateParams には日付列に入る ? の番号(1から)が入る
        ''' </summary>
        Friend Function Translate(ByVal jet As String, ByVal dateColumns As HashSet(Of String), ByVal dateParams As HashSet(Of Integer)) As String
            Dim texts As New List(Of String)
            Dim s As String = MaskTexts(jet, texts)
            s = TopToLimit(s)
            s = DateFunctions(s, texts)
            s = MidOfDateComparedWithDate(s, texts)
            s = Regex.Replace(s, "#([^#]*)#", Function(m) DateText(JetDate(m.Groups(1).Value), texts))
            s = ReplaceCalls(s, "isnull", Function(a) "((" & a & ") IS NULL)")
            s = ReplaceCalls(s, "year", Function(a) "CAST(substr(" & a & ",1,4) AS INTEGER)")
            s = ReplaceCalls(s, "month", Function(a) "CAST(substr(" & a & ",6,2) AS INTEGER)")
            s = ReplaceCalls(s, "day", Function(a) "CAST(substr(" & a & ",9,2) AS INTEGER)")
            s = Regex.Replace(s, "\bmid\s*\(", "substr(", Ic)
            Dim n As Integer = 0
            s = Regex.Replace(s, "\?", Function(m)
                                          n += 1
                                          Return "@p" & n
                                      End Function)
            DateTextIntoDateColumns(s, texts, dateColumns, dateParams)
            Return Regex.Replace(s, MarkedText, Function(m) texts(CInt(m.Groups(1).Value)))
        End Function

        ''' <summary>'...' の文字列リテラルを印に置き換える('' は文字列中の ')</summary>
        Private Function MaskTexts(ByVal sql As String, ByVal texts As List(Of String)) As String
            Return Regex.Replace(sql, "'(?:[^']|'')*'", Function(m) Keep(m.Value, texts))
        End Function

        Private Function Keep(ByVal literal As String, ByVal texts As List(Of String)) As String
            texts.Add(literal)
            Return Mark & (texts.Count - 1) & Mark
        End Function

        ''' <summary>#...# の日付。時刻だけなら Jet と同じく 1899/12/30 のその時刻</summary>
        Private Function JetDate(ByVal literal As String) As Date
            ' Date literals between # are read with ja-JP settings here, whereas Jet SQL always
            ' reads them in the US month/day/year order.
            Dim d As Date = Date.Parse(literal.Trim(), ja, DateTimeStyles.NoCurrentDateDefault)
            If d.Date = Date.MinValue Then
                Return #12/30/1899#.Add(d.TimeOfDay)
            End If
            Return d
        End Function

        Private Function DateText(ByVal d As Date, ByVal texts As List(Of String)) As String
            Return Keep("'" & d.ToString(StoredDate, CultureInfo.InvariantCulture) & "'", texts)
        End Function

        Private Function TextOf(ByVal marked As String, ByVal texts As List(Of String)) As String
            Dim literal As String = texts(CInt(marked))
            Return literal.Substring(1, literal.Length - 2).Replace("''", "'")
        End Function

        ''' <summary>SELECT TOP n ... は末尾の LIMIT n にする</summary>
        Private Function TopToLimit(ByVal s As String) As String
            Dim m As Match = Regex.Match(s, "^\s*select\s+top\s+(\d+)\s", Ic)
            If Not m.Success Then
                Return s
            End If
            ' Jet's TOP n also returns rows tied with the last one on the ORDER BY columns, so it
            ' can give more than n rows; LIMIT n here always stops at n.
            Return "SELECT " & s.Substring(m.Length) & " LIMIT " & m.Groups(1).Value
        End Function

        ''' <summary>Date() + n、Date()、Now()、DateAdd('m',n,日付) は実行時の日時の値にする</summary>
        Private Function DateFunctions(ByVal s As String, ByVal texts As List(Of String)) As String
            ' Only Date() plus a whole-number literal is folded into a date; other arithmetic such
            ' as Date() - 1 reaches SQLite as arithmetic on the date text, whereas Jet computes a
            ' date for it.
            s = Regex.Replace(s, "\bdate\(\)\s*\+\s*(\d+)", Function(m) DateText(Today.AddDays(CInt(m.Groups(1).Value)), texts), Ic)
            s = Regex.Replace(s, "\bdate\(\)", Function(m) DateText(Today, texts), Ic)
            s = Regex.Replace(s, "\bnow\(\)", Function(m) DateText(Now, texts), Ic)
            ' DateAdd is folded only when its interval and date are string literals and its count
            ' is a whole number; any other form passes unchanged to SQLite, which has no DateAdd
            ' function.
            Return Regex.Replace(s, "\bdateadd\(\s*" & MarkedText & "\s*,\s*(-?\d+)\s*,\s*" & MarkedText & "\s*\)",
                                 Function(m) DateText(DateAdd(TextOf(m.Groups(1).Value, texts), CDbl(m.Groups(2).Value), Date.Parse(TextOf(m.Groups(3).Value, texts), ja)), texts), Ic)
        End Function

        ''' <summary>
        ''' Mid(日付,1,10) は日付部分の文字列で、Jet は日付と比べる時に日付(その日の 0:00)として比べる。
        ''' 格納形式にそろえるため ' 00:00:00' を付けて比べる
        ''' </summary>
        Private Function MidOfDateComparedWithDate(ByVal s As String, ByVal texts As List(Of String)) As String
            Return Regex.Replace(s, "\bmid\((\w+),1,10\)\s*(<=|>=|<>|<|>|=)\s*#([^#]*)#",
                                 Function(m) "(substr(" & m.Groups(1).Value & ",1,10) || " & Keep("' 00:00:00'", texts) & ") " & m.Groups(2).Value & " " &
                                     DateText(JetDate(m.Groups(3).Value), texts), Ic)
        End Function

        ''' <summary>name(引数) の呼び出しを、括弧の対応を見て rewrite(引数) に置き換える</summary>
        Private Function ReplaceCalls(ByVal s As String, ByVal name As String, ByVal rewrite As Func(Of String, String)) As String
            Dim call_ As New Regex("\b" & name & "\s*\(", Ic)
            Dim m As Match = call_.Match(s)
            While m.Success
                Dim argStart As Integer = m.Index + m.Length
                Dim depth As Integer = 1
                Dim i As Integer = argStart
                While depth > 0
                    If s(i) = "("c Then depth += 1
                    If s(i) = ")"c Then depth -= 1
                    i += 1
                End While
                s = s.Substring(0, m.Index) & rewrite(s.Substring(argStart, i - 1 - argStart)) & s.Substring(i)
                m = call_.Match(s, m.Index)
            End While
            Return s
        End Function

        ''' <summary>
        ''' 日付列に書く・比べる文字列(INSERT の値、列 = '...')は Jet と同じく日付として読み、格納形式にそろえる。
        ''' ? ならその番号を dateParams に入れる
        ''' </summary>
        Private Sub DateTextIntoDateColumns(ByVal s As String, ByVal texts As List(Of String), ByVal dateColumns As HashSet(Of String), ByVal dateParams As HashSet(Of Integer))
            Dim values As New List(Of String)
            Dim ins As Match = Regex.Match(s, "^\s*insert\s+into\s+[^(]+\(([^)]*)\)\s*values\s*\((.*)\)\s*$", Ic Or RegexOptions.Singleline)
            If ins.Success Then
                Dim cols() As String = ins.Groups(1).Value.Split(","c)
                Dim vals() As String = ins.Groups(2).Value.Split(","c)
                For i As Integer = 0 To Math.Min(cols.Length, vals.Length) - 1
                    If dateColumns.Contains(cols(i).Trim()) Then values.Add(vals(i).Trim())
                Next
            End If
            For Each m As Match In Regex.Matches(s, "([\w.]+)\s*(?:=|<>|<=|>=|<|>)\s*(" & Mark & "\d+" & Mark & "|@p\d+)")
                If dateColumns.Contains(m.Groups(1).Value.Substring(m.Groups(1).Value.LastIndexOf("."c) + 1)) Then values.Add(m.Groups(2).Value)
            Next
            Dim d As Date
            For Each v As String In values
                Dim lit As Match = Regex.Match(v, "^" & MarkedText & "$")
                If lit.Success AndAlso Date.TryParse(TextOf(lit.Groups(1).Value, texts), ja, DateTimeStyles.None, d) Then
                    texts(CInt(lit.Groups(1).Value)) = "'" & d.ToString(StoredDate, CultureInfo.InvariantCulture) & "'"
                ElseIf v.StartsWith("@p") Then
                    dateParams.Add(CInt(v.Substring(2)))
                End If
            Next
        End Sub

        ''' <summary>パラメータの値。日付は格納形式の文字列、日付列に入る文字列も日付として読んでそろえる</summary>
        Friend Function ParameterValue(ByVal value As Object, ByVal intoDateColumn As Boolean) As Object
            Dim d As Date
            If TypeOf value Is Date Then
                Return CDate(value).ToString(StoredDate, CultureInfo.InvariantCulture)
            ElseIf intoDateColumn AndAlso TypeOf value Is String AndAlso Date.TryParse(CStr(value), ja, DateTimeStyles.None, d) Then
                Return d.ToString(StoredDate, CultureInfo.InvariantCulture)
            End If
            Return value
        End Function

        ''' <summary>
        ''' Jet が返す値にする: 日付列は Date、式の数値は Jet の通貨型の集計と同じく Decimal。
        ''' Yes/No (YESNO) は Mono.Data.Sqlite が Boolean で返す
        ''' </summary>
        Friend Function JetValue(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
            Dim v As Object = r.GetValue(i)
            Dim declared As String = r.GetDataTypeName(i)
            If TypeOf v Is String AndAlso declared = DateType Then
                Return Date.Parse(CStr(v), ja)
            ElseIf (TypeOf v Is Long OrElse TypeOf v Is Double) AndAlso String.IsNullOrEmpty(declared) Then
                ' Untyped integers such as COUNT results become Decimal here, whereas Jet returns
                ' COUNT as a Long, which OleDb hands back as Int32.
                Return Convert.ToDecimal(v)
            End If
            Return v
        End Function

        ''' <summary>
        ''' 結果を DataTable にする。名前のない式の列は Jet と同じく Expr1000, Expr1001...(1000 + 列番号)、
        ''' 同じ名前の列には 1, 2... を付ける。列の型は値の型(型がまちまちなら Object)
        ''' </summary>
        Friend Function ReadTable(ByVal r As SqliteDataReader, ByVal tableName As String) As DataTable
            Dim table As New DataTable(tableName)
            Dim names As New List(Of String)
            Dim taken As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To r.FieldCount - 1
                Dim name As String = r.GetName(i)
                If Not Regex.IsMatch(name, "^\w+$") Then name = "Expr" & (1000 + i)
                Dim unique As String = name
                Dim k As Integer = 0
                While Not taken.Add(unique)
                    k += 1
                    unique = name & k
                End While
                names.Add(unique)
            Next
            Dim rows As New List(Of Object())
            While r.Read()
                Dim row(r.FieldCount - 1) As Object
                For i As Integer = 0 To r.FieldCount - 1
                    row(i) = JetValue(r, i)
                Next
                rows.Add(row)
            End While
            For i As Integer = 0 To names.Count - 1
                Dim t As Type = Nothing
                For Each row As Object() In rows
                    If row(i) Is DBNull.Value Then Continue For
                    If t Is Nothing Then
                        t = row(i).GetType()
                    ElseIf t IsNot row(i).GetType() Then
                        t = GetType(Object)
                    End If
                Next
                ' With no rows, every column gets type Object here, while OleDbDataAdapter.Fill
                ' takes column types from the provider's result schema even when no row comes
                ' back.
                table.Columns.Add(names(i), If(t, GetType(Object)))
            Next
            For Each row As Object() In rows
                table.Rows.Add(row)
            Next
            Return table
        End Function
    End Module

End Namespace
