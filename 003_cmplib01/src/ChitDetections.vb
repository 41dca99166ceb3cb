''' <summary>
''' Typed list of ChitDetection built on CollectionBase. The indexer casts entries from the inner
''' list and Add appends. contains tests by Equals, which is reference identity because
''' ChitDetection does not override it.
''' </summary>
<Serializable()> Public Class ChitDetections
    Inherits System.Collections.CollectionBase

    Default Public Property Item(ByVal index As Integer) As ChitDetection
        Get
            Return CType(Me.InnerList(index), ChitDetection)
        End Get
        Set(ByVal Value As ChitDetection)
            Me.InnerList(index) = Value
        End Set
    End Property

    Public Sub Add(ByRef item As ChitDetection)
        Me.InnerList.Add(item)
    End Sub

    Function contains(ByRef item As ChitDetection) As Boolean
        Return Me.InnerList.Contains(item)
    End Function

End Class
