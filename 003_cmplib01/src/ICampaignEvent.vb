''' <summary>
''' Contract for an event that exposes a read-write name and a scheduled TimeSpan.
''' </summary>
Public Interface ICampaignEvent
    Property EventName() As String
    Property ScheduledTime() As TimeSpan
End Interface
