''' <summary>
''' Typed list of SmartWaypoint objects over CollectionBase, with index access, add and remove
''' writing straight to InnerList.
''' </summary>
<Serializable()> Public Class SmartWaypoints
    Inherits CollectionBase
    Default Public Property item(ByVal index As Integer) As SmartWaypoint
        Get
            Return InnerList.Item(index)
        End Get
        Set(ByVal Value As SmartWaypoint)
            InnerList(index) = Value
        End Set
    End Property
    Sub add(ByVal value As SmartWaypoint)
        InnerList.Add(value)
    End Sub
    Sub remove(ByVal obj As SmartWaypoint)
        InnerList.Remove(obj)
    End Sub
End Class
