''' <summary>
''' Keyed store backed by a Hashtable, as RuleTypes; the game's keyed collections inherit it.
''' </summary>
<Serializable()> Public Class CampaignerKeyedCollection(Of T As Class)
    Implements ICloneable

    Function Clone() As Object Implements System.ICloneable.Clone
        Dim BF As New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, _
            New Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone))
        Using MS As New System.IO.MemoryStream(1000)
            BF.Serialize(MS, Me)
            MS.Seek(0, System.IO.SeekOrigin.Begin)
            Return BF.Deserialize(MS)
        End Using
    End Function

    Private mcol As New Hashtable

    ''' <summary>
    ''' A missing or Nothing key yields Nothing.
    ''' </summary>
    Function Item(ByVal sKey As String) As T
        Try
            Item = TryCast(mcol(sKey), T)
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Throws ArgumentException on a duplicate key.
    ''' </summary>
    Sub Add(ByVal Item As T, ByVal sKey As String)
        mcol.Add(sKey, Item)
    End Sub

    ReadOnly Property Count() As Short
        Get
            Return mcol.Count
        End Get
    End Property

    ''' <summary>
    ''' Returns the live Hashtable.
    ''' </summary>
    ReadOnly Property HT() As Hashtable
        Get
            Return mcol
        End Get
    End Property
End Class
