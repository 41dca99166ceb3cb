''' <summary>
''' Keyed store of Battle objects in a Hashtable. Add inserts under a caller-chosen string, Item
''' looks one up, and HT hands out the live table for enumeration or direct edits. Clone deep-copies
''' the table and its battles through a binary serialization round trip.
''' </summary>
<Serializable()> Public Class Battles
    Implements ICloneable

    Private mcol As Hashtable
    'creates the collection when this class is created
    Public Sub New()
        mcol = New Hashtable
    End Sub

#Region " Cloning "

    Public Function Clone() As Object Implements ICloneable.Clone

        Dim newBattles As New Battles
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream(1000)
        Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, sc)
        bf.Serialize(ms, Me)
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        newBattles = bf.Deserialize(ms)
        ms.Close()
        Return newBattles

    End Function

#End Region

    Public Function Item(ByVal sKey As String) As Battle
        ' A missing key returns Nothing. A Nothing key or a non-Battle value raises an error,
        ' which the empty Catch also turns into Nothing.
        Try
            Item = mcol(sKey)
        Catch
        End Try
    End Function

    ''' <summary>
    ''' A duplicate key makes Hashtable.Add throw ArgumentException to the caller.
    ''' </summary>
    Public Sub Add(ByVal Item As Battle, ByVal sKey As String)
        'add item to the collection
        mcol.Add(sKey, Item)
    End Sub

    Public ReadOnly Property HT() As Hashtable
        Get
            Return mcol
        End Get
    End Property

End Class
