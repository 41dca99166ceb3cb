''' <summary>
''' Typed serializable list of IChitMember built on CollectionBase. The indexer, add and remove
''' delegate to the inner list; contains instead walks the list itself, calling each stored item's
''' Equals with the argument and returning True at the first match.
''' </summary>
<System.Serializable()> Public Class ChitMembers
    Inherits System.Collections.CollectionBase


    Default Public Property item(ByVal index As Integer) As IChitMember
        Get
            Return CType(Me.InnerList.Item(index), IChitMember)

        End Get
        Set(ByVal Value As IChitMember)
            Me.InnerList.Item(index) = Value

        End Set
    End Property

    Public Sub add(ByVal value As IChitMember)
        Me.InnerList.Add(value)
    End Sub

    Public Sub remove(ByVal obj As IChitMember)
        Me.InnerList.Remove(obj)
    End Sub
    Public Function contains(ByRef obj As Object) As Boolean
        Dim myobj As Object
        For Each myobj In Me.InnerList
            If myobj.Equals(obj) Then
                Return True
            End If
        Next
        Return False

    End Function
End Class
