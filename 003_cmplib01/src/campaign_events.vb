''' <summary>
''' set of campaign events to run on a specific scenario start/end.
''' For instance Stalingrad, Kursk 1943 or Normandy 1944 would have very different
''' events.
''' </summary>
''' <summary>
''' Typed list of campaign events. Add keeps insertion order and accepts the same event more than
''' once.
''' </summary>
<Serializable()> Public Class CampaignEvents
    Inherits CollectionBase

    ''' <summary>
    ''' Index is zero-based over the inner list, so an index outside 0 to Count-1 throws there; the
    ''' getter casts the stored object back to ICampaignEvent.
    ''' </summary>
    Public Default Property Item(ByVal index As Integer) As ICampaignEvent
        Get
            Item = CType(Me.InnerList(index), ICampaignEvent)
        End Get
        Set(ByVal Value As ICampaignEvent)
            Me.InnerList(index) = Value
        End Set
    End Property


    Public Sub Add(ByVal value As ICampaignEvent)
        Me.InnerList.Add(value)
    End Sub
    ''' <summary>
    ''' Only the first occurrence equal to obj is removed, and an absent event is ignored, so an
    ''' event added twice is still listed after one Remove.
    ''' </summary>
    Public Sub Remove(ByVal obj As ICampaignEvent)
        Me.InnerList.Remove(obj)
    End Sub

End Class

''' <summary>
''' Holds the name and schedule shared by the event types below, which add only their own data.
''' </summary>
<Serializable()> Public Class BaseCampaignEvent
    Implements ICampaignEvent

    Private _eventname As String
    ''' <summary>
    ''' TimeSpan is a value type, so Nothing gives TimeSpan.Zero until ScheduledTime is set.
    ''' </summary>
    Private _scheduledtime As TimeSpan = Nothing

    Public Property EventName() As String Implements ICampaignEvent.EventName
        Get
            Return _eventname
        End Get
        Set(ByVal value As String)
            _eventname = value
        End Set
    End Property
    Public Property ScheduledTime() As TimeSpan Implements ICampaignEvent.ScheduledTime
        Get
            Return _scheduledtime
        End Get
        Set(ByVal value As TimeSpan)
            _scheduledtime = value
        End Set
    End Property

End Class

<Serializable()> Public Class CampaignMessageEvent
    Inherits BaseCampaignEvent

    Private _eventMessage As String

    Public Property EventMessage() As String
        Get
            Return _eventMessage
        End Get
        Set(ByVal value As String)
            _eventMessage = value
        End Set
    End Property
End Class

''' <summary>
''' Only stores a deployment zone and an on/off flag; nothing here applies them to the zone.
''' </summary>
<Serializable()> Public Class CampaignActiveDeploymentzone
    Inherits BaseCampaignEvent

    Private _depzone As DeploymentZone
    Private _active As Boolean

    Public Property DepZone() As DeploymentZone
        Get
            Return _depzone
        End Get
        Set(ByVal value As DeploymentZone)
            _depzone = value
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Return _active
        End Get
        Set(ByVal value As Boolean)
            _active = value
        End Set
    End Property
End Class


''' <summary>
''' Only stores the faction and amount; PointValue has no range check, so zero or negative values
''' are kept as given.
''' </summary>
<Serializable()> Public Class CampaignBoostDeploymentPoints
    Inherits BaseCampaignEvent

    Private _faction As Faction
    Private _pointvalue As Int64

    Public Property fact() As Faction
        Get
            Return _faction
        End Get
        Set(ByVal value As Faction)
            _faction = value
        End Set
    End Property

    Public Property PointValue() As Int64
        Get
            Return _pointvalue
        End Get
        Set(ByVal value As Int64)
            _pointvalue = value
        End Set
    End Property

End Class
