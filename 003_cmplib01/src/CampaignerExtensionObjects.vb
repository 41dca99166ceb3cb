''' <summary>
''' Typed serializable list of ICampaignerExtensionObject built on CollectionBase; the indexer casts
''' entries from the inner list, add appends, and remove drops the first equal entry and ignores a
''' missing one.
''' </summary>
<Serializable()> Public Class CampaignerExtensionObjects
    Inherits System.Collections.CollectionBase

    Default Public Property item(ByVal index As Integer) As ICampaignerExtensionObject
        Get
            Return CType(Me.InnerList(index), ICampaignerExtensionObject)
        End Get
        Set(ByVal Value As ICampaignerExtensionObject)
            Me.InnerList(index) = Value
        End Set
    End Property

    Public Sub add(ByVal value As ICampaignerExtensionObject)
        Me.InnerList.Add(value)
    End Sub

    Public Sub remove(ByVal obj As ICampaignerExtensionObject)
        Me.InnerList.Remove(obj)
    End Sub

End Class
