''' <summary>
''' Rule is one assigned use of a RuleType. It points at the definition and tracks uses remaining,
''' the battle it is assigned to, and two flags that start True and False. Rules2 lists RuleType
''' definitions, while ChitRules_c lists Rule instances. CoreRule subclasses give a Rule a fixed
''' core rule name, and the Bridging and Engineering subclasses are built by copying an existing
''' Rule. Clone methods make deep copies by binary serialization.
''' </summary>
<Serializable()> Public Class Rule
    Implements ICloneable
    Private _ptrrule As RuleType
    Private _usesRemaining As Short
    Private _battleAssignedTo As Battle
    Private _active As Boolean = True
    Private _forceDeactive As Boolean = False
    Property forceDeactive() As Boolean
        Get
            Return _forceDeactive
        End Get
        Set(ByVal Value As Boolean)
            _forceDeactive = Value
        End Set
    End Property
    Property Active() As Boolean
        Get
            Return _active
        End Get
        Set(ByVal Value As Boolean)
            _active = Value
        End Set
    End Property
    Property battleAssignedTo() As Battle
        Get
            Return _battleAssignedTo
        End Get
        Set(ByVal Value As Battle)
            _battleAssignedTo = Value
        End Set
    End Property
    Property ptrRule() As RuleType
        Get
            Return _ptrrule
        End Get
        Set(ByVal Value As RuleType)
            _ptrrule = Value
        End Set
    End Property
    Property usesRemaining() As Short
        Get
            Return _usesRemaining
        End Get
        Set(ByVal Value As Short)
            _usesRemaining = Value
        End Set
    End Property

    Function Clone() As Object Implements System.ICloneable.Clone
        Dim X As New Rule
        Dim BF As Runtime.Serialization.Formatters.Binary.BinaryFormatter 'declare the binary formater thing
        Dim MS As New System.IO.MemoryStream(1000)
        Dim defContext As Runtime.Serialization.StreamingContext = New Runtime.Serialization.StreamingContext( _
                                Runtime.Serialization.StreamingContextStates.Clone)
        BF = New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, defContext)
        BF.Serialize(MS, Me)
        MS.Seek(0, System.IO.SeekOrigin.Begin)
        ' The copy includes new copies of the RuleType and Battle this rule references, so the
        ' clone no longer shares them with the original. Serialize throws if either is not
        ' serializable.
        X = BF.Deserialize(MS)
        MS.Close()
        Return X
    End Function


    Public Sub New()
        MyBase.New()
    End Sub

    Overrides Function ToString() As String
        ' Throws NullReferenceException while ptrRule is unset.
        Return Me.ptrRule.RuleName
    End Function


End Class
<Serializable()> Public Class Rules2
    Inherits CollectionBase
    Implements ICloneable

    Function Clone() As Object Implements System.ICloneable.Clone
        Dim X As New Rules2
        Dim BF As Runtime.Serialization.Formatters.Binary.BinaryFormatter 'declare the binary formater thing
        Dim MS As New System.IO.MemoryStream(1000)
        Dim defContext As Runtime.Serialization.StreamingContext = New Runtime.Serialization.StreamingContext( _
                                Runtime.Serialization.StreamingContextStates.Clone)
        BF = New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, defContext)
        BF.Serialize(MS, Me)
        MS.Seek(0, System.IO.SeekOrigin.Begin)
        X = BF.Deserialize(MS)
        MS.Close()
        Return X
    End Function

    ''' <summary>
    ''' Stores RuleType definitions, not Rule instances, straight into InnerList.
    ''' </summary>
    Sub Add(ByVal value As RuleType)
        InnerList.Add(value)
    End Sub
    Default Property item(ByVal index As Integer) As RuleType
        Get
            Return CType(InnerList.Item(index), RuleType)
        End Get
        Set(ByVal Value As RuleType)
            InnerList.Item(index) = Value
        End Set
    End Property
    ''' <summary>
    ''' ByRef is unused. The first reference-equal RuleType is removed, and an absent one is
    ''' ignored.
    ''' </summary>
    Sub Remove(ByRef value As RuleType)
        InnerList.Remove(value)
    End Sub

End Class
''' <summary>
''' Holds Rule instances and has no Clone of its own. Because it is marked Serializable, it is
''' copied whole when an enclosing object is serialized.
''' </summary>
<Serializable()> Public Class ChitRules_c
    Inherits CollectionBase
    Default Public Property item(ByVal index As Integer) As Rule

        Get
            Return CType(InnerList.Item(index), Rule)
        End Get
        Set(ByVal Value As Rule)
            InnerList.Item(index) = Value
        End Set
    End Property

    Sub add(ByVal value As Rule)
        InnerList.Add(value)
    End Sub

    Sub remove(ByVal obj As Rule)
        InnerList.Remove(obj)
    End Sub

End Class
<Serializable()> Public MustInherit Class CoreRule
    Inherits Rule

    ''' <summary>
    ''' Each subclass returns a fixed name: Intercept, Bridging or Engineering.
    ''' </summary>
    MustOverride ReadOnly Property CoreRuleName() As String
End Class
<Serializable()> Public Class AirInterceptCoreRule
    Inherits CoreRule

    ''' <summary>
    ''' AirInterceptCoreRule has only the implicit parameterless constructor, unlike the other two
    ''' core rules.
    ''' </summary>
    Overrides ReadOnly Property CoreRuleName() As String
        Get
            Return "Intercept"
        End Get
    End Property
End Class
<Serializable()> Public Class BridgingCoreRule
    Inherits CoreRule

    Overrides ReadOnly Property CoreRuleName() As String
        Get
            Return "Bridging"
        End Get
    End Property
    ''' <summary>
    ''' Copies uses remaining, the RuleType reference and the battle reference, so both rules share
    ''' those objects. Active and forceDeactive are not copied and keep their defaults of True and
    ''' False.
    ''' </summary>
    Public Sub New(ByRef copyFrom As Rule)
        Me.usesRemaining = copyFrom.usesRemaining
        Me.ptrRule = copyFrom.ptrRule
        Me.battleAssignedTo = copyFrom.battleAssignedTo
    End Sub
End Class
<Serializable()> Public Class EngineeringCoreRule
    Inherits CoreRule

    Overrides ReadOnly Property CoreRuleName() As String
        Get
            Return "Engineering"
        End Get
    End Property
    ''' <summary>
    ''' Same partial copy as BridgingCoreRule's constructor.
    ''' </summary>
    Public Sub New(ByRef copyFrom As Rule)
        Me.usesRemaining = copyFrom.usesRemaining
        Me.ptrRule = copyFrom.ptrRule
        Me.battleAssignedTo = copyFrom.battleAssignedTo
    End Sub
End Class
