''' <summary>
''' One side of the game. Key is "FACT" &amp; FactionID.
''' </summary>
<Serializable()> Public Class Faction

    Private Shared mCID As Short

    Public Sub New()
        MyBase.New()
        mCID = mCID + 1
        m_FactionID = mCID
    End Sub

    Overrides Function ToString() As String
        Return m_FactionName
    End Function

    Private m_FactionID As Short
    Public Property FactionID() As Short
        Get
            Return m_FactionID
        End Get
        Set(ByVal Value As Short)
            m_FactionID = Value
        End Set
    End Property

    Public ReadOnly Property Key() As String
        Get
            Return "FACT" & CStr(m_FactionID)
        End Get
    End Property

    Private m_FactionName As String = "New Faction"
    Public Property FactionName() As String
        Get
            Return m_FactionName
        End Get
        Set(ByVal Value As String)
            m_FactionName = Value
        End Set
    End Property

    Private m_FactionDescription As String = ""
    Public Property FactionDescription() As String
        Get
            Return m_FactionDescription
        End Get
        Set(ByVal Value As String)
            m_FactionDescription = Value
        End Set
    End Property

    Private m_FactionTotalPoints As Short
    ''' <summary>
    ''' Points the faction may deploy over the game.
    ''' </summary>
    Public Property FactionTotalPoints() As Short
        Get
            Return m_FactionTotalPoints
        End Get
        Set(ByVal Value As Short)
            m_FactionTotalPoints = Value
        End Set
    End Property

    Private m_FactionDeployedPoints As Short
    ''' <summary>
    ''' Points deployed this turn.
    ''' </summary>
    Public Property FactionDeployedPoints() As Short
        Get
            Return m_FactionDeployedPoints
        End Get
        Set(ByVal Value As Short)
            m_FactionDeployedPoints = Value
        End Set
    End Property

    Private m_FactionTotalDeployedPoints As Short
    ''' <summary>
    ''' Points deployed over the whole game.
    ''' </summary>
    Public Property FactionTotalDeployedPoints() As Short
        Get
            Return m_FactionTotalDeployedPoints
        End Get
        Set(ByVal Value As Short)
            m_FactionTotalDeployedPoints = Value
        End Set
    End Property

    ''' <summary>
    ''' Total points less those deployed so far.
    ''' </summary>
    Public ReadOnly Property FactionFreePoints() As Short
        Get
            Return m_FactionTotalPoints - m_FactionTotalDeployedPoints
        End Get
    End Property

    Private m_OrderOfBattle As New ChitMembers
    ''' <summary>
    ''' The battlegroups the faction may deploy.
    ''' </summary>
    Public Property OrderOfBattle() As ChitMembers
        Get
            Return m_OrderOfBattle
        End Get
        Set(ByVal Value As ChitMembers)
            m_OrderOfBattle = Value
        End Set
    End Property

    Private m_FactionVictoryConditions As New VictoryConditions
    Public Property FactionVictoryConditions() As VictoryConditions
        Get
            Return m_FactionVictoryConditions
        End Get
        Set(ByVal Value As VictoryConditions)
            m_FactionVictoryConditions = Value
        End Set
    End Property
End Class

''' <summary>
''' The game's factions keyed "FACT" &amp; FactionID. The game is two-sided, so a new collection
''' holds its two sides.
''' </summary>
<Serializable()> Public Class Factions
    Inherits CampaignerKeyedCollection(Of Faction)

    Public Sub New()
        For i As Short = 1 To 2
            Dim f As New Faction
            f.FactionID = i
            f.FactionName = "Faction " & i
            Add(f, f.Key)
        Next
    End Sub
End Class
