''' <summary>
''' One enemy chit as seen by a side, with how well it is known. Clone deep-copies through
''' serialization, so the copy holds its own ChitMember, not the same instance.
''' </summary>
<Serializable()> Public Class ChitDetection
    Implements ICloneable

    Private m_Chit As ChitMember 'The chit that has been detected.
    Private m_DetectionLevel As Short 'The level of detection (Unaware [0], Aware [1], Detected [2], Locked-On [3]).
    Private m_ChitDetectedThisTurn As Boolean = False 'True if the chit was scouted, false if it wasn't (or was just detected).

    ''' <summary>
    ''' Defaults to 0 when never assigned; Clone keeps the value.
    ''' </summary>
    Private _phaseDetected As Integer

#Region " Cloning "

    Public Function Clone() As Object Implements ICloneable.Clone

        Dim newDetection As New ChitDetection
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream(1000)
        Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, sc)
        bf.Serialize(ms, Me)
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        newDetection = bf.Deserialize(ms)
        ms.Close()
        Return newDetection

    End Function

#End Region

    ''' <summary>
    ''' The phase that the enemy was detected during
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PhaseDetected() As Integer
        Get
            Return _phaseDetected
        End Get
        Set(ByVal Value As Integer)
            _phaseDetected = Value
        End Set
    End Property
    ''' <summary>
    ''' The chit that was detected
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Chit() As ChitMember
        Get
            Return m_Chit
        End Get
        Set(ByVal Value As ChitMember)
            m_Chit = Value
        End Set
    End Property

    ''' <summary>
    ''' No range check; values outside 0 to 3 are stored as given.
    ''' </summary>
    Public Property DetectionLevel() As Short
        Get
            Return m_DetectionLevel
        End Get
        Set(ByVal Value As Short)
            m_DetectionLevel = Value
        End Set
    End Property

    Public Property ChitDetectedThisTurn() As Boolean
        Get
            Return m_ChitDetectedThisTurn
        End Get
        Set(ByVal Value As Boolean)
            m_ChitDetectedThisTurn = Value
        End Set
    End Property

End Class
