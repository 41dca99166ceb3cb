''' <summary>
''' Item kinds with explicit, gapped codes from 1 to 65, so the default value 0 names no member.
''' </summary>
Public Enum CampaignerItem_cgd
    Battlegroup = 1
    Unit = 2
    ElementGroup = 3
    Element = 4
    Installation = 5
    waypoint = 21
    Faction = 22
    Advantage = 31
    Rule = 64
    Resource = 65
End Enum
