''' <summary>
''' Keyed store of MapLabel objects in a Hashtable. It offers add, lookup, the live table through
''' HT, and a deep Clone by binary serialization.
''' </summary>
<Serializable()> Public Class MapLabels
    Implements ICloneable

    Private mcol As Hashtable

    Public Function Clone() As Object Implements System.ICloneable.Clone

        Dim newLabels As New MapLabels
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream(1000)
        Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, sc)
        bf.Serialize(ms, Me)
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        newLabels = bf.Deserialize(ms)
        ms.Close()
        Return newLabels

    End Function

    Public Sub New()
        mcol = New Hashtable
    End Sub

    Public Function Item(ByVal sKey As String) As MapLabel
        Try
            ' Unknown keys give Nothing. A Nothing key, or a stored value that is not a MapLabel,
            ' raises an error that the empty Catch swallows, also giving Nothing.
            Item = mcol(sKey)
        Catch
        End Try
    End Function

    Public Sub Add(ByVal Item As MapLabel, ByVal sKey As String)
        ' Duplicate keys make Hashtable.Add throw ArgumentException to the caller.
        mcol.Add(sKey, Item)
    End Sub

    Public ReadOnly Property HT() As Hashtable
        Get
            Return mcol
        End Get
    End Property


End Class
