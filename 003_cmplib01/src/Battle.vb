''' <summary>
''' Records one engagement between an attacking and a defending faction: the involved chits, the
''' rule set assigned to each side, ready flags, the active phase, initiative values, map location
''' and outcome. Each new Battle takes its ID from a process-wide counter that the constructor
''' advances. Key and ToString are derived from that ID and from the name. Clone produces an
''' independent deep copy by binary-serializing the battle and reading it back, and the copy keeps
''' the original's ID.
''' </summary>
<Serializable()> Public Class Battle
    Implements ICloneable

    ''' <summary>
    ''' Shared, so it is not saved with any battle and begins at 0 in each new process. As a Short
    ''' it overflows after 32767 constructions, and VB's checked arithmetic then throws
    ''' OverflowException in the constructor.
    ''' </summary>
    Private Shared mCID As Short 'unique identifier used when creating a new battle

#Region " Cloning "

    ''' <summary>
    ''' The New Battle assigned first runs the constructor and so advances the shared counter, but
    ''' the deserialized object replaces it. Deserialization runs no constructor, so the copy keeps
    ''' this battle's BattleID, and every object reachable through its fields is duplicated rather
    ''' than shared.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone

        Dim newBattle As New Battle
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        ' 1000 bytes is only the starting capacity; the stream grows as the serializer writes.
        Dim ms As New System.IO.MemoryStream(1000)
        ' The Clone state is handed to serialization callbacks so they can see the data is for an
        ' in-memory copy.
        Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, sc)
        bf.Serialize(ms, Me)
        ' Serialize leaves the position at the end, so it must be reset before reading back, or
        ' Deserialize would find no data.
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        ' Deserialize returns Object; this assignment relies on implicit narrowing to Battle.
        newBattle = bf.Deserialize(ms)
        ms.Close()
        Return newBattle

    End Function

#End Region

    Public Sub New()
        'generate the unique battle ID
        MyBase.New()
        ' The counter is incremented first, then copied. In a fresh process, the third battle
        ' constructed gets ID 3 and Key "BATT3".
        mCID += 1
        mvarBattleID = mCID
        ' Both sides get an empty rule set up front, so the rule properties are not Nothing on a
        ' newly constructed battle.
        Me.mvarAttackerAssignedRules = New ChitRules_c
        Me.mvarDefenderAssignedRules = New ChitRules_c
    End Sub

    Public Overrides Function ToString() As String
        ' With no name set, concatenating Nothing yields just "Battle ".
        Return "Battle " & Me.mvarBattleName
    End Function

    '-----Begin Battle-----

    Private mvarInvolvedChits As New ChitMembers
    Private mvarAttackerAssignedRules As ChitRules_c
    Private mvarDefenderAssignedRules As ChitRules_c

    Private mvarAttackerReady As Boolean
    Private mvarDefenderReady As Boolean
    Private mvarPhaseActive As Integer

    Public Property PhaseActive() As Integer
        Get
            Return mvarPhaseActive
        End Get
        Set(ByVal Value As Integer)
            mvarPhaseActive = Value
        End Set
    End Property

    Public Property AttackerReady() As Boolean
        Get
            Return mvarAttackerReady
        End Get
        Set(ByVal Value As Boolean)
            mvarAttackerReady = Value
        End Set
    End Property

    Public Property DefenderReady() As Boolean
        Get
            Return mvarDefenderReady
        End Get
        Set(ByVal Value As Boolean)
            mvarDefenderReady = Value
        End Set
    End Property

    Private mvarAttackingFactionID As Short
    Private mvarDefendingFactionID As Short

    Public Property AttackingFactionID() As Short
        Get
            Return mvarAttackingFactionID
        End Get
        Set(ByVal Value As Short)
            mvarAttackingFactionID = Value
        End Set
    End Property

    Public Property DefendingFactionID() As Short
        Get
            Return mvarDefendingFactionID
        End Get
        Set(ByVal Value As Short)
            mvarDefendingFactionID = Value
        End Set
    End Property

    Public Property AttackerAssignedRules() As ChitRules_c
        Get
            Return mvarAttackerAssignedRules
        End Get
        Set(ByVal Value As ChitRules_c)
            mvarAttackerAssignedRules = Value
        End Set
    End Property

    Public Property DefenderAssignedRules() As ChitRules_c
        Get
            Return mvarDefenderAssignedRules
        End Get
        Set(ByVal Value As ChitRules_c)
            mvarDefenderAssignedRules = Value
        End Set
    End Property

    Public Property InvolvedChits() As ChitMembers
        Get
            Return mvarInvolvedChits
        End Get
        Set(ByVal Value As ChitMembers)
            mvarInvolvedChits = Value
        End Set
    End Property

    Public ReadOnly Property Key() As String
        Get
            ' Built from the numeric ID on each read, so changing BattleID changes the key; ID 12
            ' gives "BATT12".
            Return "BATT" & Me.mvarBattleID
        End Get
    End Property
    Private mvarBattleLocation As Drawing.Point

    Public Property BattleLocation() As Drawing.Point
        Get
            Return mvarBattleLocation
        End Get
        Set(ByVal Value As Drawing.Point)
            mvarBattleLocation = Value
        End Set
    End Property
    Private mvarBattleName As String
    Private mvarBattleID As Short
    Private mvarAttackingChitInitiative As Short
    Private mvarDefendingChitInitiative As Short
    Private mvarBattleResult As BattleResult_cgd

    Public Property BattleName() As String
        Get
            Return mvarBattleName
        End Get
        Set(ByVal Value As String)
            mvarBattleName = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Long over a Short field. Reading widens without loss, but assigning a value
    ''' outside -32768 to 32767 throws OverflowException in the implicit conversion.
    ''' </summary>
    Public Property BattleID() As Long
        Get
            Return mvarBattleID
        End Get
        Set(ByVal Value As Long)
            mvarBattleID = Value
        End Set
    End Property

    Public Property AttackingChitInitiative() As Short
        Get
            Return mvarAttackingChitInitiative
        End Get
        Set(ByVal Value As Short)
            mvarAttackingChitInitiative = Value
        End Set
    End Property

    Public Property DefendingChitInitiative() As Short
        Get
            Return mvarDefendingChitInitiative
        End Get
        Set(ByVal Value As Short)
            mvarDefendingChitInitiative = Value
        End Set
    End Property

    Public Property BattleResult() As BattleResult_cgd
        Get
            Return mvarBattleResult
        End Get
        Set(ByVal Value As BattleResult_cgd)
            mvarBattleResult = Value
        End Set
    End Property

    Public ReadOnly Property BattleResultString() As String
        Get
            ' Values other than the six listed fall out of the Select with no Return, and the
            ' property then yields Nothing.
            Select Case Me.mvarBattleResult
                Case BattleResult_cgd.AttackerMarginalVictory
                    Return "Attacker Marginal Victory"
                Case BattleResult_cgd.AttackerVictory
                    Return "Attacker Victory"
                Case BattleResult_cgd.DefenderMarginalVictory
                    Return "Defender Marginal Victory"
                Case BattleResult_cgd.DefenderVictory
                    Return "Defender Victory"
                Case BattleResult_cgd.Draw
                    Return "Draw"
                Case BattleResult_cgd.NotFinished
                    Return "Not Finished"
            End Select
        End Get
    End Property

    '-----End Battle-----

End Class
