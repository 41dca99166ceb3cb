<Serializable()> _
Public Enum GroundUnitStatus_cgd


    ''' <summary>
    ''' Implicit values run OK 0 to Regrouped 6, Not_Deployed 11, Scattered 25, Out_Of_Resource 33.
    ''' </summary>
    OK
    Engaged
    Moving
    Assembling
    Reinforcing
    Regrouping
    Regrouped

    Dead = 10    '"Dead"
    Not_Deployed '"Not Deployed"
    Disarrayed = 24 '"Disarrayed"
    Scattered   ' "Scattered"
    Out_Of_Command = 32 '"Out of Command"
    Out_Of_Resource '"Out of Resource"
    Disbanded = 254 '"Disbanded"

    Alerted
    VictoryPoint
    Retreating
    DisorderedRetreat
    EnemyDisappeared
    BlueGraveyard
    OrangeGraveyard
    CarryingEnemy
    ConventionalCarryingConventional
    ConventionalCarryingGround
    NBC
    Scouting
End Enum
