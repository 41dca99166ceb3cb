''' <summary>
''' Serializable ground chit classes, implicitly numbered from Objective 0 through SSU 5.
''' </summary>
<Serializable()> _
Public Enum GroundChitClass_cgd

    Objective
    Unit
    Token
    Battlegroup

    Leader
    SSU
End Enum
