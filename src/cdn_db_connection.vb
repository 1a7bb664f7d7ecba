' Runs SQL against a Jet database file named account.mdb under the data folder, through one OleDb
' connection that the instance owns. exec_sql, get_value and exec_param_sql open the connection
' just before they execute and close it in Finally, so it stays closed between calls. The two fill
' methods leave opening and closing to the data adapter. The fields ds, cm and da are replaced on
' every call, so a later call overwrites what an earlier one left there.
Imports System.Data.OleDb
Imports System.IO
Public Class cdn_db_connection
    Public ds As DataSet = New DataSet("table")
    ''' <summary>
    ''' GetFullPath resolves the relative folder against the process's current directory when the
    ''' instance is built, so the database location depends on where the program was started.
    ''' </summary>
    Public pathStr As String = Path.GetFullPath("./data/")
    Public cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + _
                pathStr + "account.mdb;User ID=Admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
    Public cm As OleDbCommand

    Public da As OleDbDataAdapter

    Public sqlUserIsExist As OleDbCommand = cn.CreateCommand()

    Public Function fill_dataset(ByVal sqlStr As String) As DataSet
        ' A fresh DataSet on each call keeps rows from an earlier query from being merged into
        ' this result.
        ds = New DataSet
        da = New OleDbDataAdapter(sqlStr, cn)
        ' Fill opens the closed connection itself and closes it again when it finishes, so no Open
        ' call is needed here.
        da.Fill(ds)
        da.Dispose()
        Return ds
    End Function

    Public Sub exec_sql(ByVal sqlStr As String)
        cm = cn.CreateCommand()
        cm.CommandText = sqlStr

        cn.Open()
        Try
            cm.ExecuteNonQuery()
        Finally
            cn.Close()
            cm.Dispose()
        End Try
    End Sub

    Public Function get_value(ByVal sqlStr As String) As String
        Dim result As String = ""

        cm = cn.CreateCommand()
        cm.CommandText = sqlStr

        cn.Open()
        Try
            ' ExecuteScalar returns the first column of the first row; with no rows it returns
            ' Nothing, and the function then returns result unchanged.
            Dim o As Object = cm.ExecuteScalar()
            If Not o Is Nothing Then
                result = o.ToString()
            End If
        Finally
            cn.Close()
            cm.Dispose()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' 値を ? のパラメータで(並べた順に)渡して SQL文を実行する
    ''' </summary>
    Public Sub exec_param_sql(ByVal sqlStr As String, ByVal ParamArray values() As Object)
        cm = cn.CreateCommand()
        cm.CommandText = sqlStr
        For Each v As Object In values
            ' OleDb binds parameters by position and ignores their names, so every parameter can
            ' be named "?"; the number and order of values must match the ? marks in sqlStr.
            cm.Parameters.AddWithValue("?", v)
        Next

        cn.Open()
        Try
            cm.ExecuteNonQuery()
        Finally
            cn.Close()
            cm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 値を ? のパラメータで(並べた順に)渡して SELECT し、結果の DataSet を返す
    ''' </summary>
    Public Function fill_param_dataset(ByVal sqlStr As String, ByVal ParamArray values() As Object) As DataSet
        ds = New DataSet
        da = New OleDbDataAdapter(sqlStr, cn)
        For Each v As Object In values
            da.SelectCommand.Parameters.AddWithValue("?", v)
        Next
        da.Fill(ds)
        da.Dispose()
        Return ds
    End Function

End Class
