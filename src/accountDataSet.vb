''' <summary>
''' account.mdb の型付きデータセット。mainForm の BindingSource が 収支 テーブルを DataMember にする。
''' </summary>
<System.ComponentModel.DesignerCategory("code")> _
Partial Public Class accountDataSet
    Inherits System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "accountDataSet"
        Me.Tables.Add(New 収支DataTable())
    End Sub

    Public ReadOnly Property 収支() As 収支DataTable
        Get
            Return CType(Me.Tables("収支"), 収支DataTable)
        End Get
    End Property

    Partial Public Class 収支DataTable
        Inherits System.Data.DataTable

        Public Sub New()
            MyBase.New("収支")
            Dim idColumn As DataColumn = Me.Columns.Add("id", GetType(Integer))
            idColumn.AutoIncrement = True
            Me.Columns.Add("input_date", GetType(Date))
            Me.Columns.Add("in_out_money", GetType(Decimal))
            Me.Columns.Add("account_name", GetType(String))
            Me.Columns.Add("category_name", GetType(String))
            Me.Columns.Add("detail_name", GetType(String))
            Me.Columns.Add("comment_area", GetType(String))
            Me.Columns.Add("category_division", GetType(String))
            Me.PrimaryKey = New DataColumn() {idColumn}
        End Sub
    End Class
End Class

Namespace accountDataSetTableAdapters
    ''' <summary>
    ''' 収支 テーブルのテーブルアダプタ
    ''' </summary>
    <System.ComponentModel.DesignerCategory("code")> _
    Partial Public Class 収支TableAdapter
        Inherits System.ComponentModel.Component

        Public Property ClearBeforeFill As Boolean
    End Class
End Namespace
