''' <summary>
''' Adds capture state to a boundary: an owning faction (-1 until set), a contested flag and a list
''' of factions present, plus a clipping region derived from the inherited boundary points. The
''' selection flag, region and faction list are marked NonSerialized, so saves and
''' serialization-based clones do not carry them.
''' </summary>
<Serializable()> Public Class AreaObjective
    Inherits GenericBoundary

    Private m_OwningFaction As Integer = -1
    Private m_IsContested As Boolean = False
    <NonSerialized()> Private m_IsSelected As Boolean = False
    <NonSerialized()> Private m_Region As Region
    <NonSerialized()> Private m_FactionsPresent As New ArrayList

    Public Property FactionsPresent() As ArrayList
        Get
            Return Me.m_FactionsPresent
        End Get
        Set(ByVal Value As ArrayList)
            Me.m_FactionsPresent = Value
        End Set
    End Property

    Public Property OwningFaction() As Integer
        Get
            Return Me.m_OwningFaction
        End Get
        Set(ByVal Value As Integer)
            Me.m_OwningFaction = Value
        End Set
    End Property

    Public Property IsContested() As Boolean
        Get
            Return m_IsContested
        End Get
        Set(ByVal Value As Boolean)
            m_IsContested = Value
        End Set
    End Property

    Public ReadOnly Property ObjectiveRegion() As Region
        Get
            ' The region is built on first read and then reused, so later changes to the boundary
            ' points do not reach it. Because it is not serialized, a deserialized copy starts
            ' with Nothing and rebuilds it here from its own points.
            If m_Region Is Nothing Then
                Me.CreateRegion()
            End If
            Return m_Region
        End Get
    End Property

    Private Sub CreateRegion()
        'Creates the objective region based off of the boundary graphics path.
        Me.m_Region = New Region
        ' A parameterless Region starts infinite, so intersecting it with the boundary path leaves
        ' exactly the path's interior. BoundaryGraphicsPath builds a fresh path from the stored
        ' points on each call.
        m_Region.Intersect(Me.BoundaryGraphicsPath)
    End Sub

End Class
