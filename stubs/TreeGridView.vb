Namespace Global.AdvancedDataGridView
    Public Class TreeGridView
        Inherits System.Windows.Forms.DataGridView
        Public Property ImageList As System.Windows.Forms.ImageList
        Public ReadOnly Property Nodes As New TreeGridNodeCollection(Nothing)
    End Class

    Public Class TreeGridColumn
        Inherits System.Windows.Forms.DataGridViewTextBoxColumn
        Public Property DefaultNodeImage As System.Drawing.Image
    End Class

    Public Class TreeGridNode
        Inherits System.Windows.Forms.DataGridViewRow
        Public Property ImageIndex As Integer
        Public Property Parent As TreeGridNode
        Public ReadOnly Property Nodes As New TreeGridNodeCollection(Me)
    End Class

    Public Class TreeGridNodeCollection
        Private ReadOnly owner As TreeGridNode
        Public Sub New(ByVal owner As TreeGridNode)
            Me.owner = owner
        End Sub
        Public Function Add(ByVal ParamArray values() As Object) As TreeGridNode
            Return New TreeGridNode()
        End Function
        Public Sub Clear()
        End Sub
    End Class
End Namespace
