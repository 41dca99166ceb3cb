''' <summary>
''' Victory condition for wearing down an enemy. Alongside the common IVictoryCondition data it
''' stores a deployed-units reduction percent, a total point-value reduction percent and the ID of
''' the unit type to track. The three attrition settings start at -1 until assigned. Nothing here
''' measures losses or sets Achieved; every member is a stored value for other code to read and
''' update.
''' </summary>
<Serializable()> Public Class AttritionVictoryCondition
    Implements IVictoryCondition

    Private m_DeployedReductionPercent As Single = -1   'The percentage of the total enemy units points value used as the cutoff for victory.
    ''' <summary>
    ''' Unlike the deployed percent, which is a Single and can hold fractions such as 33.5, this
    ''' cutoff holds whole percents only.
    ''' </summary>
    Private m_TotalPointValueReductionPercent As Int32 = -1  'The percentage of the total enemy points used as the cutoff for victory.
    Private m_UnitType As Int32 = -1 'The ID of the unit type to track.


    Private m_VCID As Integer
    Private m_VPValue As Integer
    ''' <summary>
    ''' New conditions start unachieved, and only a caller setting Achieved changes that.
    ''' </summary>
    Private m_Achieved As Boolean = False
    Private m_VictoryConditionName As String
    Private m_Description As String
    Private m_AutomaticVictory As Boolean
    ''' <summary>
    ''' Created empty with the object, so the getter returns a usable collection until it is
    ''' replaced.
    ''' </summary>
    Private m_ExtendedProperties As New GenericProperties

#Region "  IVictoryCondition  "

    Public Overrides Function ToString() As String
        ' Uses the same text layout as the area-objective condition. With the name unset and a VP
        ' value of 10, Nothing concatenates as empty text and the result is " 10 -Not Achieved".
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
            ' Fixed per class so callers holding an IVictoryCondition can branch on the kind of
            ' condition.
            Return VictoryConditionClass_cgd.AttritionObjective
        End Get
    End Property

    ''' <summary>
    ''' Neither percent setter checks its range, so any value, including the -1 default, is passed
    ''' on as is.
    ''' </summary>
    Public Property DeployedReductionPercent() As Single
        Get
            Return Me.m_DeployedReductionPercent
        End Get
        Set(ByVal Value As Single)
            Me.m_DeployedReductionPercent = Value
        End Set
    End Property

    Public Property TotalPointValueReductionPercent() As Int32
        Get
            Return Me.m_TotalPointValueReductionPercent
        End Get
        Set(ByVal Value As Int32)
            Me.m_TotalPointValueReductionPercent = Value
        End Set
    End Property

    Public Property UnitType() As Int32
        Get
            Return Me.m_UnitType
        End Get
        Set(ByVal Value As Int32)
            Me.m_UnitType = Value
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
#End Region

End Class
