''' <summary>
''' Serializable event authority levels, implicitly numbered from PublicEvent 0 through
''' ModeratorEvent 3.
''' </summary>
<Serializable()> _
Public Enum EventAuthorityLevel
    PublicEvent
    FriendlyEvent
    OwningEvent
    ModeratorEvent
End Enum
