''' <summary>
''' Serializable diplomatic standings, implicitly numbered from SameFaction 0 to Enemy 3.
''' </summary>
<Serializable()> _
Public Enum DiplomaticStanding_cgd
    SameFaction
    Allied
    Neutral
    Enemy
End Enum
