''' <summary>
''' Represents one participant: ID, name, password, faction key, turn and combat flags, point-value
''' and message preferences, and a free-form extended-properties string. The constructor draws the
''' ID from a Guid-seeded random generator, and Key prefixes that ID with "PLAY". Clone deep-copies
''' the player through a binary serialization round trip. The copy keeps the original's PlayerID
''' because deserialization runs no constructor.
''' </summary>
<Serializable()> Public Class Player
    Implements ICloneable

    ''' <summary>
    ''' Shared, so it is not saved with players. Each constructor call adds one, including the
    ''' throwaway instance inside Clone, and PlayerID is not taken from it.
    ''' </summary>
    Private Shared mCID As Long
    Private m_PlayerID As Integer
    Private m_PlayerName As String
    Private m_Password As String
    Private m_FactionKey As String
    Private m_TurnComplete As Boolean
    Private m_UseElementsForPointValue As Boolean
    Private m_ExtendedProperties As String 'Contains all of the overloaded properites the user will want to store (in XML) for the user.
    Private m_IsInCombat As Boolean = False
    Private m_ignoreEndGame As Boolean
    Private m_ignoreRepositionMessage As Boolean = False

    ''' <summary>
    ''' Passes the extended-properties text through untouched; no XML is parsed or checked here.
    ''' </summary>
    Public Property EProperties() As String
        Get
            Return m_ExtendedProperties
        End Get
        Set(ByVal Value As String)
            m_ExtendedProperties = Value
        End Set
    End Property

    ''' <summary>
    ''' Boolean informing if the RepositionMessage should be shown to the player
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IgnoreRepositionMessage() As Boolean
        Get
            Return m_ignoreRepositionMessage
        End Get
        Set(ByVal Value As Boolean)
            m_ignoreRepositionMessage = Value
        End Set
    End Property
    ''' <summary>
    ''' Boolean informing if EndGame messages should be shown to the Player
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IgnoreEndGame() As Boolean
        Get
            Return m_ignoreEndGame
        End Get
        Set(ByVal Value As Boolean)
            m_ignoreEndGame = Value
        End Set
    End Property

#Region " Cloning "

    Public Function Clone() As Object Implements ICloneable.Clone

        ' This New Player runs the constructor, drawing a random ID and advancing the counter,
        ' before the deserialized copy replaces it.
        Dim newPlayer As New Player
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream(1000)
        Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, sc)
        bf.Serialize(ms, Me)
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        newPlayer = bf.Deserialize(ms)
        ms.Close()
        Return newPlayer

    End Function

#End Region

    Public Sub New()
        MyBase.New()
        ' The seed comes from a new Guid, so players created within the same second
        ' get different first random values and so different PlayerIDs.
        Dim rnd As New Random(Guid.NewGuid().GetHashCode())
        mCID += 1
        ' Random.Next yields a non-negative Int32 below Int32.MaxValue, so IDs fall in 0 to
        ' 2147483646. Nothing checks for a repeat among existing players.
        m_PlayerID = rnd.Next
    End Sub

    Public Overrides Function ToString() As String
        ' Returns Nothing until a name is set.
        Return m_PlayerName
    End Function

    Public Function Key() As String
        ' Rebuilt from the current ID on each call; an ID of 4821 gives "PLAY4821".
        Return "PLAY" & m_PlayerID
    End Function

    Public Property IsInCombat() As Boolean
        Get
            Return m_IsInCombat
        End Get
        Set(ByVal Value As Boolean)
            m_IsInCombat = Value
        End Set
    End Property

    ''' <summary>
    ''' Long over an Integer field: assigning a value beyond the Int32 range throws
    ''' OverflowException.
    ''' </summary>
    Public Property PlayerID() As Long
        Get
            Return m_PlayerID
        End Get
        Set(ByVal Value As Long)
            m_PlayerID = Value
        End Set
    End Property

    Public Property PlayerName() As String
        Get
            Return m_PlayerName
        End Get
        Set(ByVal Value As String)
            m_PlayerName = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return m_Password
        End Get
        Set(ByVal Value As String)
            m_Password = Value
        End Set
    End Property

    Public Property FactionKey() As String
        Get
            Return m_FactionKey
        End Get
        Set(ByVal Value As String)
            m_FactionKey = Value
        End Set
    End Property

    Public Property TurnComplete() As Boolean
        Get
            Return m_TurnComplete
        End Get
        Set(ByVal Value As Boolean)
            m_TurnComplete = Value
        End Set
    End Property

    Public Property UseElementsForPointValue() As Boolean
        Get
            Return m_UseElementsForPointValue
        End Get
        Set(ByVal Value As Boolean)
            m_UseElementsForPointValue = Value
        End Set
    End Property

End Class 'Player
