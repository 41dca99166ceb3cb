''' <summary>
''' Serializable battle postures, implicitly numbered from zero: NoBattle is 0 and Reinforcing is
''' 11.
''' </summary>
<Serializable()> _
Public Enum BattlePosture_cgd
    NoBattle
    Attacking
    Defending
    AttackingReserve
    DefendingReserve
    AttackingSupport
    DefendingSupport
    AttackingIndirectSupport
    DefendingIndirectSupport
    Hold
    Arriving
    Reinforcing
End Enum
