''' <summary>
''' Victory condition tied to one area objective. It holds the target AreaObjective alongside the
''' common IVictoryCondition data: ID, victory-point value, achieved flag, name, description,
''' automatic-victory flag and extended properties. Every member is a plain stored value. Nothing
''' here checks whether the objective is held, so Achieved changes only when a caller sets it.
''' </summary>
<Serializable()> Public Class AreaObjectiveVictoryCondition
    Implements IVictoryCondition


    Private m_TargetAreaObjective As AreaObjective
    Private m_VCID As Integer
    Private m_VPValue As Integer
    Private m_Achieved As Boolean = False
    Private m_VictoryConditionName As String
    Private m_Description As String
    Private m_AutomaticVictory As Boolean
    ''' <summary>
    ''' Starts as an empty collection, so ExtendedProperties is not Nothing unless a caller assigns
    ''' Nothing.
    ''' </summary>
    Private m_ExtendedProperties As New GenericProperties


    '-----Begin IVictoryCondition-----

    Public Overrides Function ToString() As String
        ' Builds the name, a space, the VP value, then the status suffix. A condition named Ridge
        ' worth 5 points and not yet achieved prints "Ridge 5 -Not Achieved".
        Dim ach As String
        If m_Achieved = True Then
            ach = " -Achieved"
        Else
            ach = " -Not Achieved"
        End If
        Return Me.m_VictoryConditionName & " " & Me.m_VPValue & ach
    End Function

    Public ReadOnly Property VCType() As VictoryConditionClass_cgd Implements IVictoryCondition.VCType
        Get
            ' Constant for this class, so code holding only an IVictoryCondition can tell which
            ' concrete type it has.
            Return VictoryConditionClass_cgd.AreaObjective
        End Get
    End Property

    Public Property TargetAreaObjective() As AreaObjective
        Get
            Return m_TargetAreaObjective
        End Get
        Set(ByVal Value As AreaObjective)
            ' Stored as a reference. When this condition is serialized the target objective goes
            ' with it, but that objective's region and faction list do not, since they are
            ' NonSerialized.
            m_TargetAreaObjective = Value
        End Set
    End Property

    Public Property VCID() As Integer Implements IVictoryCondition.VCID
        Get
            Return m_VCID
        End Get
        Set(ByVal Value As Integer)
            m_VCID = Value
        End Set
    End Property

    Public Property VPValue() As Integer Implements IVictoryCondition.VPValue
        Get
            Return m_VPValue
        End Get
        Set(ByVal Value As Integer)
            m_VPValue = Value
        End Set
    End Property

    Public Property Achieved() As Boolean Implements IVictoryCondition.Achieved
        Get
            Return m_Achieved
        End Get
        Set(ByVal Value As Boolean)
            m_Achieved = Value
        End Set
    End Property

    Public Property VictoryConditionName() As String Implements IVictoryCondition.VictoryConditionName
        Get
            Return m_VictoryConditionName
        End Get
        Set(ByVal Value As String)
            m_VictoryConditionName = Value
        End Set
    End Property

    Public Property Description() As String Implements IVictoryCondition.Description
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property

    Public Property AutomaticVictory() As Boolean Implements IVictoryCondition.AutomaticVictory
        Get
            Return m_AutomaticVictory
        End Get
        Set(ByVal Value As Boolean)
            m_AutomaticVictory = Value
        End Set
    End Property

    Public Property ExtendedProperties() As GenericProperties Implements IVictoryCondition.ExtendedProperties
        Get
            Return m_ExtendedProperties
        End Get
        Set(ByVal Value As GenericProperties)
            m_ExtendedProperties = Value
        End Set
    End Property
    '-----End IVictoryCondition-----

End Class
