' Holds the shared state of a chit behind the IChitMember interface: name and owner, status,
' position, sight and zone values, battle involvement, detection flags, rules and resources, with
' subclasses supplying only UnitType. Status and ResetRuleCount both check UnitType for
' Battlegroup, cast Me to BattlegroupChit and recurse into its members. As a result, a dead
' battlegroup marks everything inside it dead, and a rule reset reaches every nested unit.
' Location has no storage of its own and is derived from PreciseLocation.
Option Strict On
Option Explicit On

Imports System.Drawing

<Serializable()> Public MustInherit Class ChitMember
    Implements IChitMember

'its name and owning player: these are usually set at game set-up
Private _name As String

Private _owningplayer As Player

''' <summary>
''' Status and ResetRuleCount use this to decide whether Me can be cast to BattlegroupChit, so a
''' subclass that returns Battlegroup must be a BattlegroupChit or that cast fails.
''' </summary>
Public MustOverride ReadOnly Property UnitType() As GroundChitClass_cgd Implements IChitMember.UnitType

Public Sub New()

End Sub

Public Property Name() As String Implements IChitMember.Name
   Get
      Return _name
   End Get
   Set(ByVal Value As String)
      _name = Value
   End Set
End Property

Public Property OwningPlayer() As Player Implements IChitMember.OwningPlayer
   Get
      Return _owningplayer
   End Get
   Set(ByVal Value As Player)
      _owningplayer = Value
   End Set
End Property

''' <summary>
''' The new value is stored before the cascade runs. Only Dead cascades: each battlegroup member
''' receives Dead through this same setter, so nested battlegroups pass it down level by level. Any
''' other status, including a change away from Dead, affects this chit alone. PreviousStatus is not
''' touched here.
''' </summary>
Public Property Status() As GroundUnitStatus_cgd Implements IChitMember.Status

   Get
      Return _status
   End Get
   Set(ByVal Value As GroundUnitStatus_cgd)
      _status = Value
      If Me.UnitType = GroundChitClass_cgd.Battlegroup Then
         If Value = GroundUnitStatus_cgd.Dead Then
            Dim ChitMember2 As ChitMember

            For Each ChitMember2 In CType(Me, BattlegroupChit).members

               ChitMember2.Status = Value
            Next ChitMember2
         End If
      End If
   End Set

End Property

Private _status As GroundUnitStatus_cgd
''' <summary>
''' Nothing in this class copies the old status into this field, so a caller that needs it must set
''' PreviousStatus before changing Status.
''' </summary>
Private _previousStatus As GroundUnitStatus_cgd

Private _owningfaction As Faction

Public Property PreviousStatus() As GroundUnitStatus_cgd
   Get
      Return _previousStatus
   End Get
   Set(ByVal Value As GroundUnitStatus_cgd)
      _previousStatus = Value
   End Set
End Property

Public Property OwningFaction() As Faction Implements IChitMember.OwningFaction
   Get
      Return _owningfaction
   End Get
   Set(ByVal Value As Faction)
      _owningfaction = Value
   End Set
End Property

Public Property ReadyRules() As Rules2 Implements IChitMember.ReadyRules
   Get
      Return _readyrules
   End Get
   Set(ByVal Value As Rules2)
      _readyrules = Value
   End Set
End Property




Public Sub CalculateResourcesAndRules() Implements IChitMember.CalculateResourcesAndRules


End Sub


''' <summary>
''' Resources, ReadyRules and ChitRules each get a fresh object per chit, so they are not Nothing
''' until a caller assigns Nothing.
''' </summary>
Private _resources As New ResourcePool

Private _readyrules As New Rules2

Private _location As Point
Private _preciseLocation As PointF
Private _zoc As Single
Private _los As Single
Private _size As Single
Private _lospower As Single
Private _battleinvolvedin As Battle
Private _currentbattleposture As BattlePosture_cgd
Private _battleResult As BattleResult_cgd
Private _chitrules As New ChitRules_c
Private _oobUnit As Boolean
Private _curterrain As String
Private _icon As Bitmap
Private _detectedthisturn As Boolean
Private _detected As Boolean
''' <summary>
''' Created empty for each instance, so chits never share one detection table unless a caller
''' assigns the same Hashtable to several.
''' </summary>
Private _detectionStatus As New Hashtable
''' <summary>
''' Every new chit starts Undetected.
''' </summary>
Private _detectionLevelThisTurn As ChitDetectionLevel_cdl = ChitDetectionLevel_cdl.Undetected
Private _timeEnteredBattle As String = ""
Private _playbackEntries As HistoricalEntries
''' <summary>
''' Marked NonSerialized, so a deserialized or cloned chit comes back with this flag False, while
''' Detected and DetectedThisTurn keep their saved values.
''' </summary>
<NonSerialized()> Private _detectedthisphase As Boolean

Public Property detectedThisPhase() As Boolean
   Get
      Return _detectedthisphase
   End Get
   Set(ByVal Value As Boolean)
      _detectedthisphase = Value
   End Set
End Property

Public Property playbackEntries() As HistoricalEntries Implements IChitMember.playbackEntries
   Get
      Return _playbackEntries
   End Get
   Set(ByVal Value As HistoricalEntries)
      _playbackEntries = Value
   End Set
End Property

Public Property TimeEnteredBattle() As String Implements IChitMember.TimeEnteredBattle
   Get
      Return _timeEnteredBattle
   End Get
   Set(ByVal Value As String)
      _timeEnteredBattle = Value
   End Set
End Property

''' <summary>
''' Sets usesRemaining to 1 on every rule in ChitRules and, for a battlegroup, repeats the reset on
''' each member, recursing through nested battlegroups. An exception such as a failed cast or a
''' Nothing rule list goes to HandleException, which logs it and shows a message box. The reset
''' stops at that point for this chit, but each member catches its own failure, so one bad member
''' does not stop its siblings.
''' </summary>
Public Sub ResetRuleCount() Implements IChitMember.ResetRuleCount
   Dim rule As Rule
   Dim bg As BattlegroupChit
   Dim member As ChitMember

   Try
      For Each rule In _chitrules
         rule.usesRemaining = 1
      Next rule

      If Me.UnitType = GroundChitClass_cgd.Battlegroup Then
         bg = CType(Me, BattlegroupChit)
         For Each member In bg.members
            member.ResetRuleCount()
         Next member
      End If
   Catch ex As Exception
      HandleException("ChitMember.ResetRuleCount", ex)
   End Try
End Sub

Public Property PreciseLocation() As PointF Implements IChitMember.PreciseLocation
   Get
      Return _preciseLocation
   End Get
   Set(ByVal Value As PointF)
      _preciseLocation = Value
   End Set
End Property

Public Property detectionStatus() As Hashtable Implements IChitMember.detectionStatus
   Get
      Return _detectionStatus
   End Get
   Set(ByVal Value As Hashtable)
      _detectionStatus = Value
   End Set
End Property

Public Property detectionLevelThisTurn() As ChitDetectionLevel_cdl
   Get
      Return _detectionLevelThisTurn
   End Get
   Set(ByVal Value As ChitDetectionLevel_cdl)
      _detectionLevelThisTurn = Value
   End Set
End Property

Public Property globalPhaseDied() As Long
   Get
   End Get
   Set(ByVal Value As Long)
   End Set
End Property

Public Property Icon() As Bitmap Implements IChitMember.Icon
   Get
      Return _icon
   End Get
   Set(ByVal Value As Bitmap)
      _icon = Value
   End Set
End Property

Public Property Detected() As Boolean Implements IChitMember.Detected
   Get
      Return _detected
   End Get
   Set(ByVal Value As Boolean)
      _detected = Value
   End Set
End Property

Public Property OOBUnit() As Boolean Implements IChitMember.OOBUnit
   Get
      Return _oobUnit
   End Get
   Set(ByVal Value As Boolean)
      _oobUnit = Value
   End Set
End Property

Public Property ChitRules() As ChitRules_c Implements IChitMember.ChitRules
   Get
      Return _chitrules
   End Get
   Set(ByVal Value As ChitRules_c)
      _chitrules = Value
   End Set
End Property

Public Property BattleResult() As BattleResult_cgd Implements IChitMember.BattleResult
   Get
      Return _battleResult
   End Get
   Set(ByVal Value As BattleResult_cgd)
      _battleResult = Value
   End Set
End Property

Public Property DetectedThisTurn() As Boolean Implements IChitMember.DetectedThisTurn
   Get
      Return _detectedthisturn
   End Get
   Set(ByVal Value As Boolean)
      _detectedthisturn = Value
   End Set
End Property

Public Property CurrentBattlePosture() As BattlePosture_cgd Implements IChitMember.CurrentBattlePosture
   Get
      Return _currentbattleposture
   End Get
   Set(ByVal Value As BattlePosture_cgd)
      _currentbattleposture = Value
   End Set
End Property

Public Property BattleInvolvedIn() As Battle Implements IChitMember.BattleInvolvedIn
   Get
      Return _battleinvolvedin
   End Get
   Set(ByVal Value As Battle)
      _battleinvolvedin = Value
   End Set
End Property

''' <summary>
''' Returns the name wherever the chit is turned into text, or Nothing if no name has been set.
''' </summary>
Public Overrides Function ToString() As String
   Return _name
End Function

''' <summary>
''' The getter rounds PreciseLocation with CInt, which rounds halves to even; for example (2.5, 3.6)
''' gives (2, 4). The setter overwrites PreciseLocation with whole numbers, dropping any fraction it
''' held.
''' </summary>
Public Property Location() As Point Implements IChitMember.Location
   Get
      Dim pt As New Point(CInt(_preciseLocation.X), CInt(_preciseLocation.Y))
      Return pt
   End Get
   Set(ByVal Value As Point)
      ' PointF is a structure held in a field, so X and Y can be assigned in place; going through
      ' the PreciseLocation property instead would change only a returned copy.
      _preciseLocation.X = Value.X
      _preciseLocation.Y = Value.Y
   End Set
End Property

''' <summary>
''' LOS, LOSPower, Size and ZOC are Overridable, so a subclass may compute them instead of returning
''' these stored fields.
''' </summary>
Public Overridable Property LOS() As Single Implements IChitMember.LOS
   Get
      Return _los
   End Get
   Set(ByVal Value As Single)
      _los = Value
   End Set
End Property

Public Overridable Property LOSPower() As Single Implements IChitMember.LOSPower
   Get
      Return _lospower
   End Get
   Set(ByVal Value As Single)
      _lospower = Value
   End Set
End Property

Public Overridable Property Size() As Single Implements IChitMember.Size
   Get
      Return _size
   End Get
   Set(ByVal Value As Single)
      _size = Value
   End Set
End Property

Public Overridable Property ZOC() As Single Implements IChitMember.ZOC
   Get
      Return _zoc
   End Get
   Set(ByVal Value As Single)
      _zoc = Value
   End Set
End Property

Public Property Resources() As ResourcePool Implements IChitMember.Resources
   Get
      Return _resources
   End Get
   Set(ByVal Value As ResourcePool)
      _resources = Value
   End Set
End Property

Public Property CurrentTerrainName() As String Implements IChitMember.CurrentTerrainName
   Get
      Return _curterrain
   End Get
   Set(ByVal Value As String)
      _curterrain = Value
   End Set
End Property

End Class
