' Stand-in for System.Data.OleDb with the Microsoft.Jet.OLEDB.4.0 provider (the Access engine that
' reads data/account.mdb). Mono's System.Data.OleDb throws NotImplementedException on every call and
' the Jet engine can't be had, so these classes, declared in source, take the place of the library
' ones and hand the work to SQLite (Mono.Data.Sqlite) on the file the connection string names.
' JetSql.vb turns the program's Jet SQL into SQLite SQL and the results back into Jet's values.
' Only the members the program calls are here.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Jet への接続。接続文字列の Data Source= のファイルを SQLite で開く
    ''' </summary>
    Public Class OleDbConnection
        Friend ReadOnly sqlite As SqliteConnection
        Private dates As HashSet(Of String)

        Public Sub New(ByVal connectionString As String)
            Dim file As String = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            sqlite = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
        End Sub

        ''' <summary>開いている接続を開くと、Jet と同じく例外になる</summary>
        Public Sub Open()
            If sqlite.State = ConnectionState.Open Then
                Throw New InvalidOperationException("接続は既に開いています。")
            End If
            sqlite.Open()
        End Sub

        Public Sub Close()
            sqlite.Close()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Me)
        End Function

        ''' <summary>日付型(TEXT_DATE)と宣言された列の名前。最初に使う時にスキーマから読む</summary>
        Friend ReadOnly Property DateColumns As HashSet(Of String)
            Get
                If dates Is Nothing Then
                    dates = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                    Using c As SqliteCommand = sqlite.CreateCommand()
                        c.CommandText = "SELECT p.name FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type = 'table' AND p.type = '" & JetSql.DateType & "'"
                        Using r As SqliteDataReader = c.ExecuteReader()
                            While r.Read()
                                dates.Add(r.GetString(0))
                            End While
                        End Using
                    End Using
                End If
                Return dates
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Jet の SQL 文。実行時に SQLite の SQL に書き換え、? のパラメータを順に結びつける
    ''' </summary>
    Public Class OleDbCommand
        Private ReadOnly connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Friend Sub New(ByVal connection As OleDbConnection)
            Me.connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = ToSqlite()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>先頭行の先頭列。行がなければ Nothing、NULL なら DBNull</summary>
        Public Function ExecuteScalar() As Object
            Using c As SqliteCommand = ToSqlite()
                Using r As SqliteDataReader = c.ExecuteReader()
                    If Not r.Read() Then
                        Return Nothing
                    End If
                    Return JetSql.JetValue(r, 0)
                End Using
            End Using
        End Function

        ''' <summary>SELECT の結果を Jet の値の表にする</summary>
        Friend Function ReadTable(ByVal tableName As String) As DataTable
            Using c As SqliteCommand = ToSqlite()
                Using r As SqliteDataReader = c.ExecuteReader()
                    Return JetSql.ReadTable(r, tableName)
                End Using
            End Using
        End Function

        Private Function ToSqlite() As SqliteCommand
            Dim dateParams As New HashSet(Of Integer)
            Dim c As SqliteCommand = connection.sqlite.CreateCommand()
            c.CommandText = JetSql.Translate(CommandText, connection.DateColumns, dateParams)
            For i As Integer = 1 To Parameters.values.Count
                c.Parameters.AddWithValue("@p" & i, JetSql.ParameterValue(Parameters.values(i - 1), dateParams.Contains(i)))
            Next
            Return c
        End Function

        Public Sub Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' OleDb のパラメータは名前でなく追加した順に ? へ結びつく
    ''' </summary>
    Public Class OleDbParameterCollection
        Friend ReadOnly values As New List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            values.Add(value)
        End Sub
    End Class

    ''' <summary>
    ''' SELECT の結果で DataSet に表を作る。閉じた接続は Fill が開いて閉じる
    ''' </summary>
    Public Class OleDbDataAdapter
        Public ReadOnly Property SelectCommand As OleDbCommand
        Private ReadOnly connection As OleDbConnection

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            connection = selectConnection
            SelectCommand = selectConnection.CreateCommand()
            SelectCommand.CommandText = selectCommandText
        End Sub

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim opened As Boolean = connection.sqlite.State <> ConnectionState.Open
            If opened Then
                connection.Open()
            End If
            Try
                Dim table As DataTable = SelectCommand.ReadTable(srcTable)
                dataSet.Tables.Add(table)
                Return table.Rows.Count
            Finally
                If opened Then
                    connection.Close()
                End If
            End Try
        End Function

        Public Sub Dispose()
        End Sub
    End Class

End Namespace
