''' <summary>
''' A faction's deployment area on the map; DeploymentZones keys it by ZoneName.
''' </summary>
<Serializable()> Public Class DeploymentZone
    Inherits GenericBoundary

    Public Overrides Function ToString() As String
        Return m_ZoneName
    End Function

    Private m_ZoneName As String
    Public Property ZoneName() As String
        Get
            Return m_ZoneName
        End Get
        Set(ByVal Value As String)
            m_ZoneName = Value
        End Set
    End Property

    Private m_FactionID As Short
    ''' <summary>
    ''' The owning faction; Short, as Faction.FactionID.
    ''' </summary>
    Public Property FactionID() As Short
        Get
            Return m_FactionID
        End Get
        Set(ByVal Value As Short)
            m_FactionID = Value
        End Set
    End Property

    Public Property BoundaryZone As Boolean = False
    Public Property Active As Boolean = True
    Public Property Capturable As Boolean = False
    Public Property Contested As Boolean = False
    Public Property Captured As Boolean = False
    Public Property Trespassed As Boolean = False
    Public Property CaptureEvent As CaptureEvent_cgd = CaptureEvent_cgd.ChangeOwnership
    Public Property MaxDeploymentPerTurn As Short
    ''' <summary>
    ''' What the zone may still deploy in all; each deployment lowers it.
    ''' </summary>
    Public Property MaxTotalDeploy As Short
    Public Property PointsDeployedThisTurn As Short
End Class
