''' <summary>
''' Enums for turn length, order-of-battle use, unit battle results, movement rates, rule timing,
''' ROE, movement orders, viewpoint, victory classes and icon indices; TurnLength_cgd runs from
''' FiveMinute 0 to Month 7.
''' </summary>
<Serializable()> _
Public Enum TurnLength_cgd
    FiveMinute
    FifteenMinute
    HalfHour
    Hour
    HalfDay
    FullDay
    Week
    Month
End Enum

<Serializable()> _
Public Enum OrderOfBattleUse_cgd
    ''' <summary>
    ''' Starting at 1 makes AllowCreateUnit 2 and NoOOB 3, so 0 names no member.
    ''' </summary>
    UseOnlyOOB = 1
    AllowCreateUnit
    NoOOB
End Enum

<Serializable()> _
Public Enum UnitBattleResult_cgd
    NoBattle
    Draw
    MarginalVictory
    Victory
    MarginalDefeat
    Defeat
End Enum

<Serializable()> _
Public Enum movementRate_mr
    hour_mr
    day_mr
End Enum

<Serializable()> _
Public Enum RuleApplies_cgd
    Constant
    Combat
    NonCombat
    EndOfTurn
End Enum


Public Enum ROE_cgd
    Halt = 1
    Retreat = 2
    Engage = 3
End Enum
Public Enum MovementOrder_cgd
    Blitz = 1
    Advance = 2
    Combat = 3
    Slow = 4
    Hide = 5
    Digin = 6
End Enum

Public Enum PlayerPOV_cgd
    Attacking = 1
    Defending = 2
End Enum

Public Enum VictoryConditionClass_cgd
    AreaObjective = 1
    AttritionObjective = 2
    ChitDestruction = 3
    Resource = 4
    ''' <summary>
    ''' Final sits at 99, apart from the contiguous classes 1 to 4.
    ''' </summary>
    Final = 99

End Enum

<Serializable()> _
Public Enum IconImageIndex_cgd
    Owner
    Enemy
    SameFaction
    Allied
    Neutral
End Enum
