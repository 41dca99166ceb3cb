' Defines three victory condition kinds behind IVictoryCondition (final, chit destruction and
' resource) and a serializable list that holds them. Each kind reports a fixed VCType and carries
' a VP value, an Achieved flag, a name, a description and GenericProperties. Each formats itself
' as its name, VP value and achievement state. VictoryConditions sums the VP values of achieved
' conditions and makes deep copies by serializing itself to memory and reading it back. Because of
' that copy, every object reachable from a stored condition must be serializable.
Option Strict On
Option Explicit On
<Serializable()> Public Class FinalVictoryCondition
    Implements IVictoryCondition

    ''' <summary>
    ''' Joins the name, a space, the VP value and a suffix; for example, name Final Victory, VPValue
    ''' 10 and Achieved True give "Final Victory 10 -Achieved". A Nothing name acts as an empty
    ''' string, which leaves a leading space.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim achievedstring As String

        If m_Achieved = True Then
            achievedstring = " -Achieved"
        Else
            achievedstring = " -Not Achieved"
        End If

        Return m_VictoryConditionName & " " & CStr(m_VPValue) & achievedstring
    End Function

    ''' <summary>
    ''' This value is only stored and returned; nothing shown here compares VPValue or
    ''' TotalVictoryPointValue with it.
    ''' </summary>
    Private m_WinningVictoryPointValue As Integer

    Public Property WinningVictoryPointValue() As Integer
        Get
            Return m_WinningVictoryPointValue
        End Get
        Set(ByVal Value As Integer)
            m_WinningVictoryPointValue = Value
        End Set
    End Property

    Private m_VCID As Integer

    ''' <summary>
    ''' Fixed for each class and read-only, so callers can tell the kinds apart through the
    ''' interface without type checks.
    ''' </summary>
    Public ReadOnly Property VCType() As VictoryConditionClass_cgd Implements IVictoryCondition.VCType
        Get
            Return VictoryConditionClass_cgd.Final
        End Get
    End Property

    Public Property VCID() As Integer Implements IVictoryCondition.VCID
        Get
            Return m_VCID
        End Get
        Set(ByVal Value As Integer)
            m_VCID = Value
        End Set
    End Property

    Private m_VPValue As Integer

    Public Property VPValue() As Integer Implements IVictoryCondition.VPValue
        Get
            Return m_VPValue
        End Get
        Set(ByVal Value As Integer)
            m_VPValue = Value
        End Set
    End Property

    Private m_Achieved As Boolean = False

    Public Property Achieved() As Boolean Implements IVictoryCondition.Achieved
        Get
            Return m_Achieved
        End Get
        Set(ByVal Value As Boolean)
            m_Achieved = Value
        End Set
    End Property

    ''' <summary>
    ''' Only this kind starts with a name and with AutomaticVictory True; the other two start with a
    ''' Nothing name and AutomaticVictory False.
    ''' </summary>
    Dim m_VictoryConditionName As String = "Final Victory"

    Public Property VictoryConditionName() As String Implements IVictoryCondition.VictoryConditionName
        Get
            Return m_VictoryConditionName
        End Get
        Set(ByVal Value As String)
            m_VictoryConditionName = Value
        End Set
    End Property

    Private m_Description As String

    Public Property Description() As String Implements IVictoryCondition.Description
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property

    Private m_AutomaticVictory As Boolean = True

    Public Property AutomaticVictory() As Boolean Implements IVictoryCondition.AutomaticVictory
        Get
            Return m_AutomaticVictory
        End Get
        Set(ByVal Value As Boolean)
            m_AutomaticVictory = Value
        End Set
    End Property

   ''' <summary>
   ''' Each condition gets its own GenericProperties at construction, so extended properties are
   ''' shared only when a caller assigns the same object to several conditions.
   ''' </summary>
   Private m_ExtendedProperties As New GenericProperties()

   Public Property ExtendedProperties() As GenericProperties Implements IVictoryCondition.ExtendedProperties
      Get
         Return m_ExtendedProperties
      End Get
      Set(value As GenericProperties)
         m_ExtendedProperties = value
      End Set
   End Property
End Class '/class FinalVictoryCondition
<Serializable()> Public Class ChitDestructionVictoryCondition
    Implements IVictoryCondition

    Public Overrides Function ToString() As String
        Dim achievedstring As String

        If m_Achieved = True Then
            achievedstring = " -Achieved"
        Else
            achievedstring = " -Not Achieved"
        End If

        Return m_VictoryConditionName & " " & CStr(m_VPValue) & achievedstring
    End Function

    ''' <summary>
    ''' This holds a reference, so serializing or cloning the condition also copies this chit with
    ''' its whole object graph. A cloned condition then points at a copy of the chit, not at the
    ''' game's own chit.
    ''' </summary>
    Private m_ChitToDestroy As ChitMember

    Public Property ChitToDestroy() As ChitMember
        Get
            Return m_ChitToDestroy
        End Get
        Set(ByVal Value As ChitMember)
            m_ChitToDestroy = Value
        End Set
    End Property

    Private m_VCID As Integer

    Public ReadOnly Property VCType() As VictoryConditionClass_cgd Implements IVictoryCondition.VCType
        Get
            Return VictoryConditionClass_cgd.ChitDestruction
        End Get
    End Property

    Public Property VCID() As Integer Implements IVictoryCondition.VCID
        Get
            Return m_VCID
        End Get
        Set(ByVal Value As Integer)
            m_VCID = Value
        End Set
    End Property

    Private m_VPValue As Integer

    Public Property VPValue() As Integer Implements IVictoryCondition.VPValue
        Get
            Return m_VPValue
        End Get
        Set(ByVal Value As Integer)
            m_VPValue = Value
        End Set
    End Property

    Private m_Achieved As Boolean = False

    Public Property Achieved() As Boolean Implements IVictoryCondition.Achieved
        Get
            Return m_Achieved
        End Get
        Set(ByVal Value As Boolean)
            m_Achieved = Value
        End Set
    End Property

    Private m_VictoryConditionName As String

    Public Property VictoryConditionName() As String Implements IVictoryCondition.VictoryConditionName
        Get
            Return m_VictoryConditionName
        End Get
        Set(ByVal Value As String)
            m_VictoryConditionName = Value
        End Set
    End Property

    Private m_Description As String

    Public Property Description() As String Implements IVictoryCondition.Description
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property

    Private m_AutomaticVictory As Boolean

    Public Property AutomaticVictory() As Boolean Implements IVictoryCondition.AutomaticVictory
        Get
            Return m_AutomaticVictory
        End Get
        Set(ByVal Value As Boolean)
            m_AutomaticVictory = Value
        End Set
    End Property

   Private m_ExtendedProperties As New GenericProperties()

   Public Property ExtendedProperties() As GenericProperties Implements IVictoryCondition.ExtendedProperties
      Get
         Return m_ExtendedProperties
      End Get
      Set(value As GenericProperties)
         m_ExtendedProperties = value
      End Set
   End Property
End Class '/class ChitDestructionVictoryCondition
<Serializable()> Public Class ResourceVictoryCondition
    Implements IVictoryCondition

    Public Overrides Function ToString() As String
        Dim achievedstring As String

        If m_Achieved = True Then
            achievedstring = " -Achieved"
        Else
            achievedstring = " -Not Achieved"
        End If

        Return m_VictoryConditionName & " " & CStr(m_VPValue) & achievedstring
    End Function

    ''' <summary>
    ''' The resource type and amount are only stored; nothing shown here checks them against a
    ''' ResourcePool.
    ''' </summary>
    Private m_ResourceType As ResourceType
    Private m_AmountNeeded As Integer

    Public Property TargetResourceType() As ResourceType
        Get
            Return m_ResourceType
        End Get
        Set(ByVal Value As ResourceType)
            m_ResourceType = Value
        End Set
    End Property

    Public Property AmountNeeded() As Integer
        Get
            Return m_AmountNeeded
        End Get
        Set(ByVal Value As Integer)
            m_AmountNeeded = Value
        End Set
    End Property

    Private m_VCID As Integer

    Public ReadOnly Property VCType() As VictoryConditionClass_cgd Implements IVictoryCondition.VCType
        Get
            Return VictoryConditionClass_cgd.Resource
        End Get
    End Property

    Public Property VCID() As Integer Implements IVictoryCondition.VCID
        Get
            Return m_VCID
        End Get
        Set(ByVal Value As Integer)
            m_VCID = Value
        End Set
    End Property

    Private m_VPValue As Integer

    Public Property VPValue() As Integer Implements IVictoryCondition.VPValue
        Get
            Return m_VPValue
        End Get
        Set(ByVal Value As Integer)
            m_VPValue = Value
        End Set
    End Property

    Private m_Achieved As Boolean = False

    Public Property Achieved() As Boolean Implements IVictoryCondition.Achieved
        Get
            Return m_Achieved
        End Get
        Set(ByVal Value As Boolean)
            m_Achieved = Value
        End Set
    End Property

    Private m_VictoryConditionName As String

    Public Property VictoryConditionName() As String Implements IVictoryCondition.VictoryConditionName
        Get
            Return m_VictoryConditionName
        End Get
        Set(ByVal Value As String)
            m_VictoryConditionName = Value
        End Set
    End Property

    Private m_Description As String

    Public Property Description() As String Implements IVictoryCondition.Description
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property

    Private m_AutomaticVictory As Boolean

    Public Property AutomaticVictory() As Boolean Implements IVictoryCondition.AutomaticVictory
        Get
            Return m_AutomaticVictory
        End Get
        Set(ByVal Value As Boolean)
            m_AutomaticVictory = Value
        End Set
    End Property

   Private m_ExtendedProperties As New GenericProperties()

   Public Property ExtendedProperties() As GenericProperties Implements IVictoryCondition.ExtendedProperties
      Get
         Return m_ExtendedProperties
      End Get
      Set(value As GenericProperties)
         m_ExtendedProperties = value
      End Set
   End Property
End Class 'ResourceVictoryCondition

<Serializable()> Public Class VictoryConditions
   Inherits CollectionBase
   Implements ICloneable

   ''' <summary>
   ''' Makes a deep copy: BinaryFormatter writes the list and every condition in it to a memory
   ''' stream, the stream is rewound, and a new object graph is read back. The Clone streaming
   ''' context tells serialization callbacks that the copy stays in memory. The 1000 is only the
   ''' stream's starting capacity, which grows as needed.
   ''' </summary>
   Public Function Clone() As Object Implements ICloneable.Clone
      'we `dump` the existing object into memory and then bring it out again as a copy:

      Dim s As New VictoryConditions
      Dim mstr As New System.IO.MemoryStream(1000)

      Dim ic As System.Runtime.Serialization.StreamingContext
      ic = New System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.Clone)
      Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
      bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, ic)

      'dump existing object into memory:
      Call bf.Serialize(mstr, Me)

      'and copy back for new object:
      mstr.Seek(0, System.IO.SeekOrigin.Begin)
      ' DirectCast holds because the formatter records the runtime type, so the root object read
      ' back is a VictoryConditions.
      s = DirectCast(bf.Deserialize(mstr), VictoryConditions)

      mstr.Close()
      Return s
   End Function

   ''' <summary>
   ''' Adds the VPValue of each achieved condition, so unachieved ones add nothing and an empty list
   ''' gives 0. For example, achieved conditions worth 10 and 5 plus an unachieved one worth 20 give
   ''' 15. Any item that is not an IVictoryCondition throws on the loop cast, and a sum past
   ''' Integer.MaxValue throws OverflowException.
   ''' </summary>
   Public Function TotalVictoryPointValue() As Integer

      Dim vc As IVictoryCondition

      Dim iMyVPValue As Integer

      For Each vc In Me.InnerList
         If vc.Achieved = True Then
            iMyVPValue = iMyVPValue + vc.VPValue
         End If
      Next vc

      TotalVictoryPointValue = iMyVPValue

   End Function

   Public Sub AssignAchievedConditions(ByRef ptrGameData As CampaignerGameData)


   End Sub

   ''' <summary>
   ''' The get cast fails for any stored object that is not an IVictoryCondition, and an
   ''' out-of-range index throws from the underlying ArrayList.
   ''' </summary>
   Default Public Property item(ByVal index As Integer) As IVictoryCondition
      Get
         Return CType(InnerList.Item(index), IVictoryCondition)
      End Get
      Set(ByVal Value As IVictoryCondition)
         InnerList.Item(index) = Value
      End Set
   End Property

   Public Sub Add(ByVal value As IVictoryCondition)
      InnerList.Add(value)
   End Sub

   ''' <summary>
   ''' None of the condition classes override Equals, so this removes the first item with the same
   ''' reference; an item not in the list is ignored.
   ''' </summary>
   Public Sub Remove(ByRef value As IVictoryCondition)
      InnerList.Remove(value)
   End Sub
End Class 'VictoryConditions
