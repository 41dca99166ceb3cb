''' <summary>
''' Typed list of ElementClass objects over CollectionBase's InnerList. Clone deep-copies the list
''' and every ElementClass in it through one binary serialization round trip.
''' </summary>
<Serializable()> Public Class ElementClasses
    Inherits CollectionBase
    Implements ICloneable

    ' Support cloning of an ElementClasses collection
    Function Clone() As Object Implements System.ICloneable.Clone
        Dim X As New ElementClasses
        Dim BF As Runtime.Serialization.Formatters.Binary.BinaryFormatter 'declare the binary formater thing
        Dim MS As New System.IO.MemoryStream(1000)
        Dim defContext As Runtime.Serialization.StreamingContext = New Runtime.Serialization.StreamingContext( _
                                Runtime.Serialization.StreamingContextStates.Clone)
        BF = New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, defContext)
        BF.Serialize(MS, Me)
        MS.Seek(0, System.IO.SeekOrigin.Begin)
        X = BF.Deserialize(MS)
        MS.Close()
        Return X
    End Function


    Sub [Add](ByVal value As ElementClass)
        ' Writing InnerList directly skips CollectionBase's OnInsert and OnValidate hooks, so
        ' duplicates and Nothing are accepted.
        InnerList.Add(value)
    End Sub
    Default Public Property item(ByVal index As Integer) As ElementClass
        Get
            Return InnerList.Item(index)
        End Get
        Set(ByVal Value As ElementClass)
            InnerList(index) = Value
        End Set

    End Property

    Sub Remove(ByRef value As ElementClass)
        ' Removes the first entry equal to value. Because ElementClass doesn't override Equals,
        ' that means the same instance, and an absent value is ignored.
        InnerList.Remove(value)
    End Sub
End Class
