''' <summary>
''' Serializable core rule kinds numbered from zero; Protected is bracketed because it is a keyword.
''' </summary>
<Serializable()> _
Public Enum CoreRules_cgd

    None
    Bridging
    Engineering
    [Protected]
    AirDrop
    FieldCraft
    SpecialOps
    Scout
    Deployment
    AirTransportable
End Enum
