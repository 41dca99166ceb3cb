''' <summary>
''' Typed list of GenericProperty built on CollectionBase. The indexer returns Nothing for an empty
''' slot and casts anything else. Add appends, and Remove drops the first equal entry and does
''' nothing when none matches.
''' </summary>
<Serializable()> Public Class GenericProperties
    Inherits CollectionBase

    Default Public Property item(ByVal index As Integer) As GenericProperty
        Get
            Dim obj As Object
            obj = Me.InnerList(index)
            If obj Is Nothing Then
                Return Nothing
            End If
            Return CType(obj, GenericProperty)
        End Get
        Set(ByVal Value As GenericProperty)
            Me.InnerList(index) = Value
        End Set
    End Property

    Public Sub Add(ByVal GP As GenericProperty)
        Me.InnerList.Add(GP)
    End Sub

    Public Sub Remove(ByVal GP As GenericProperty)
        Me.InnerList.Remove(GP)
    End Sub

End Class
