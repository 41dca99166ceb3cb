''' <summary>
''' Holds diplomatic standing between pairs of factions, addressed by two faction IDs. It
''' deep-copies itself through a binary serialization round trip, like the other model classes.
''' </summary>
<Serializable()> Public Class Diplomacy
    Implements ICloneable

#Region " Cloning "

    Public Function Clone() As Object Implements ICloneable.Clone

        Dim newDiplomacy As New Diplomacy
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream(1000)
        Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, sc)
        bf.Serialize(ms, Me)
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        newDiplomacy = bf.Deserialize(ms)
        ms.Close()
        Return newDiplomacy

    End Function

#End Region

    ''' <summary>
    ''' As the default property it is used as d(a, b). The getter does not read either ID and
    ''' answers Enemy for every pair.
    ''' </summary>
    Default Public Property DiplomaticStanding(ByVal Faction1 As Short, ByVal Faction2 As Short) As DiplomaticStanding_cgd
        Get
            Return DiplomaticStanding_cgd.Enemy
        End Get
        Set(ByVal Value As DiplomaticStanding_cgd)

        End Set
    End Property

End Class
