''' <summary>
''' Ordered list of boundaries built on CollectionBase, with typed indexing, add, remove, bulk
''' deselection and a deep Clone by binary serialization. The two Friend passes forward to each
''' boundary: one saves its drawing path into the serializable point array, and the other rebuilds
''' the path from that array.
''' </summary>
<Serializable()> Public Class GenericBoundaries
    Inherits CollectionBase
    Implements ICloneable

    Public Sub DeselectAll()
        ' Elements are cast to GenericBoundary as they are enumerated, so any other type in the
        ' inner list throws InvalidCastException.
        For Each bound As GenericBoundary In Me.InnerList
            bound.IsSelected = False
        Next
    End Sub

#Region " Cloning "

    Public Function Clone() As Object Implements ICloneable.Clone

        Dim newBoundaries As New GenericBoundaries
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream(1000)
        Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, sc)
        bf.Serialize(ms, Me)
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        newBoundaries = bf.Deserialize(ms)
        ms.Close()
        Return newBoundaries

    End Function

#End Region

    Friend Sub SetPathToPoints()
        For Each GB As GenericBoundary In Me.InnerList
            GB.SetBoundaryPathToPoints()
        Next
    End Sub

    Friend Sub SetPointsToPath()
        For Each GB As GenericBoundary In Me.InnerList
            GB.SetBoundaryPointsToPath()
        Next
    End Sub

    Default Public Property Item(ByVal index As Integer) As GenericBoundary
        Get
            Return CType(Me.InnerList(index), GenericBoundary)
        End Get
        Set(ByVal Value As GenericBoundary)
            Me.InnerList(index) = Value
        End Set
    End Property

    Public Sub Add(ByVal bound As GenericBoundary)
        Me.InnerList.Add(bound)
    End Sub

    Public Sub Remove(ByVal bound As GenericBoundary)
        ' Removes the first element equal to bound, and does nothing if none is found.
        Me.InnerList.Remove(bound)
    End Sub

End Class
