' Typed list of StatusItem objects owned by one StatusList; adding or removing an item sets or
' clears its Parent and makes the owner redraw its items.
Public Class StatusCollection
    Inherits CollectionBase
    Private Parent As StatusList
    Friend Sub New(ByVal Parent As StatusList)
        MyBase.new()
        Me.Parent = Parent
    End Sub
    Public Function IndexOf(ByVal Item As StatusItem) As Int16
        ' Returns -1 when the item is absent.
        Return CShort(List.IndexOf(Item))
    End Function
    Default Public ReadOnly Property Item(ByVal Index As Integer) As StatusItem
        Get
            Return CType(List.Item(Index), StatusItem)
        End Get
    End Property
    Public Function Contains(ByVal item As StatusItem) As Boolean
        Return List.Contains(item)
    End Function

    Public Function Add(ByVal item As StatusItem) As Integer
        ' List.Add already runs OnInsertComplete, which draws before Parent is set; the call at
        ' the end draws again with it set.
        Add = List.Add(item)
        item.Parent = Me.Parent
        Parent.DrawItems()
    End Function

    Public Sub Remove(ByVal item As StatusItem)
        List.Remove(item)
        item.Parent = Nothing
        Parent.DrawItems()
    End Sub
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        MyBase.OnInsert(index, value)
        Parent.DrawItems()
        Parent.Invalidate()
    End Sub
End Class
