''' <summary>
''' account.mdb の型付きデータセット。mainForm の BindingSource が 収支 テーブルを DataMember にする。
''' </summary>
<System.ComponentModel.DesignerCategory("code")> _
Partial Public Class accountDataSet
    Inherits System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "accountDataSet"
        Me.Tables.Add("収支")
    End Sub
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
