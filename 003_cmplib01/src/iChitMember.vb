Imports System.Drawing

Public Interface IChitMember


    ''' <summary>
    ''' Read-only, so the chit class is fixed by the implementing type and callers cannot change it
    ''' here.
    ''' </summary>
    ReadOnly Property UnitType() As GroundChitClass_cgd

    ' a unit will protect its element players, but only for 1 DP point of damage
    ' all damage above one DP is taken by the unit itself (as it takes out the ept)
    ' all hits in excess of current DPs are destructive - destroy the chitmember
    ' when a unit takes a Disperse or Artillery hit, the unit is flagged as disarrayed 
    ' to prevent disperse hits remaining in the same location (regardless of the movement the
    ' move rate when moving using blitz. They are also flagged as 'Disarrayed' when an attack 
    ' is mounted on their hex.

    ' unit status is defined by the member of the enum 'UnitStatus'
    ' Status dead mean the unit is permanently inactive
    ' any other status is unlikely to ever be in play, as they are subordinate
    ' to the overriding unit strength value
    ' Note the effective status of a unit is either 'Dead' or the lowest
    ' of either the unit status or the unit readiness level

    ' a unit can attack at any time during an impulse or phase of turn
    ' provided it is capable of movement (ie, strength > 10)
    ' combat order is set at start of Turn by a single 1d6 roll

    ' Disarray is caused by Distress or any disperse hit caused
    ' by the unit being overrun. It lasts until the unit regroups. Regrouping is always
    ' possible if the unit is not adjacent to a properly deployed enemy unit
    ' Units can voluntarily regroup if not in an enemy zoc hex
    ' Supply and Out of Command treated the same as distress (combined into "SupCommand"
    ' Neither can cause morale checks, or other negative results
    ' Disarray due to overrun or disperse will cause immediate CRT at a column
    ' of (C11)(+/-) for OOC (attempt to regroup)

    ' property Status  is set when requirements for the next lower level are met 
    ' Activity level is converted to the same value (is -100 to +100) incremented in
    ' blocks of 50 with values incrementing by 50% of value - a level of 1 will be
    ' reduced by 1; 2 by 1 (rounded down), 3 by 2 (rounded up) etc.
    ' Activity level is restored by 1 point per turn by recovery (or 2 if conditions 
    ' are beneficial and the stack is not moving or deployed)
    ' Unit Status is restored by 1 point per turn when conditions are beneficial at
    ' the same location

    ' base chit properties
    Property Name() As String
    ''' <summary>
    ''' The effective status is the lowest value, so the enum's numeric order matters: Dead, 10,
    ''' sorts above Regrouped, 6.
    ''' </summary>
    Property Status() As GroundUnitStatus_cgd

    'ownership and lineage properties
    Property OwningPlayer() As Player
    Property OwningFaction() As Faction

    ' Rule and Resource Properties
    Property ReadyRules() As Rules2

    Property Resources() As ResourcePool

    'movement properties
    Property Location() As Point
    ''' <summary>
    ''' PreciseLocation holds fractional coordinates next to the integer Location; this contract
    ''' does not keep the two in step.
    ''' </summary>
    Property PreciseLocation() As PointF

    'Command and Control and Generic Stacking Properties
    Property ZOC() As Single
    Property Size() As Single

    'Detection and Reaction Properties
    Property LOS() As Single
    Property LOSPower() As Single

    ' Battle Properties
    Property BattleInvolvedIn() As Battle
    ''' <summary>
    ''' NoBattle is 0, so a member never put into battle reads as NoBattle.
    ''' </summary>
    Property CurrentBattlePosture() As BattlePosture_cgd


    Sub ResetRuleCount()

    Sub CalculateResourcesAndRules()


    ' Extended Properties
    ' DetectedThisTurn:  set to false at start of turn, to enable undetectable
    ' units to not be seen in two successive detections. DetectedThisTurn is
    ' checked for and reset, during each detection attempt - though strictly
    ' detection only occurs during regular ractions

    Property DetectedThisTurn() As Boolean
    ''' <summary>
    ''' NotFinished is 0, so the result reads as unfinished until it is set.
    ''' </summary>
    Property BattleResult() As BattleResult_cgd
    Property ChitRules() As ChitRules_c
    Property OOBUnit() As Boolean
    Property CurrentTerrainName() As String

    Property Detected() As Boolean

    Property Icon() As Bitmap
    ''' <summary>
    ''' An untyped Hashtable, so keys and values must be cast by the reader, and a wrong type shows
    ''' only at run time.
    ''' </summary>
    Property detectionStatus() As Hashtable

    ''' <summary>
    ''' Held as a String, not a Date or TimeSpan, so it must be parsed before times are compared.
    ''' </summary>
    Property TimeEnteredBattle() As String

    Property playbackEntries() As HistoricalEntries

End Interface
