''' <summary>
''' Holds one resource type's stock: current local amount, ceiling and per-step accrual, with
''' ResourcePool as its typed CollectionBase list. The localAmount setter clamps to maxAmount. A new
''' item has a maximum of 0, so any positive amount assigned before maxAmount is set becomes 0, and
''' lowering maxAmount later does not shrink an amount already stored. Example: with max 10,
''' assigning 13 stores 10. Negative amounts are not clamped. InstallationChit.GenerateResources
''' adds accrueAmount to each item and relies on this ceiling. The list's index, add and remove
''' delegate to the inner ArrayList.
''' </summary>
<Serializable()> _
Public Class ResourcePoolItem
    Private _resourceType As cmplib01.ResourceType
    Private _localAmount As Integer
    Private _maxAmount As Integer
    Private _accrueAmount As Integer

    Public Property accrueAmount() As Integer
        Get
            Return Me._accrueAmount
        End Get
        Set(ByVal Value As Integer)
            Me._accrueAmount = Value
        End Set
    End Property

    Public Property maxAmount() As Integer
        Get
            Return Me._maxAmount
        End Get
        Set(ByVal Value As Integer)
            Me._maxAmount = Value
        End Set
    End Property

    Public Property resourceTypeptr() As ResourceType
        Get
            Return Me._resourceType

        End Get
        Set(ByVal Value As ResourceType)
            Me._resourceType = Value
        End Set
    End Property

    Public Property localAmount() As Integer
        Get
            Return Me._localAmount
        End Get
        Set(ByVal Value As Integer)
            Me._localAmount = Value
            If Me._localAmount > Me._maxAmount Then
                Me._localAmount = Me._maxAmount
            End If
        End Set
    End Property

End Class

<Serializable()> Public Class ResourcePool
    Inherits System.Collections.CollectionBase

    Default Public Property item(ByVal index As Integer) As ResourcePoolItem
        Get
            Return CType(Me.InnerList(index), ResourcePoolItem)
        End Get
        Set(ByVal Value As ResourcePoolItem)
            Me.InnerList(index) = Value
        End Set
    End Property

    Public Sub add(ByVal value As ResourcePoolItem)
        Me.InnerList.Add(value)
    End Sub

    Public Sub remove(ByVal obj As ResourcePoolItem)
        Me.InnerList.Remove(obj)
    End Sub
End Class
