' AdvancedDataGridView の TreeGridView / TreeGridNode / TreeGridColumn の代わり(本物のライブラリは入手できない)。
' 予算タブの [Ex] 一覧が呼ぶ分だけを持つ小さな置き換え: Nodes.Add(値...) で行(ノード)を足し、子ノードは親の行の下に
' 並ぶ。子は閉じた状態で足され、親の先頭セルをクリックすると開閉する。先頭セルには字下げ・開閉記号(+/-)と
' ImageList(ImageIndex) の画像を描く。
Namespace Global.AdvancedDataGridView
    Public Class TreeGridView
        Inherits System.Windows.Forms.DataGridView
        Public Property ImageList As System.Windows.Forms.ImageList
        Public ReadOnly Property Nodes As New TreeGridNodeCollection(Me, Nothing)

        '親の先頭セルのクリックで子の行を開閉する
        Protected Overrides Sub OnCellMouseDown(ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseDown(e)
            If e.ColumnIndex <> 0 OrElse e.RowIndex < 0 OrElse e.Button <> System.Windows.Forms.MouseButtons.Left Then Return
            Dim node As TreeGridNode = TryCast(Rows(e.RowIndex), TreeGridNode)
            If node Is Nothing OrElse node.Nodes.Count = 0 Then Return
            ' Toggling here raises no events, unlike the library's TreeGridView, which raises
            ' NodeExpanding/NodeExpanded and NodeCollapsing/NodeCollapsed.
            node.expanded = Not node.expanded
            node.Nodes.ShowRows(node.expanded)
            InvalidateRow(e.RowIndex)
        End Sub

        'EditProgrammatically の表は利用者の操作では編集に入らない(Mono はセルのクリックで入ってしまう)
        Protected Overrides Sub OnCellBeginEdit(ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
            e.Cancel = EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
            MyBase.OnCellBeginEdit(e)
        End Sub

        '先頭セル: 字下げ、子があれば開閉記号、ノードの画像、文字
        Protected Overrides Sub OnCellPainting(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.ColumnIndex <> 0 OrElse e.RowIndex < 0 Then Return
            Dim node As TreeGridNode = TryCast(Rows(e.RowIndex), TreeGridNode)
            If node Is Nothing Then Return
            e.PaintBackground(e.ClipBounds, False)
            Dim x As Integer = e.CellBounds.X + 2 + node.Level * 16
            Dim midY As Integer = e.CellBounds.Y + e.CellBounds.Height \ 2
            If node.Nodes.Count > 0 Then
                e.Graphics.DrawRectangle(System.Drawing.Pens.Gray, x, midY - 4, 8, 8)
                e.Graphics.DrawLine(System.Drawing.Pens.Black, x + 2, midY, x + 6, midY)
                If Not node.expanded Then e.Graphics.DrawLine(System.Drawing.Pens.Black, x + 4, midY - 2, x + 4, midY + 2)
            End If
            x += 12
            Dim img As System.Drawing.Image = DirectCast(Columns(0), TreeGridColumn).DefaultNodeImage
            If ImageList IsNot Nothing AndAlso node.ImageIndex >= 0 AndAlso node.ImageIndex < ImageList.Images.Count Then img = ImageList.Images(node.ImageIndex)
            If img IsNot Nothing Then
                e.Graphics.DrawImage(img, x, midY - img.Height \ 2, img.Width, img.Height)
                x += img.Width + 2
            End If
            Dim textRect As New System.Drawing.Rectangle(x, e.CellBounds.Y, e.CellBounds.Right - x, e.CellBounds.Height)
            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, e.FormattedValue?.ToString(), e.CellStyle.Font, textRect, e.CellStyle.ForeColor,
                System.Windows.Forms.TextFormatFlags.VerticalCenter Or System.Windows.Forms.TextFormatFlags.Left Or System.Windows.Forms.TextFormatFlags.EndEllipsis)
            e.Handled = True
        End Sub
    End Class

    Public Class TreeGridColumn
        Inherits System.Windows.Forms.DataGridViewTextBoxColumn
        Public Property DefaultNodeImage As System.Drawing.Image
    End Class

    Public Class TreeGridNode
        Inherits System.Windows.Forms.DataGridViewRow
        Public Property ImageIndex As Integer = -1
        Public Property Parent As TreeGridNode
        Public ReadOnly Property Nodes As TreeGridNodeCollection
        Friend expanded As Boolean

        Friend Sub New(ByVal view As TreeGridView, ByVal parent As TreeGridNode)
            Me.Parent = parent
            Nodes = New TreeGridNodeCollection(view, Me)
        End Sub

        Friend ReadOnly Property Level As Integer
            Get
                Return If(Parent Is Nothing, 0, Parent.Level + 1)
            End Get
        End Property

        'このノードと子孫のうち、表の一番下にある行
        Friend Function LastRow() As TreeGridNode
            Return If(Nodes.Count = 0, Me, Nodes.Item(Nodes.Count - 1).LastRow())
        End Function
    End Class

    Public Class TreeGridNodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of TreeGridNode)
        Private ReadOnly view As TreeGridView
        Private ReadOnly owner As TreeGridNode

        Friend Sub New(ByVal view As TreeGridView, ByVal owner As TreeGridNode)
            Me.view = view
            Me.owner = owner
        End Sub

        '値を列の順に持つノードを足す。子ノードは親(とその子孫)の行のすぐ下に入り、親が開いているときだけ見える
        Public Overloads Function Add(ByVal ParamArray values() As Object) As TreeGridNode
            Dim node As New TreeGridNode(view, owner)
            node.CreateCells(view, values)
            Dim index As Integer = If(owner Is Nothing, view.Rows.Count, LastRowIndex() + 1)
            view.Rows.Insert(index, node)
            If owner IsNot Nothing Then node.Visible = owner.expanded AndAlso owner.Visible
            MyBase.Add(node)
            Return node
        End Function

        Protected Overrides Sub ClearItems()
            For Each node As TreeGridNode In Me
                node.Nodes.Clear()
                view.Rows.Remove(node)
            Next
            MyBase.ClearItems()
        End Sub

        Private Function LastRowIndex() As Integer
            Return If(Count = 0, owner, Item(Count - 1).LastRow()).Index
        End Function

        '親の開閉に合わせて子孫の行を出し入れする(開いている子の下だけをさらに出す)
        Friend Sub ShowRows(ByVal show As Boolean)
            For Each node As TreeGridNode In Me
                node.Visible = show
                node.Nodes.ShowRows(show AndAlso node.expanded)
            Next
        End Sub
    End Class
End Namespace
