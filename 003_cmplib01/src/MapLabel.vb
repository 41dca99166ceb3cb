''' <summary>
''' A text label placed on a map, with an ID and public fields for text, colour, position, map ID
''' and visibility; ToString gives the text. Clone deep-copies the label through a binary
''' serialization round trip. Since every field here is serialized, the copy matches in full.
''' </summary>
<Serializable()> Public Class MapLabel
    Implements ICloneable

    Private mvarMapLabelID As Short

    Public Function Clone() As Object Implements System.ICloneable.Clone

        Dim newLabel As New MapLabel
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream(1000)
        Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, sc)
        bf.Serialize(ms, Me)
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        newLabel = bf.Deserialize(ms)
        ms.Close()
        Return newLabel

    End Function

    Public Overrides Function ToString() As String
        Return LabelText
    End Function

    Public Property MapLabelID() As Short
        Get
            Return mvarMapLabelID
        End Get
        Set(ByVal Value As Short)
            mvarMapLabelID = Value
        End Set
    End Property

    Public LabelText As String
    ''' <summary>
    ''' New labels are visible and drawn in WhiteSmoke until changed.
    ''' </summary>
    Public LabelColor As Drawing.Color = Drawing.Color.WhiteSmoke
    Public Location As Drawing.Point
    Public MapID As Short
    Public Visible As Boolean = True

End Class
