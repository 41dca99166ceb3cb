Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
''' <summary>
''' Class containting game setup data for one game
''' </summary>
<System.Serializable()> _
Public Class CampaignerGameData

    ''' <summary>
    ''' Target version for Update: the loop upgrades a loaded game until its version number equals
    ''' this value (1.1).
    ''' </summary>
    Private Const C_Version As Single = 1.1
    Private mvarDemo As Boolean = False
    Private mvarGameName, mvarVersion As String
    Private mvarTheaterMapFilename As String = "none"
    Private mvarTheaterMapScale As String = "1:1"
    Private mvarTurn As Short
    Private mvarTurnLength As TurnLength_cgd
    Private mvarMaxTurns As Short
    Private mvarUsesZOC As Boolean = False
    ''' <summary>
    ''' Lookup table behind the default SystemValue property; SetUpDataMapping replaces it with a
    ''' fresh table holding "colormap", "movemap" and "datamap".
    ''' </summary>
    Private mvarSystemValues As New Collections.Hashtable
    ''' <summary>
    ''' A new game starts as ModeratorReady; the other states are SealedGame and ModeratorRequired.
    ''' </summary>
    Private m_Moderator As ModeratorFlag = ModeratorFlag.ModeratorReady
    Private m_ModeratorPassword As String = ""
    Private m_ElManager As New ElementManager
    ''' <summary>
    ''' Default reinforcement range of 50, kept until the ReinforcementRange property is set.
    ''' </summary>
    Private m_ReinforcementRange As Short = 50
    Private m_AverageUnitMaxPV As Integer
    Private m_AverageObjectiveMaxPV As Integer
    ''' <summary>
    ''' Written by calculateMaxDeployedPV and SetToHighestDeployedPointValue, which scan the
    ''' battlegroup chits in different ways, and also settable through MaxPointValueDeployed.
    ''' </summary>
    Private m_MaxPointValueDeployed As Integer
    Private m_UseElementsForPointValues As Boolean = False
    Private m_UseElementsForMoveSpeed As Boolean = False
    Private m_UseElementsForMoveClass As Boolean = False
    Private m_UseElementsForLOSValues As Boolean = False
    Private m_AllowReinforcements As Boolean = True
    Private m_AllowPlayerManageChits As Boolean = False
    Private m_GenericBoundaries As New GenericBoundaries
    Private m_AreaObjectives As New GenericBoundaries
    Private m_ExtendedProperties As New GenericProperties
    Private m_OrderOfBattle As New Units
    Private m_CampaignDescription As String
    Private m_elapsedTime As New TimeSpan

    Private m_remainingTime As New TimeSpan
    Private _ForceOOB As Boolean = False
    Private _BGMPV As Integer = 0
    ''' <summary>
    ''' The default values of these Hashtable and Collection fields are replaced with whatever is in
    ''' the stream when a game is deserialized, because BinaryFormatter does not run field
    ''' initializers or the constructor.
    ''' </summary>
    Private _replayPhaseKeys As New System.Collections.Hashtable
    Private _replayPhaseKeysCol As New Collection
    Private _globalPhaseCount As long
    Private _detectionEvents As New System.Collections.Hashtable
    ''' <summary>
    ''' The values are 0, 1, 2, 4, 8 and 12, and KnownDL equals IdentifiedDL plus SightedDL (8 + 4),
    ''' so levels can be compared numerically as well as by name.
    ''' </summary>
    Public Enum ChitDetectionLevel
        UnaccountedDL = 0
        UndetectedDL = 1
        DetectedDL = 2
        SightedDL = 4
        IdentifiedDL = 8
        KnownDL = 12
    End Enum
    ''' <summary>
    ''' Flag use at runtime to indicate the moderators readiness
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ModeratorFlag
        SealedGame
        ModeratorReady
        ModeratorRequired
    End Enum
    ''' <summary>
    ''' Instances of an objective mapping values
    ''' </summary>
    ''' <remarks></remarks>
    Private _chits As New ChitMembers
    Private _localizeResources As Boolean = False
    Private _haltonNewDetection As Boolean
    Private _campaignEvents As New CampaignEvents
    Private _gameEndDetails As New EndGame
    Private _movementRate As movementRate_mr = movementRate_mr.hour_mr
    Private _elementTemplates As New Collection
    Private _logevents As New Collection
    ''' <summary>
    ''' Default engagement range of 16, exposed through combatEngagementRange.
    ''' </summary>
    Private _combatEngagementRange As Integer = 16
    Private _cLabels As New CampaignerLabels
    ''' <summary>
    ''' These public collections are created in the constructor, so every method that reads them,
    ''' such as DefinedManagableCount or the Import routines, assumes they are not Nothing.
    ''' </summary>
    Public Orders_g As OrderTypes
    Public Faction_g As Factions
    Public RuleTypes_g As RuleTypes
    Public Rules_g As Rules2
    Public ResourceTypes_g As ResourceTypes
    Public Resources_g As Resources
    Public Messages_g As Messages
    Public DeploymentZones_g As DeploymentZones
    Public Battles_g As Battles
    Public Diplomacy_g As Diplomacy
    Public MapLabels_g As MapLabels
    Public ObjectiveTypes As ObjectiveTypes_col
    Public UnitTypes As UnitTypes_col
    Public TokenTypes As Collections.Hashtable
    Public selectedFaction As Faction
    Public selectedPlayer As Player
    Public SubObjectiveMaps As SubObjectiveMaps
    Public Players As Collections.Hashtable
    ''' <summary>
    ''' Four-letter key codes; note that two are spelled CGDKEY_ and the rest CDGKEY_, so references
    ''' must match the exact spelling.
    ''' </summary>
    Public Const CGDKEY_OBJECTIVETYPE As String = "OBJT"
    Public Const CDGKEY_RESOURCETYPE As String = "REST"
    Public Const CDGKEY_RULETYPE As String = "RULT"
    Public Const CDGKEY_UNITTYPE As String = "UNTT"
    Public Const CDGKEY_TOKENTYPE As String = "TOKT"
    Public Const CDGKEY_FACTION As String = "FACT"
    Public Const CDGKEY_PLAYER As String = "PLAY"
    Public Const CDGKEY_OBJECTIVE As String = "OBJE"
    Public Const CDGKEY_RESOURCE As String = "RESO"
    Public Const CDGKEY_RULE As String = "RULE"
    Public Const CDGKEY_UNIT As String = "UNIT"
    Public Const CDGKEY_TOKEN As String = "TOKN"
    Public Const CDGKEY_ASSIGNEDRULE As String = "ASRL"
    Public Const CDGKEY_ORDER As String = "ORDE"
    Public Const CDGKEY_ORDERTYPE As String = "ORDT"
    Public Const CDGKEY_BATTLE As String = "BATT"
    Public Const CDGKEY_CHITTYPE As String = "CHTT"
    Public Const CGDKEY_GROUNDCHITTYPE As String = "GCHT"
    ''' <summary>
    ''' Relation names used as diplomacy string values: owner, same faction, allied, neutral and
    ''' enemy.
    ''' </summary>
    Public Const CDGDIP_OWNER As String = "Owner"
    Public Const CDGDIP_SAMEFACTION As String = "SameFaction"
    Public Const CDGDIP_ALLIED As String = "Allied"
    Public Const CDGDIP_NEUTRAL As String = "Neutral"
    Public Const CDGDIP_ENEMY As String = "Enemy"
    Private _factionHistoricalPV As Object
    ''' <summary>
    ''' Rebuilds the system value table from scratch, which discards anything stored through
    ''' SystemValue before the call. It is run by the constructor, and by SaveDataSet when "datamap"
    ''' is missing.
    ''' </summary>
    Public Sub SetUpDataMapping()

        ' A new Hashtable is needed because Add on the old table would throw ArgumentException for
        ' the three keys that are already present.
        mvarSystemValues = New Collections.Hashtable

        Dim newcolormap() As String = {"C0C0FF", "FFFFFF", "B203D3", "0A03FF", "3D1FD3", "000000", "000000", "000000", _
 "000000", "000000", _
"000000", "000000", "000000", "000000", "000000", _
"000000", "000000"}
        Dim newmovemap() As Byte = {134, 192, 82, 21, 222, 199, 148, 209, 103, 149, 61, 94, 208, 22, 179, 22, 99, 85, 182, 205, _
117, 163, 206, 117, 123, 229, 73, 179, 51, 227, 89, 10, 215, 142, 149, 212, _
34, 185, 83, 1, 11, 206, 172, 173, 150, 226, 220, 225, 212, 180, 110, 179, _
185, 91, 207, 225, 240, 220, 153, 248, 125, 224, 158, 130, 60, 51, 133, 65, _
128, 222, 242, 168, 2, 180, 194, 165, 245, 33, 221, 151, 8, 103, 221, 126, _
117, 164, 79, 123, 190, 178, 226, 69, 31, 90, 131, 41, 48, 42, 113, 99, _
93, 154, 97, 245, 192, 196, 177, 4, 152, 41, 235, 207, 253, 2, 239, 22, _
2, 32, 12, 151, 226, 9, 130, 204, 250, 172, 137, 166, 49, 152, 117, 203, _
174, 122, 57, 109, 5, 231, 188, 176, 241, 74, 226, 149, 198, 19, 71, 28, _
106, 108, 39, 16, 30, 216, 127, 83, 24, 148, 249, 20, 59, 10, 210, 0, _
178, 32, 32, 131, 200, 129, 16, 25, 98, 91, 165, 151, 38, 235, 5, 231, _
101, 108, 60, 195, 113, 100, 172, 213, 249, 228, 84, 112, 237, 167, 116, 230, _
119, 225, 225, 166, 241, 194, 83, 231, 92, 13, 172, 194, 51, 230, 45, 43, _
142, 17, 174, 205, 205, 15, 142, 78, 114, 1, 74, 136, 226, 45, 159, 43, _
185, 229, 189, 32, 67, 10, 93, 245, 161, 25, 83, 102, 99, 182, 233, 161, _
18, 183, 40, 224, 219, 248, 166, 24, 103, 83, 147, 52}
        Dim newdbdatamap() As Byte = {129, 175, 169, 202, 190, 105, 136, 12, 167, 5, 92, 69, 175, 81, 90, 46, 135, 146, 78, 28, _
237, 25, 91, 208, 108, 165, 171, 227, 18, 154, 195, 220, 75, 106, 191, 125, _
187, 162, 29, 8, 90, 56, 253, 189, 120, 41, 72, 60, 18, 75, 171, 160, _
169, 207, 88, 104, 83, 216, 93, 25, 189, 164, 249, 12, 65, 127, 249, 68, _
144, 220, 114, 228, 117, 69, 193, 181, 26, 156, 87, 67, 92, 110, 208, 198, _
237, 34, 50, 123, 18, 87, 41, 225, 69, 3, 74, 180, 62, 241, 124, 248, _
47, 4, 170, 53, 215, 198, 43, 100, 14, 161, 78, 182, 129, 25, 188, 78, _
211, 51, 29, 30, 76, 126, 49, 57, 179, 143, 159, 113, 249, 12, 119, 39, _
31, 94, 19, 88, 195, 154, 237, 39, 245, 205, 108, 112, 9, 113, 96, 43, _
70, 251, 224, 11, 211, 93, 171, 176, 209, 113, 129, 72, 38, 185, 105, 1, _
42, 38, 151, 34, 6, 99, 137, 56, 68, 245, 39, 126, 17, 192, 47, 65, _
47, 116, 43, 253, 43, 108, 83, 192, 177, 98, 133, 82, 25, 165, 0, 60, _
100, 106, 70, 225, 217, 61, 36, 225, 113, 168, 197, 221, 53, 45, 158, 16, _
65, 64, 24, 177, 141, 106, 213, 188, 210, 1, 213, 111, 162, 220, 55, 31, _
158, 244, 233, 26, 166, 122, 77, 103, 240, 79, 72, 140, 130, 166, 116, 138, _
132, 194, 116, 16, 216, 140, 78, 173, 248, 147, 136, 15}
        ' Hashtable.Add is used because the table was just created empty. The arrays are stored by
        ' reference and read back as Object through the default property.
        mvarSystemValues.Add("colormap", newcolormap)
        mvarSystemValues.Add("movemap", newmovemap)
        mvarSystemValues.Add("datamap", newdbdatamap)
    End Sub

    Public Property cLabels() As CampaignerLabels
        Get
            Return _cLabels
        End Get
        Set(ByVal value As CampaignerLabels)
            _cLabels = value
        End Set

    End Property
    Public Property combatEngagementRange() As Integer
        Get
            Return _combatEngagementRange
        End Get
        Set(ByVal value As Integer)
            _combatEngagementRange = value
        End Set
    End Property


    ''' <summary>
    ''' Setters on these collection properties replace the reference outright. Code holding the old
    ''' collection keeps the old contents.
    ''' </summary>
    Public Property LogEvents() As collection
        Get
            Return _logevents
        End Get
        Set(ByVal value As collection)
            _logevents = value
        End Set
    End Property


    Public Property gameEndDetails() As EndGame
        Get
            Return _gameEndDetails
        End Get
        Set(ByVal value As EndGame)
            _gameEndDetails = value
        End Set
    End Property

    Public Property ReplayPhaseKeysCol() As Collection
        Get
            Return _replayPhaseKeysCol
        End Get
        Set(ByVal value As Collection)
            _replayPhaseKeysCol = value
        End Set
    End Property
    Public Property CampEvents() As CampaignEvents
        Get
            Return _campaignEvents
        End Get
        Set(ByVal value As CampaignEvents)
            _campaignEvents = value
        End Set

    End Property
    Public Property haltOnNewDetection() As Boolean
        Get
            Return _haltonNewDetection
        End Get
        Set(ByVal value As Boolean)
            _haltonNewDetection = value
        End Set
    End Property
    ''' <summary>
    ''' Detection events share one Hashtable with any caller that sets it. haltOnNewDetection is a
    ''' separate flag and is not consulted by any code here.
    ''' </summary>
    Public Property DetectionEvents() As Hashtable
        Set(ByVal value As Hashtable)
            _detectionEvents = value
        End Set
        Get
            Return _detectionEvents
        End Get
    End Property

    Public Property globalPhaseCount() As Long
        Set(ByVal value As Long)
            _globalPhaseCount = value
        End Set
        Get
            Return _globalPhaseCount
        End Get
    End Property

    ''' <summary>
    ''' TimeSpan is a structure, so the getter hands back a copy. Changing the result does not
    ''' change the stored time unless it is assigned back.
    ''' </summary>
    Public Property ElapsedTime As TimeSpan
        Set(ByVal value As TimeSpan)
            m_elapsedTime = value
        End Set
        Get
            Return m_elapsedTime
        End Get
    End Property
    Public Property remainingTime As TimeSpan
        Set(ByVal value As TimeSpan)
            m_remainingTime = value
        End Set
        Get
            Return m_remainingTime
        End Get
    End Property

    ''' <summary>
    ''' Writes a stripped-down copy of the game as a template. The copy has no map file name and no
    ''' battles, chits, deployment zones, factions, map labels or messages, and is given the file
    ''' name as its game name.
    ''' </summary>
    Public Sub SaveDataSet()
        Dim serializer As BinaryFormatter
        Dim sstream As FileStream
        Dim objData As Object
        Dim sFileName As String
        Dim sGameTemplate As New CampaignerGameData


        ' Reads through the default property. A missing key yields the string "NoItem", which the
        ' next check treats as an absent map.
        objData = Me("datamap")
        If TypeOf objData Is String Then
            ' Restores the three system arrays before refusing the save, so a later call finds
            ' "datamap" as a byte array.
            SetUpDataMapping()
            Throw New UnauthorizedAccessException
        End If
        ' A non-string value that is not a Byte array raises InvalidCastException here. An array
        ' shorter than 222 entries raises IndexOutOfRangeException on the next line.
        Dim databytes() As Byte = objData
        ' The save is refused with UnauthorizedAccessException whenever the stored array has a
        ' zero at index 221.
        If databytes(221) = 0 Then Throw New System.UnauthorizedAccessException
        ' FileMode.CreateNew throws IOException if the file already exists. This happens outside
        ' the Try, so the caller receives it directly.
        sstream = New FileStream(sFileName, FileMode.CreateNew, FileAccess.ReadWrite, FileShare.ReadWrite)
        serializer = New BinaryFormatter
        Try
            ' The changes are made to a serialized clone, so clearing these tables never touches
            ' the live game.
            sGameTemplate = Me.Clone
            With sGameTemplate
                .TheaterMapFilename = "none"
                .Battles_g.HT.Clear()
                .Chits.Clear()
                .DeploymentZones_g.HT.Clear()
                .Faction_g.HT.Clear()
                .GameName = sFileName
                .MapLabels_g.HT.Clear()
                .Messages_g.HT.Clear()
            End With
            serializer.Serialize(sstream, sGameTemplate)
        Catch
            ' If building or writing the stripped copy fails, the file is deleted and a full,
            ' unstripped clone is serialized to the same stream instead.
            Kill(sFileName)
            sGameTemplate = Me.Clone
            serializer.Serialize(sstream, sGameTemplate)
        Finally
        End Try

    End Sub
    Public Sub LoadDataSet(ByVal setFileName As String)

    End Sub
    Public Property Chits() As ChitMembers
        Set(ByVal value As ChitMembers)
            _chits = value
        End Set
        Get
            Return _chits
        End Get
    End Property


    Public Property BattlegroupMaxPointValue As Integer
        Set(ByVal value As Integer)
            _BGMPV = value
        End Set
        Get
            Return _BGMPV
        End Get
    End Property

    Public Property ForceOOB As Boolean
        Set(ByVal value As Boolean)
            _ForceOOB = value
        End Set
        Get
            Return _ForceOOB
        End Get
    End Property
    ''' <summary>
    ''' A metatext campaign description
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CampaignDescription() As String
        Get
            Return m_CampaignDescription
        End Get
        Set(ByVal value As String)
            m_CampaignDescription = value
        End Set
    End Property
    ''' <summary>
    ''' Defines the order of battle of ground chits (battlegroups and objectives)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OrderOfBattle() As Units
        Get
            Return m_OrderOfBattle
        End Get
        Set(ByVal value As Units)
            m_OrderOfBattle = value
        End Set
    End Property
    ''' <summary>
    ''' An Aggregation of zones which are not on the theater map. The dominant zone simulates the theater map
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Boundaries() As GenericBoundaries
        Get
            Return m_GenericBoundaries
        End Get
        Set(ByVal value As GenericBoundaries)
            m_GenericBoundaries = value
        End Set
    End Property
    ''' <summary>
    ''' The collection of objective areas
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AreaObjectives() As GenericBoundaries
        Get
            Return m_AreaObjectives
        End Get
        Set(ByVal value As GenericBoundaries)
            m_AreaObjectives = value
        End Set
    End Property
    Public Property ExtendedProperties() As GenericProperties
        Get
            Return m_ExtendedProperties
        End Get
        Set(ByVal value As GenericProperties)
            m_ExtendedProperties = value
        End Set
    End Property
    ''' <summary>
    ''' A flag telling the UI whether or not to allow reinforcements
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AllowReinforcements() As Boolean
        Get
            Return m_AllowReinforcements
        End Get
        Set(ByVal value As Boolean)
            m_AllowReinforcements = value
        End Set
    End Property
    ''' <summary>
    ''' A flag telling the ui to use elements for point value calculation
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Element driven point value estimates not yet implemented</remarks>
    Public Property UseElementsForPointValue() As Boolean
        Get
            Return m_UseElementsForPointValues
        End Get
        Set(ByVal value As Boolean)
            m_UseElementsForPointValues = value
        End Set
    End Property
    ''' <summary>
    ''' A flag telling the UI to use elements for movement speed calculation
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UseElementsForMoveSpeed() As Boolean
        Get
            Return m_UseElementsForMoveSpeed
        End Get
        Set(ByVal value As Boolean)
            m_UseElementsForMoveSpeed = value
        End Set
    End Property
    ''' <summary>
    ''' Flag telling the UI to perform element-driven movement type analysis
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UseElementsForMoveClass() As Boolean
        Get
            Return m_UseElementsForMoveClass
        End Get
        Set(ByVal value As Boolean)
            m_UseElementsForMoveClass = value
        End Set
    End Property
    ''' <summary>
    ''' Flag telling the UI to use elements for LOS Value calculations
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UseElementsForLOSValues() As Boolean
        Get
            Return m_UseElementsForLOSValues
        End Get
        Set(ByVal value As Boolean)
            m_UseElementsForLOSValues = value
        End Set
    End Property
    ''' <summary>
    ''' Flag telling the ui aspect of the game to allow the player to manage chits for his faction
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Usually set to false by the moderator in sealed games played by players without a moderator</remarks>
    Public Property AllowPlayerManageChits() As Boolean
        Get
            Return m_AllowPlayerManageChits
        End Get
        Set(ByVal value As Boolean)
            m_AllowPlayerManageChits = value
        End Set
    End Property
    ''' <summary>
    ''' A reference to all the game elements
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ElementMan() As ElementManager
        Get
            Return m_ElManager
        End Get
        Set(ByVal value As ElementManager)
            m_ElManager = value
        End Set
    End Property
    ''' <summary>
    ''' Linear search of the Players table by PlayerID, returning the table key. With several
    ''' matching players, the first one met in Hashtable enumeration order wins, and that order is
    ''' not defined.
    ''' </summary>
    Public Function ReturnPlayerKeyWithID(ByVal id As Long) As String
        For Each key As String In Me.Players.Keys
            Dim sPlayer As Player = Me.Players(key)
            If sPlayer.PlayerID = id Then Return key
        Next
        ' No match raises ArgumentOutOfRangeException rather than returning Nothing, so callers
        ' must catch it or check the ID first.
        Throw New System.ArgumentOutOfRangeException
    End Function
    ''' <summary>
    ''' Sets MaxPointValueDeployed to the largest deployedpointvalue among battlegroup chits,
    ''' ignoring every other chit class. For example, battlegroups at 40 and 75 with an objective at
    ''' 200 give 75. With no battlegroups, or only values of 0 or below, the result stays 0 because
    ''' maxpv starts at 0.
    ''' </summary>
    Public Sub calculateMaxDeployedPV()
        Dim maxpv As Integer
        For Each cm As ChitMember In Me.Chits
            If cm.UnitType = GroundChitClass_cgd.Battlegroup Then
                ' The cast to BattlegroupChit relies on every chit whose UnitType is Battlegroup
                ' actually being a BattlegroupChit. Otherwise InvalidCastException is raised.
                If maxpv < CType(cm, BattlegroupChit).deployedpointvalue Then maxpv = CType(cm, BattlegroupChit).deployedpointvalue
            End If
        Next
        Me.m_MaxPointValueDeployed = maxpv
    End Sub
    ''' <summary>
    ''' Returns the sum of defined managable item types
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DefinedManagableCount() As Short
        Get
            ' The six counts are added as Integer and then narrowed to Short. For example, 3 + 5 +
            ' 2 + 1 + 4 + 4 gives 19, while a total above 32767 raises OverflowException.
            Return Me.ObjectiveTypes.Count + Me.UnitTypes.Count + Me.TokenTypes.Count + Me.ResourceTypes_g.Count + Me.RuleTypes_g.Count + Me.Orders_g.Count


        End Get
    End Property
    ''' <summary>
    ''' Represents the highest point value unit deployed in the game for scale/scope calculations
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Should not be needed for map based scale calculations</remarks>
    Public Property MaxPointValueDeployed() As Integer
        Get
            Return m_MaxPointValueDeployed
        End Get
        Set(ByVal value As Integer)
            m_MaxPointValueDeployed = value
        End Set
    End Property
    Public Property AverageUnitMaxPV() As Integer
        Get
            Return m_AverageUnitMaxPV
        End Get
        Set(ByVal value As Integer)
            m_AverageUnitMaxPV = value
        End Set
    End Property
    Public Property AverageObjectiveMaxPV() As Integer
        Get
            Return m_AverageObjectiveMaxPV
        End Get
        Set(ByVal value As Integer)
            m_AverageObjectiveMaxPV = value
        End Set
    End Property
    ''' <summary>
    ''' A text representation of the moderator password
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Casually encrypted, please do not rely on this as a security key of any type </remarks>
    Public Property ModeratorPassword() As String
        Get
            Return m_ModeratorPassword
        End Get
        Set(ByVal value As String)
            m_ModeratorPassword = value
        End Set
    End Property
    ''' <summary>
    ''' A flag telling the UI conventions what to do about moderation
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Moderator() As ModeratorFlag
        Get
            Return m_Moderator
        End Get
        Set(ByVal value As ModeratorFlag)
            m_Moderator = value
        End Set
    End Property
    ''' <summary>
    ''' Defines how far a chits leadership score can stray from its home zone 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ReinforcementRange() As Short
        Get
            Return m_ReinforcementRange
        End Get
        Set(ByVal value As Short)
            m_ReinforcementRange = value
        End Set
    End Property
    ''' <summary>
    ''' The name of the game
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property GameName() As String
        Get
            Return mvarGameName
        End Get
        Set(ByVal Value As String)
            mvarGameName = Value
        End Set
    End Property
    ''' <summary>
    ''' The engine version
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Version() As String
        Get
            Return mvarVersion
        End Get
        Set(ByVal Value As String)
            mvarVersion = Value
        End Set
    End Property
    ''' <summary>
    ''' The name and location of the theater map
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TheaterMapFilename() As String
        Get
            Return mvarTheaterMapFilename
        End Get
        Set(ByVal Value As String)
            mvarTheaterMapFilename = Value
        End Set
    End Property
    ''' <summary>
    ''' The graphical representation of scale found on the theater map
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TheaterMapScale() As String
        Get
            Return mvarTheaterMapScale
        End Get
        Set(ByVal Value As String)
            mvarTheaterMapScale = Value
        End Set
    End Property
    ''' <summary>
    ''' The game turn
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Turn() As Short
        Get
            Return mvarTurn
        End Get
        Set(ByVal Value As Short)
            mvarTurn = Value
        End Set
    End Property
    ''' <summary>
    ''' Game internal tempo expressed as turn length
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TurnLength() As TurnLength_cgd
        Get
            Return mvarTurnLength
        End Get
        Set(ByVal Value As TurnLength_cgd)
            mvarTurnLength = Value
        End Set
    End Property
    ''' <summary>
    ''' The maximum number of turns in the game
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MaxTurns() As Short
        Get
            Return mvarMaxTurns
        End Get
        Set(ByVal Value As Short)
            mvarMaxTurns = Value
        End Set
    End Property
    ''' <summary>
    ''' An application-wide flag telling the ui if avenues of approach are enabled
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UsesZOC() As Boolean
        Get
            Return mvarUsesZOC
        End Get
        Set(ByVal Value As Boolean)
            mvarUsesZOC = Value
        End Set
    End Property
    ''' <summary>
    ''' A HashTable of generic values
    ''' </summary>
    ''' <param name="Key"></param>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default Public Property SystemValue(ByVal Key As String) As Object
        Get
            ' Both a key that is absent and a key stored with the value Nothing come back as the
            ' string "NoItem". Callers therefore test the type or compare against that text rather
            ' than checking for Nothing.
            Dim oValue As Object
            Try
                oValue = mvarSystemValues(Key)
                If oValue Is Nothing Then
                    Return "NoItem"
                Else
                    Return oValue

                End If
            Catch
                Return "NoItem"
            End Try
        End Get
        Set(ByVal Value As Object)
            Try
                ' The Hashtable indexer adds a missing key or replaces an existing value, so this
                ' one line covers both the new-key and update cases.
                mvarSystemValues(Key) = Value
            Catch

                mvarSystemValues.Add(Key, Value)

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Serializes the class and stores the output in a binary file
    ''' </summary>
    ''' <param name="Filepath">The location in which to save the binary file</param>
    ''' <remarks></remarks>
    Public Sub Save(ByVal Filepath As String)

        ' Saves a clone rather than Me, so the geometry preparation done inside Clone is part of
        ' every save.
        Dim sGameTemplate As New CampaignerGameData
        Dim sstream As FileStream
        Dim serializer As BinaryFormatter
        Try
            ' Memory checkpoint - save data base anyway
            sstream = New FileStream(Filepath, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)
            serializer = New BinaryFormatter
            sGameTemplate = Me.Clone


            serializer.Serialize(sstream, sGameTemplate)
            sstream.Close()
        Catch ex As IO.IOException
            Dim er As System.IO.IOException = ex
            If sstream IsNot Nothing Then sstream.Close()
            Kill(Filepath)
            sstream = New FileStream(Filepath, FileMode.CreateNew, FileAccess.ReadWrite, FileShare.ReadWrite)
            serializer = New BinaryFormatter
            sGameTemplate = Me.Clone


            serializer.Serialize(sstream, sGameTemplate)
            sstream.Close()
        Catch ex As Exception
            Dim er As System.Exception = ex
            Throw ex
        Finally
            ' sstream can still be Nothing if the FileStream constructor threw. Closing an already
            ' closed FileStream has no effect, so this second Close is harmless after a successful
            ' save.
            If sstream IsNot Nothing Then sstream.Close()
        End Try
    End Sub
    ''' <summary>
    ''' A utility function to return a deep copy of the data (for filesave per turn)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As CampaignerGameData

        Dim stream As New MemoryStream
        Dim formatter As BinaryFormatter
        formatter = New BinaryFormatter
        ' SetPathToPoints is run on the deployment zones, boundaries and area objectives of the
        ' live object before serializing. Open performs the matching SetPointsToPath after reading
        ' a file.
        Me.DeploymentZones_g.SetPathToPoints()
        Me.Boundaries.SetPathToPoints()
        Me.AreaObjectives.SetPathToPoints()
        'make clone
        formatter.Serialize(stream, Me)
        ' The stream is rewound to the start; without this, Deserialize would read from the end of
        ' the written data and fail.
        stream.Position = 0
        Dim newobj As CampaignerGameData = DirectCast(formatter.Deserialize(stream), CampaignerGameData)
        Return newobj
    End Function
    ''' <summary>
    ''' Opens a binary file and loads instances the data into this class
    ''' </summary>
    ''' <param name="Filepath">The location in which to read the binary file</param>
    ''' <remarks></remarks>
    Public Function Open(ByVal Filepath As String) As CampaignerGameData
        Dim formatter As BinaryFormatter
        ' The stream is not wrapped in Try/Finally. If Deserialize throws, the exception reaches
        ' the caller with the file still open.
        Dim sstream As New FileStream(Filepath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
        formatter = New BinaryFormatter
        ' CampaignerFileBinder takes part in resolving the type names recorded in the file during
        ' deserialization.
        formatter.Binder = New CampaignerFileBinder
        Dim holdgame As New CampaignerGameData

        ' The object created on the line above is discarded and replaced by the deserialized one.
        holdgame = CType(formatter.Deserialize(sstream), CampaignerGameData)
        sstream.Close()
        'make game compliant
        holdgame.DeploymentZones_g.SetPointsToPath()
        holdgame.Boundaries.SetPointsToPath()
        holdgame.AreaObjectives.SetPointsToPath()
        ' Recomputes MaxPointValueDeployed from the chits' CurrentPV, so the value loaded from the
        ' file is not relied on.
        holdgame.SetToHighestDeployedPointValue()
        Return holdgame
    End Function

    ''' <summary>
    ''' Steps a game through each upgrade in turn. For example, version "0" goes through UpdateToV1,
    ''' which returns 1, then UpdateToV1_1, which returns 1.1. The loop then stops and Version is
    ''' set to the final number.
    ''' </summary>
    Private Function Update(ByRef sGame As CampaignerGameData) As Integer
        ' CInt rounds the version text to a whole number before the Select compares it with 0 and
        ' 1.
        Dim v As Single = CInt(sGame.Version)
        'loops through until game data up to date
        Do Until v = C_Version

            Select Case v
                Case 0
                    v = UpdateToV1(sGame)
                Case 1
                    v = UpdateToV1_1(sGame)


            End Select
        Loop
        'updtes version number
        sGame.Version = v
    End Function
    ''' <summary>
    ''' Converts structure from  zero point not released release to 1.0
    ''' </summary>
    ''' <remarks></remarks>
    Private Function UpdateToV1(ByRef sGame As CampaignerGameData) As Single
        ' Structural changes to factions and orders
        ' Add in resource types ().Count = 0 if no resources in structure according to faction
        If Me.Faction_g.Count > 0 Then UpdateFactionsTo14()
        UpdateConsumableResourceTypes(sGame)
        UpdateOrders(sGame)
        Return 1


    End Function
    ''' <summary>
    ''' Rebuilds every battle as a Battle_2 carrying the same readiness, rules, initiative,
    ''' factions, ID, location, name, result, chits and phase flag. Each is then re-added under the
    ''' new object's key.
    ''' </summary>
    Private Function UpdateToV1_1(ByRef sGame As CampaignerGameData) As Single
        Try

            Dim bhold As New Collection
            ' Battles are gathered into a separate collection first, because a Hashtable cannot be
            ' cleared or changed while its Keys are being enumerated.
            For Each key As String In sGame.Battles_g.HT.keys
                bhold.Add(sGame.Battles_g.item(key))
            Next
            sGame.Battles_g.HT.clear()
            For Each sBattle As Battle In bhold
                Dim bnew As New Battle_2
                bnew.attackerReady = sBattle.attackerReady
                bnew.attackerAssignedRules = sBattle.attackerAssignedRules
                bnew.attackingChitInitiative = sBattle.attackingChitInitiative
                bnew.attackingFactionID = sBattle.attackingFactionID
                bnew.battleID = sBattle.BattleID
                bnew.battleLocation = sBattle.BattleLocation
                bnew.battleName = sBattle.Battlename
                bnew.battleResult = sBattle.battleResult
                bnew.defenderAssignedRules = sBattle.defenderAssignedRules
                bnew.defenderReady = sBattle.defenderReady
                bnew.defendingChitInitiative = sBattle.defendingChitInitiative
                bnew.defendingFactionID = sBattle.defendingFactionID
                bnew.involvedChits = sBattle.involvedChits
                bnew.phaseActive = sBattle.phaseActive
                sGame.Battles_g.add(bnew, bnew.key)
            Next

            Return C_Version

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("CampaignerGameData.UpdtateToV1_1", ex)

        End Try
    End Function
    Private Sub UpdateFactionsTo14()

    End Sub
    ''' <summary>
    ''' Replaces each rule type that is not already a ResourceConsumingRuleType with one carrying
    ''' the same applicability, range, core flag, maximum uses, name, text and ID.
    ''' </summary>
    Private Sub UpdateConsumableResourceTypes(ByRef targetGame As CampaignerGameData)
        Dim target As Object
        Dim newrule As ResourceConsumingRuleType
        Dim obsolete As New Collection
        Dim s As String
        Dim sRule As RuleType
        Dim newrules As New Collection
        For Each s In targetGame.RuleTypes_g.HT.Keys
            target = targetGame.RuleTypes_g.Item(s)
            ' Items that are already ResourceConsumingRuleType are left in place, so running this
            ' twice changes nothing the second time.
            If Not TypeOf target Is ResourceConsumingRuleType Then
                'copy data
                sRule = target
                newrule = New ResourceConsumingRuleType
                With newrule
                    .AppliesDuring = sRule.AppliesDuring
                    .BasicRange = sRule.BasicRange
                    .CoreRule = sRule.CoreRule
                    .MaxUses = sRule.MaxUses

                    .RuleName = sRule.RuleName
                    .RuleText = sRule.RuleText
                    .RuleTypeID = sRule.RuleTypeID
                End With
                obsolete.Add(s)
                newrules.Add(newrule)
            End If
        Next
        ' Removal and re-adding happen after the enumeration ends, because changing the Hashtable
        ' during For Each over its Keys raises InvalidOperationException.
        For Each s In obsolete
            targetGame.RuleTypes_g.HT.Remove(s)
        Next
        For Each newrule In newrules
            ' The replacement is keyed by RuleName rather than the old key. If two converted rules
            ' share a name, Add throws ArgumentException.
            targetGame.RuleTypes_g.Add(newrule, newrule.RuleName)
        Next

    End Sub
    ''' <summary>
    ''' Discards every existing order type and installs Withdraw, Hold, Engage and Dig In, each
    ''' keyed by its own Key.
    ''' </summary>
    Private Sub UpdateOrders(ByRef targetGame As CampaignerGameData)
        targetGame.Orders_g.HT.Clear()
        Dim sWithdraw As New OrderType
        sWithdraw.OrderName = "Withdraw"
        sWithdraw.Description = "Withdraw from enemy contact."
        targetGame.Orders_g.Add(sWithdraw, sWithdraw.Key)

        Dim sHold As New OrderType
        sHold.OrderName = "Hold"
        sHold.Description = "Hold position when entering enemy ZOC."
        targetGame.Orders_g.Add(sHold, sHold.Key)
        Dim sengage As New OrderType
        sengage.OrderName = "Engage"
        sengage.Description = "Engage enemy forces."
        targetGame.Orders_g.Add(sengage, sengage.Key)
        Dim sdigin As New OrderType
        sdigin.OrderName = "Dig In"
        sdigin.Description = "Create defensive positions."
        targetGame.Orders_g.Add(sdigin, sdigin.Key)
    End Sub
    ''' <summary>
    ''' Copies the old faction's order of battle entries into the Faction14 object one by one,
    ''' sharing the same chit objects rather than copying them.
    ''' </summary>
    Private Sub InsertOOB(ByRef fac14 As Faction14, ByRef oldfac As Faction)
        For Each sChitType As IChitMember In oldfac.OrderOfBattle
            fac14.OrderOfBattle.add(sChitType)
        Next
    End Sub
    ''' <summary>
    ''' Copies the victory condition references from the old faction into the Faction14 object.
    ''' </summary>
    Private Sub InsertVictoryConditions(ByRef fac14 As Faction14, ByRef oldfac As Faction)
        For Each sCondition As IVictoryCondition In oldfac.FactionVictoryConditions
            fac14.FactionVictoryConditions.Add(sCondition)
        Next
    End Sub
    ''' <summary>
    ''' Merges rules, resources, orders and chit types from another saved game into this one. The
    ''' source is read through Open, so its geometry is restored before anything is copied.
    ''' </summary>
    Public Function ImportTemplate(ByVal Filepath As String) As Boolean
        Dim oData As New CampaignerGameData
        Try
            oData = oData.Open(Filepath)
            ImportRules(oData)
            ImportResources(oData)
            ImportOrders(oData)
            ImportChits(oData)
        Catch ex As Exception
            ' A failure in any step is reported through HandleException and stops the later steps.
            ' Items imported before the failure remain in this game.
            HandleException("Campaigner Game Data Import Template", ex)
        End Try
    End Function
    Public Function ExportTemplate(ByVal Filepath As String) As Boolean

    End Function
    ''' <summary>
    ''' Copies each source rule type into a new RuleType keyed by RuleName. RuleTypeID is not among
    ''' the copied fields.
    ''' </summary>
    Private Function ImportRules(ByRef source As CampaignerGameData) As Boolean
        For Each hAtom As String In source.RuleTypes_g.HT.Keys
            Dim rule As RuleType = source.RuleTypes_g.Item(hAtom)
            Dim iSuccess As Boolean
            Dim store As New RuleType
            With store
                .AppliesDuring = rule.AppliesDuring
                .BasicRange = rule.BasicRange
                .CoreRule = rule.CoreRule
                .MaxUses = rule.MaxUses
                .RuleName = rule.RuleName
                .RuleText = rule.RuleText
            End With
            iSuccess = False
            While iSuccess = False
                Try
                    Me.RuleTypes_g.Add(store, store.RuleName)
                    iSuccess = True
                Catch er As ArgumentException
                    ' A rule of that name is already defined and is kept.
                    iSuccess = True
                Catch ex As Exception
                    HandleException("Campaigner Game Data ImportRules", ex)
                    Return False

                End Try
            End While
        Next
        Return True
    End Function
    ''' <summary>
    ''' Copies name and description of each source resource type into a new ResourceType added
    ''' through AddNew.
    ''' </summary>
    Private Function ImportResources(ByRef source As CampaignerGameData) As Boolean
        For Each s As String In source.ResourceTypes_g.HT.Keys
            Dim rule As ResourceType = source.ResourceTypes_g.Item(s)
            Dim iSuccess As Boolean
            Dim store As New ResourceType
            With store
                .ResourceDescription = rule.ResourceDescription
                .ResourceName = rule.ResourceName
            End With
            iSuccess = False
            While iSuccess = False
                Try
                    Me.ResourceTypes_g.AddNew(store)
                    iSuccess = True
                Catch er As ArgumentException
                    ' A resource of that name is already defined and is kept.
                    iSuccess = True
                Catch ex As Exception
                    HandleException("Campaigner Game Data ImportResources", ex)
                    iSuccess = True
                    Return False

                End Try
            End While
        Next
    End Function
    ''' <summary>
    ''' Copies description, flag and name of each source order type. Unlike rules and resources, a
    ''' clash is retried rather than skipped.
    ''' </summary>
    Private Function ImportOrders(ByRef source As CampaignerGameData) As Boolean
        For Each s As String In source.Orders_g.HT.Keys
            Dim order As OrderType = source.Orders_g.Item(s)
            Dim iSuccess As Boolean
            Dim store As New OrderType
            With store
                .Description = order.Description
                .OrderFlag = order.OrderFlag
                .OrderName = order.OrderName
            End With
            iSuccess = False
            While iSuccess = False
                Try
                    Me.Orders_g.Add(store, store.Key)
                    iSuccess = True
                Catch er As ArgumentException
                    ' BoostMCID is called on the copy and the Add is tried again. The loop only
                    ' ends when Add succeeds or a non-argument exception occurs.
                    store.BoostMCID()
                    iSuccess = False
                Catch ex As Exception
                    HandleException("Campaigner Game Data ImportOrders", ex)
                    iSuccess = True
                    Return False

                End Try
            End While
        Next
    End Function
    ''' <summary>
    ''' Each chit category is imported in its own Try, so a failure in objective types does not stop
    ''' unit or token types from being imported.
    ''' </summary>
    Private Function ImportChits(ByRef source As CampaignerGameData) As Boolean
        Try
            ImportObjectiveTypes(source)
        Catch ex As Exception
            HandleException("Campaigner Game Data ImportChits", ex)
        End Try
        Try
            ImportUnitTypes(source)
        Catch ex As Exception
            HandleException("Campaigner Game Data ImportChits", ex)
        End Try
        Try
            ImportTokenTypes(source)
        Catch ex As Exception
            HandleException("Campaigner Game Data ImportChits", ex)
        End Try
    End Function
    ''' <summary>
    ''' Adds a clone of each source objective type. On ArgumentException it calls BoostMCID and
    ''' retries, so nothing is skipped as a duplicate.
    ''' </summary>
    Private Function ImportObjectiveTypes(ByRef source As CampaignerGameData) As Boolean
        For Each ot As ObjectiveType In source.ObjectiveTypes
            Dim iSuccess As Boolean
            Dim store As ObjectiveType = CType(ot.Clone, ObjectiveType)
            While iSuccess = False
                Try
                    Me.ObjectiveTypes.add(store)
                    iSuccess = True
                Catch er As ArgumentException
                    store.BoostMCID()
                    iSuccess = False
                Catch ex As Exception
                    HandleException("Campaigner Game Data ImportObjectiveTypes", ex)
                    iSuccess = True
                    Return False

                End Try
            End While
            ' A local declared inside a VB loop body keeps its value across iterations. Without
            ' this reset, every objective type after the first would skip the While and never be
            ' added.
            iSuccess = False
        Next
    End Function
    Private Function ImportUnitTypes(ByRef source As CampaignerGameData) As Boolean
        For Each ou As UnitType In source.UnitTypes
            Dim iSuccess As Boolean
            ' Clones are added so the imported unit types do not share objects with the source
            ' game.
            Dim store As UnitType = CType(ou.Clone, UnitType)
            ' Resetting iSuccess at the top of each pass is what lets the While run again for
            ' every unit type, since the local keeps its value between iterations.
            iSuccess = False
            While iSuccess = False
                Try
                    Me.UnitTypes.add(store)
                    iSuccess = True
                Catch er As ArgumentException
                    store.BoostMCID()
                    iSuccess = False
                Catch ex As Exception
                    HandleException("Campaigner Game Data ImportUnitTypes", ex)
                    iSuccess = True
                    Return False

                End Try
            End While

        Next
    End Function
    ''' <summary>
    ''' Token types are stored in a plain Hashtable keyed by each TokenType's Key. The source is
    ''' enumerated through its Keys collection.
    ''' </summary>
    Private Function ImportTokenTypes(ByRef source As CampaignerGameData) As Boolean
        For Each key As String In source.TokenTypes.Keys
            Dim toke As TokenType = source.TokenTypes.Item(key)

            Dim iSuccess As Boolean
            Dim store As TokenType = toke.Clone
            iSuccess = False
            While iSuccess = False
                Try
                    ' Hashtable.Add throws ArgumentException when store.Key is already present.
                    ' The handler below then calls BoostMCID and retries the Add with the key read
                    ' again.
                    Me.TokenTypes.add(store.Key, store)
                    iSuccess = True
                Catch er As ArgumentException
                    store.BoostMCID()
                    iSuccess = False
                Catch ex As Exception
                    HandleException("Campaigner Game Data ImportTokenTypes", ex)
                    iSuccess = True
                    Return False

                End Try
            End While

        Next
    End Function
    ''' <summary>
    ''' Like calculateMaxDeployedPV, but it reads CurrentPV instead of deployedpointvalue and resets
    ''' the field to 0 first. For example, battlegroups at CurrentPV 30 and 90 leave 90, and a game
    ''' with no battlegroups leaves 0.
    ''' </summary>
    Private Sub SetToHighestDeployedPointValue()
        m_MaxPointValueDeployed = 0
        For Each c As ChitMember In _chits
            If c.UnitType = GroundChitClass_cgd.Battlegroup Then
                If CType(c, BattlegroupChit).CurrentPV > m_MaxPointValueDeployed Then _
                       m_MaxPointValueDeployed = CType(c, BattlegroupChit).CurrentPV

            End If
        Next
    End Sub
    ''' <summary>
    ''' Lower values read as stronger. The cases are tested from the top, so 95 fails the 150, 120
    ''' and 100 checks and returns "Good". Anything below 30 returns "Unknown".
    ''' </summary>
    Public Function TextForLOSPower(ByVal losPower As Single) As String
        Select Case losPower
            Case Is >= 150
                Return "Weak"
            Case Is >= 120
                Return "Low"
            Case Is >= 100
                Return "Average"
            Case Is >= 80
                Return "Good"
            Case Is >= 60
                Return "Strong"
            Case Is >= 50
                Return "Powerful"
            Case Is >= 30
                Return "Very Powerful"
            Case Else
                Return "Unknown"
        End Select
    End Function
    ''' <summary>
    ''' The cases are tested from the smallest limit upward, and each limit is inclusive. For
    ''' example, 120 fails the checks up to 100 and returns "Big", while 1500 is "Massive" and 1501
    ''' is "Titanic". Zero and negative sizes return "Tiny".
    ''' </summary>
    Public Function TextForSize(ByVal size As Single) As String
        Select Case size
            Case Is <= 5
                Return "Tiny"
            Case Is <= 10
                Return "Very Small"
            Case Is <= 25
                Return "Slight"
            Case Is <= 50
                Return "Small"
            Case Is <= 100
                Return "Average"
            Case Is <= 200
                Return "Big"
            Case Is <= 400
                Return "Large"
            Case Is <= 600
                Return "Immense"
            Case Is <= 1000
                Return "Huge"
            Case Is <= 1500
                Return "Massive"
            Case Else
                Return "Titanic"

        End Select
    End Function
    ''' <summary>
    ''' Creates every public collection so a new game can be used at once. It also fills the system
    ''' values, so SaveDataSet finds "datamap" as a byte array. BinaryFormatter does not call this
    ''' constructor, so games from Open and Clone get these members from the stream.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Orders_g = New OrderTypes
        Faction_g = New Factions
        RuleTypes_g = New RuleTypes
        Rules_g = New Rules2
        ResourceTypes_g = New ResourceTypes
        Resources_g = New Resources
        Messages_g = New Messages
        DeploymentZones_g = New DeploymentZones
        Battles_g = New Battles
        Diplomacy_g = New Diplomacy
        MapLabels_g = New MapLabels
        ObjectiveTypes = New ObjectiveTypes_col
        UnitTypes = New UnitTypes_col
        ' Starting capacities of 10 for token types and 2 for players only size the tables. Both
        ' grow as items are added.
        TokenTypes = New Hashtable(10)
        SubObjectiveMaps = New SubObjectiveMaps
        Players = New Hashtable(2)

        SetUpDataMapping()
    End Sub
End Class
