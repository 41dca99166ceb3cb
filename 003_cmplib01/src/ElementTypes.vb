''' <summary>
''' Typed list of ElementType definitions on CollectionBase. Clone returns a deep copy in which
''' every contained ElementType is a new object.
''' </summary>
<Serializable()> Public Class ElementTypes
    Inherits CollectionBase
    Implements ICloneable

    ' Support cloning of an ElementTypes collection
    Function Clone() As Object Implements System.ICloneable.Clone
        Dim X As New ElementTypes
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

    Default Public Property Item(ByVal index As Int32) As ElementType
        Get
            ' Indexes InnerList directly, so an index below 0 or at or past Count throws
            ' ArgumentOutOfRangeException.
            Return InnerList.Item(index)
        End Get
        Set(ByVal Value As ElementType)
            InnerList(index) = Value
        End Set
    End Property

    Sub [Add](ByVal value As ElementType)

        InnerList.Add(value)
    End Sub

    Sub Remove(ByRef value As ElementType)

        ' Matches by Equals, which ElementType leaves as reference equality. Only the same
        ' instance is removed, and only its first occurrence.
        InnerList.Remove(value)
    End Sub

End Class
