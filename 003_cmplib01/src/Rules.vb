''' <summary>
''' Defines rules at two levels. RuleType is a reusable definition with a name, text, range, phase,
''' use limit and core-rule kind, and it numbers itself from a shared counter when constructed.
''' RuleTypes stores definitions in a Hashtable under caller-chosen string keys, and
''' ResourceConsumingRuleType adds a resource cost list. AssignedRule ties a rule to an owning
''' ChitMember with a battle number, count, display name and text. Clone methods deep-copy by binary
''' serialization.
''' </summary>
<Serializable()> Public Class AssignedRule
    Implements ICloneable

    Dim m_OwningChit As ChitMember
    Dim m_BattleAssignedTo As Integer
    Dim m_Ru As Rule
    Dim m_DisplayName As String
    Dim m_Count As Integer
    Dim m_ID As Integer ' Points to eitehr a ruletype or a corerule.
    Dim m_ruleText As String
    ''' <summary>
    ''' Serializing Me also serializes the owning ChitMember and the Rule with everything they
    ''' reference, so the clone carries its own copies of them.
    ''' </summary>
    Function Clone() As Object Implements System.ICloneable.Clone
        Dim X As New AssignedRule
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
    Public Overrides Function ToString() As String
        ' Lists show DisplayName, which is independent of any RuleType name.
        Return m_DisplayName
    End Function
    Public Property RuleText() As String
        Get
            Return m_ruleText
        End Get
        Set(ByVal Value As String)
            m_ruleText = Value
        End Set
    End Property

    Public Property Count() As Integer
        Get
            Return m_Count
        End Get
        Set(ByVal Value As Integer)
            m_Count = Value
        End Set
    End Property
    Public Property DisplayName() As String
        Get
            Return m_DisplayName
        End Get
        Set(ByVal Value As String)
            m_DisplayName = Value
        End Set
    End Property
    ' Properties of the rule that may be variable by Scenario File.
    Property OwningChit() As ChitMember
        Get
            Return m_OwningChit
        End Get
        Set(ByVal Value As ChitMember)
            m_OwningChit = Value
        End Set
    End Property
    ''' <summary>
    ''' A plain integer here, unlike Rule.battleAssignedTo, which holds a Battle object.
    ''' </summary>
    Property BattleAssignedTo() As Integer
        Get
            Return m_BattleAssignedTo
        End Get
        Set(ByVal Value As Integer)
            m_BattleAssignedTo = Value
        End Set
    End Property

    Property Ru() As Rule
        Get
            Return m_Ru
        End Get
        Set(ByVal Value As Rule)
            m_Ru = Value
        End Set
    End Property
    Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal Value As Integer)
            m_ID = Value
        End Set
    End Property


    Public Sub New()
        MyBase.New()
    End Sub

End Class

<Serializable()> Public Class RuleType
    Implements ICloneable

    Function Clone() As Object Implements System.ICloneable.Clone
        Dim X As New RuleType
        Dim BF As Runtime.Serialization.Formatters.Binary.BinaryFormatter 'declare the binary formater thing
        Dim MS As New System.IO.MemoryStream(1000)
        Dim defContext As Runtime.Serialization.StreamingContext = New Runtime.Serialization.StreamingContext( _
                                Runtime.Serialization.StreamingContextStates.Clone)
        BF = New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, defContext)
        BF.Serialize(MS, Me)
        MS.Seek(0, System.IO.SeekOrigin.Begin)
        ' Deserialization skips the constructor, so the copy keeps this RuleType's ID and Key, and
        ' the shared counter is not advanced.
        X = BF.Deserialize(MS)
        MS.Close()
        Return X
    End Function


    Public Sub New()
        MyBase.New()
        ' Each new RuleType takes the next counter value: starting from 0, the first one made gets
        ' ID 1 and the second gets 2. Shared fields are not serialized, so the counter restarts at
        ' 0 each run, whatever IDs deserialized types carry.
        mCID = mCID + 1
        mvarRuleTypeID = mCID
    End Sub
    ''' <summary>
    ''' Boost the idea memberIDs from the next ruletypeID. For imports of new types.
    ''' Not reserved yet tho...
    ''' </summary>
    Sub BoostMCID()
        ' Moves both the shared counter and this type's ID up by 5: counter 3 and ID 3 become 8
        ' and 8, and the next new RuleType gets 9. Key changes with the ID, so an entry stored in
        ' RuleTypes under the old key is not moved.
        mCID = mCID + 5
        mvarRuleTypeID = mvarRuleTypeID + 5
    End Sub

    ''' <summary>
    ''' Renders rule name.
    ''' </summary>
    Overrides Function ToString() As String
        Return mvarRuleName
    End Function

    Private Shared mCID As Int16

    ''' <summary>
    ''' Stored with the type and copied by Clone. Browsable(False) hides these and the other marked
    ''' members from property grids.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Property CooldownMinutes As Long = 0
    <System.ComponentModel.Browsable(False)> Public Property CooldownRemaining As Long = 0

    Private mvarRuleTypeID As Int16 'local copy
    <System.ComponentModel.Browsable(False)> Public Property RuleTypeID() As Short
        Get
            RuleTypeID = mvarRuleTypeID
        End Get
        Set(ByVal Value As Short)
            mvarRuleTypeID = Value
        End Set
    End Property
    ''' <summary>
    ''' Derived from the ID on each call, so ID 12 gives RULT12, and setting RuleTypeID changes the
    ''' key with it.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public ReadOnly Property Key() As String
        Get
            Return "RULT" & CStr(mvarRuleTypeID)
        End Get
    End Property

    ''' <summary>
    ''' ToString returns this, so an unnamed rule shows New Rule.
    ''' </summary>
    Private mvarRuleName As String = "New Rule" 'local copy
    Public Property RuleName() As String
        Get
            RuleName = mvarRuleName
        End Get
        Set(ByVal Value As String)
            mvarRuleName = Value
        End Set
    End Property

    Private mvarBasicRange As Single = 0 'local copy
    Public Property BasicRange() As Single
        Get
            BasicRange = mvarBasicRange
        End Get
        Set(ByVal Value As Single)
            mvarBasicRange = Value
        End Set
    End Property

    Private mvarAppliesDuring As RuleApplies_cgd = RuleApplies_cgd.Combat 'local copy
    Public Property AppliesDuring() As RuleApplies_cgd
        Get
            AppliesDuring = mvarAppliesDuring
        End Get
        Set(ByVal Value As RuleApplies_cgd)
            mvarAppliesDuring = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to one use. Rule keeps a separate usesRemaining count.
    ''' </summary>
    Private mvarMaxUses As Short = 1 'local copy
    <System.ComponentModel.Browsable(False)> Public Property MaxUses() As Short
        Get
            MaxUses = mvarMaxUses
        End Get
        Set(ByVal Value As Short)
            mvarMaxUses = Value
        End Set
    End Property

    Private mvarRuleText As String = "Enter a description" 'local copy
    Public Property RuleText() As String
        Get
            RuleText = mvarRuleText
        End Get
        Set(ByVal Value As String)
            mvarRuleText = Value
        End Set
    End Property

    Private mvarCoreRule As CoreRules_cgd = CoreRules_cgd.None
    <System.ComponentModel.Browsable(False)> Public Property CoreRule() As CoreRules_cgd
        Get
            Return mvarCoreRule
        End Get
        Set(ByVal Value As CoreRules_cgd)
            mvarCoreRule = Value
        End Set
    End Property
End Class

<Serializable()> Public Class ResourceConsumingRuleType
    Inherits RuleType

    ''' <summary>
    ''' Each instance gets its own empty ResourceCosts, so costs are not shared between rule types.
    ''' The base Clone copies this list too, because the runtime type is what gets serialized.
    ''' </summary>
    Private m_Costs As New ResourceCosts
    ''' <summary>
    ''' Resource cost for using this rule.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Property Costs() As ResourceCosts
        Get
            Return m_Costs
        End Get
        Set(ByVal Value As ResourceCosts)
            m_Costs = Value
        End Set
    End Property
End Class
<Serializable()> Public Class RuleTypes
    Implements ICloneable

    Function Clone() As Object Implements System.ICloneable.Clone
        Dim X As New RuleTypes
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
    ''' Keys are caller-supplied strings compared with the default case-sensitive string equality,
    ''' and they need not equal RuleType.Key.
    ''' </summary>
    Private mcol As New Hashtable

    Function Item(ByVal sKey As String) As RuleType
        'used when referencing an element in the collection
        Try
            ' A missing key gives Nothing from the Hashtable. The empty Catch also turns a Nothing
            ' key, or a value that is not a RuleType, into a Nothing result.
            Item = CType(mcol(sKey), RuleType)
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Unlike Item, failures propagate here: a key already present throws ArgumentException, and a
    ''' Nothing key throws ArgumentNullException.
    ''' </summary>
    Sub Add(ByVal Item As RuleType, ByVal sKey As String)
        'add to collection under the given key
        mcol.Add(sKey, Item)

    End Sub

    ReadOnly Property Count() As Short
        Get
            Return mcol.Count
        End Get

    End Property

    ''' <summary>
    ''' Returns the live Hashtable, so callers can add or remove entries without going through Add.
    ''' </summary>
    ReadOnly Property HT() As Hashtable
        Get
            Return mcol
        End Get
    End Property
End Class
