''' <summary>
''' Serializable object kinds numbered from zero, objective 0 through faction 8, with noItem set
''' apart at 254.
''' </summary>
<Serializable()> _
Public Enum CampaignerObjectType_cot
    objective
    unit
    token
    battlegroup
    rule
    resource
    order
    player
    faction
    noItem = 254
End Enum
