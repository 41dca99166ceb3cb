' Models game pieces ("chits") and the collections that hold them. ChitType gives every chit an ID
' from a shared counter, relationship icons, ownership, point values and a tree-view node.
' GroundChitType adds its own TypeID counter, line-of-sight and zone-of-control stats, transport
' links, battle state, and per-turn working values marked NonSerialized. ObjectiveType, UnitType
' and TokenType specialise it and each choose their own Key prefix or source. Several types and
' collections deep-copy themselves by round-tripping through a BinaryFormatter, so every object
' they reach must be Serializable, and NonSerialized fields come back at their defaults.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
#Region "Locations"
<Serializable()> Public Class ElementTypeOptionRule
    Private m_ElementTypeName As String
    Private m_OptionName As String
    Private m_MaxOptionCount As Integer
    Private m_MinOptionCount As Integer
End Class

#End Region 'Locations

#Region "Chits"

<Serializable()> Public MustInherit Class ChitType
    ''' <summary>
    ''' Shared by all ChitType instances, including every subclass. Shared fields are not
    ''' serialized, so after loading, this counter reflects only the chits constructed in the
    ''' current process.
    ''' </summary>
    Private Shared mvarCID As Integer ' local copy
    Private mvarID As Integer ' local copy
    Private mvarMapID As Short ' which map is this chit on (DZ / Deploy)
    Private mvarLocation As Point ' local copy
    Private mvarName As String ' local copy
    Private mvarDescription As String ' local copy
    ''' <summary>
    ''' Keyed by relationship name. The constructor always seeds the five keys Owner, SameFaction,
    ''' Allied, Neutral and Enemy with blank 16x16 bitmaps.
    ''' </summary>
    Private mvarIcons As New Hashtable(5) ' private container for icons 
    Private mvarOwningFaction As Long = 0 ' local copy
    Private mvarOwningPlayer As Long = 0 ' local copy
    Private mvarExtendedProperties As GenericProperties = New GenericProperties ' local copy 
    Private mvarInitialPointValue As Single = 0 ' local copy
    Private mvarCurrentPointValue As Long = 0 ' local copy
    Private mvarElements As GroupableElements = New GroupableElements
    Private mvarUseElementsForPointValue As Boolean = False 'calculate point value based on point values of elements?
    '-- below only used in MDI client app
    Private mvarTreeNode As System.Windows.Forms.TreeNode = New TreeNode

    ''' <summary>
    ''' Runs before any subclass constructor. It seeds the five icons and then takes the next value
    ''' of the shared counter as this chit's ID, so the first chit ever built gets ID 1 and base Key
    ''' "CHTT1".
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarIcons.Add("Owner", New Bitmap(16, 16))
        mvarIcons.Add("SameFaction", New Bitmap(16, 16))
        mvarIcons.Add("Allied", New Bitmap(16, 16))
        mvarIcons.Add("Neutral", New Bitmap(16, 16))
        mvarIcons.Add("Enemy", New Bitmap(16, 16))
        mvarCID += 1
        mvarID = mvarCID
    End Sub

    ''' <summary>
    ''' Returns the same node instance on every call. The Name setter keeps its Text equal to the
    ''' chit's name.
    ''' </summary>
    Public Overridable Function AsTreeNode() As System.Windows.Forms.TreeNode
        Return mvarTreeNode
    End Function

    ''' <summary>
    ''' Builds a fresh collection on each call by borrowing the Nodes of a new throwaway TreeNode.
    ''' It holds three lines: name, X and Y of the location.
    ''' </summary>
    Public Overridable Function PropertiesToTreeView() As TreeNodeCollection
        Dim myreturn As TreeNodeCollection = (New TreeNode).Nodes
        myreturn.Add("Name: " + mvarName)
        myreturn.Add("X: " + mvarLocation.X.ToString)
        myreturn.Add("Y: " + mvarLocation.Y.ToString)
        Return myreturn
    End Function

    ''' <summary>
    ''' Moves both the shared counter and this chit's ID up by 5. For example, ID 3 becomes 8 and
    ''' Key goes from "CHTT3" to "CHTT8", so any table still keyed by the old Key no longer finds
    ''' this chit under it.
    ''' </summary>
    Public Sub BoostMCID()
        mvarCID += 5 : mvarID += 5
    End Sub

    ''' <summary>
    ''' Base key is the prefix plus the numeric ID, e.g. ID 7 gives "CHTT7". GroundChitType,
    ''' ObjectiveType, UnitType and TokenType override it.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Overridable ReadOnly Property Key() As String
        Get
            Return "CHTT" & mvarID
        End Get
    End Property

#Region "Member Properties"

    ''' <summary>
    ''' Narrows the Integer ID to Short. Once the counter passes 32767, reading this property throws
    ''' an OverflowException.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public ReadOnly Property ID() As Short
        Get
            Return mvarID
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> Public Property MapID() As Short
        Get
            Return mvarMapID
        End Get
        Set(ByVal Value As Short)
            mvarMapID = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property Location() As Point
        Get
            Return mvarLocation
        End Get
        Set(ByVal Value As Point)
            mvarLocation = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property Name() As String
        Get
            Return mvarName
        End Get
        Set(ByVal Value As String)
            ' The tree node's Text is updated together with the name, so the tree view shows the
            ' new name without extra calls.
            mvarName = Value
            mvarTreeNode.Text = mvarName
        End Set
    End Property

    <System.ComponentModel.Category("Builder")> Public Property Description() As String
        Get
            Return mvarDescription
        End Get
        Set(ByVal Value As String)
            mvarDescription = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns Nothing for a key not in the table. The setter adds the key if it is
    ''' missing and replaces the bitmap if it is present.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Property Icon(ByVal key As String) As Bitmap
        Get
            Return mvarIcons(key)
        End Get
        Set(ByVal value As Bitmap)
            mvarIcons.Item(key) = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property OwningFaction() As Long
        Get
            Return mvarOwningFaction
        End Get
        Set(ByVal Value As Long)
            mvarOwningFaction = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property OwningPlayer() As Long
        Get
            Return mvarOwningPlayer
        End Get
        Set(ByVal Value As Long)
            mvarOwningPlayer = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property ExtendedProperties() As GenericProperties
        Get
            Return mvarExtendedProperties
        End Get
        Set(ByVal Value As GenericProperties)
            mvarExtendedProperties = Value
        End Set
    End Property


    <System.ComponentModel.Browsable(False)> Public Property InitialPointValue() As Single
        Get
            Return mvarInitialPointValue
        End Get
        Set(ByVal Value As Single)
            mvarInitialPointValue = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property CurrentPointValue() As Long
        Get
            Return mvarCurrentPointValue
        End Get
        Set(ByVal Value As Long)
            mvarCurrentPointValue = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property ChitElements() As GroupableElements
        Get
            Return mvarElements
        End Get
        Set(ByVal Value As GroupableElements)
            mvarElements = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property UseElementsForPointValue() As Boolean
        Get
            Return mvarUseElementsForPointValue
        End Get
        Set(ByVal Value As Boolean)
            mvarUseElementsForPointValue = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' A separate Hashtable from the GroupableElements behind ChitElements. Unlike most members
    ''' here, it is marked Browsable, so property grids show it.
    ''' </summary>
    Dim _elements As New Hashtable

    <System.ComponentModel.Browsable(True)> Property Elements() As Hashtable
        Get
            Return _elements
        End Get
        Set(value As Hashtable)
            _elements = value
        End Set
    End Property

End Class

' *****************************************************************************************
' * GroundChitType
' ****************************************************************************************
<Serializable()> Public MustInherit Class GroundChitType
    Inherits ChitType

    ''' <summary>
    ''' A second counter, separate from ChitType's, numbering only ground chits. A ground chit
    ''' therefore has both an ID and a TypeID, and the two can differ whenever other ChitType
    ''' subclasses have also been built.
    ''' </summary>
    Private Shared mvarCID As Integer ' local copy
    Private mvarTypeID As Integer ' local copy
    Private mvarTypeName As String ' local copy

    ''' <summary>
    ''' Defaults give a new ground chit a LOS of 5, LOSPower and Size of 100, and no zone of
    ''' control.
    ''' </summary>
    Private mvarLOS As Single = 5
    Private mvarLOSPower As Short = 100
    Private mvarSize As Short = 100
    Private mvarUsesZOC As Boolean = False
    Private mvarZOCRange As Single = 0
    Private mvarGroundChitClass As GroundChitClass_cgd ' local copy

    ''' <summary>
    ''' NonSerialized fields are not restored on deserialization or Clone, and their initializers do
    ''' not run then either. They come back as Nothing, False or 0, not the values written here.
    ''' </summary>
    <NonSerialized()> Private mvarCurrentTerrainName As String ' local copy

    <NonSerialized()> Private mvarDetectedThisTurn As Boolean = False ' local copy
    Private mvarBattleInvolvedInID As Short
    ''' <summary>
    ''' The 10 is only the initial capacity of the list, not a limit on how many locations it holds.
    ''' </summary>
    Private mvarHistoricalLocation As New ArrayList(10) ' local copy
    Private mvarCurrentBattlePosture As BattlePosture_cgd = BattlePosture_cgd.NoBattle ' local copy
    Private mvarStatus As GroundUnitStatus_cgd ' local copy
    Private mvarBattleresult As UnitBattleResult_cgd ' local copy
    Private mvarElements As GroupableElements ' local copy
    Private mvarElementClassID As Integer = -1 ' local copy
    Private mvarRules2 As New Rules2

    ''' <summary>
    ''' Transport is linked both ways: TransportedUnits lists the chits this one carries, and
    ''' TransportingIn points to the chit carrying this one. Both are serialized, so cloning a chit
    ''' also copies whatever it carries or rides in.
    ''' </summary>
    Private _transportedunits As New GroundChits
    Private _transportingIn As GroundChitType
    Private _transportCapacity As Integer
    Private _transportCost As Integer
    Private _canbetransported As Boolean
    Private _cantransport As Boolean

    ''' <summary>
    ''' Per-turn working values that are not saved. After a load or Clone, they read as zero, False
    ''' or Nothing until set again.
    ''' </summary>
    <NonSerialized()> Private mvarEffectiveLOSRange As Integer
    <NonSerialized()> Private mvarEffectiveLOSPower As Integer
    <NonSerialized()> Private mvarEffectiveSpeed As Integer
    <NonSerialized()> Private mvarEffectiveZOC As Integer
    <NonSerialized()> Private mvarTotalDistanceMovedThisTurn As Single
    <NonSerialized()> Private mvarInvalidWaypoint As Boolean = False
    ''' <summary>
    ''' Because the node is NonSerialized, it is Nothing after a load or Clone. The TypeName setter
    ''' rebuilds it when that happens.
    ''' </summary>
    <NonSerialized()> Private _node As System.Windows.Forms.TreeNode = New TreeNode
    <NonSerialized()> Public DistanceTravelled As Single

    ''' <summary>
    ''' ChitType's constructor runs first and assigns ID. This one then takes the next TypeID and
    ''' replaces the node made by the field initializer with one whose Tag points back to this chit,
    ''' so a tree selection can be mapped back to its chit.
    ''' </summary>
    Public Sub New()
        mvarCID += 1
        mvarTypeID = mvarCID
        _node = New TreeNode
        _node.Tag = Me
    End Sub

    <System.ComponentModel.Browsable(False)> Public Property Node As System.Windows.Forms.TreeNode
        Get
            Return _node
        End Get
        Set(value As System.Windows.Forms.TreeNode)
            _node = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property TransportedUnits As GroundChits
        Get
            Return _transportedunits
        End Get
        Set(value As GroundChits)
            _transportedunits = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property TransportingIn() As GroundChitType
        Get
            Return _transportingIn
        End Get
        Set(value As GroundChitType)
            _transportingIn = value
        End Set
    End Property

    <System.ComponentModel.Category("Builder")> Public Overridable Property CanTransport() As Boolean
        Get
            Return _cantransport
        End Get
        Set(value As Boolean)
            _cantransport = value
        End Set
    End Property

    <System.ComponentModel.Category("Builder")> Public Overridable Property CanBeTransported() As Boolean
        Get
            Return _canbetransported
        End Get
        Set(value As Boolean)
            _canbetransported = value
        End Set
    End Property

    <System.ComponentModel.Category("Builder")> Public Property TransportCapacity() As Integer
        Get
            Return _transportCapacity
        End Get
        Set(value As Integer)
            _transportCapacity = value
        End Set
    End Property

    ''' <summary>based on transporter</summary>
    <System.ComponentModel.Category("Builder")> Public Overridable Property TransportCost() As Integer
        Get
            Return _transportCost
        End Get
        Set(value As Integer)
            _transportCost = value
        End Set
    End Property


    ''' <summary>
    ''' VB string comparison treats Nothing as empty. So an unnamed chit whose TypeName is
    ''' "Infantry" displays as "Infantry", and a named one shows its Name.
    ''' </summary>
    Public Overrides Function ToString() As String
        If Name = "" Then Return mvarTypeName Else Return Name
    End Function

    <System.ComponentModel.Browsable(False)> Public Property GCRules() As Rules2
        Get
            Return mvarRules2
        End Get
        Set(ByVal Value As Rules2)
            mvarRules2 = Value
        End Set

    End Property

    <System.ComponentModel.Browsable(False)> Public Property InvalidWaypoint() As Boolean
        Get
            Return mvarInvalidWaypoint
        End Get
        Set(ByVal Value As Boolean)
            mvarInvalidWaypoint = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property TotalDistanceMovedThisTurn As Single
        Get
            Return mvarTotalDistanceMovedThisTurn
        End Get
        Set(ByVal Value As Single)
            mvarTotalDistanceMovedThisTurn = Value
        End Set
    End Property

#Region "Effective Stats Properties"

    <System.ComponentModel.Browsable(False)> Public Property EffectiveLOSRange() As Integer
        Get
            Return mvarEffectiveLOSRange
        End Get
        Set(ByVal Value As Integer)
            mvarEffectiveLOSRange = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> Public Property EffectiveLOSPower() As Integer
        Get
            Return mvarEffectiveLOSPower
        End Get
        Set(ByVal Value As Integer)
            mvarEffectiveLOSPower = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> Public Property EffectiveSpeed() As Integer
        Get
            Return mvarEffectiveSpeed
        End Get
        Set(ByVal Value As Integer)
            mvarEffectiveSpeed = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> Public Property EffectiveZOC() As Integer
        Get
            Return mvarEffectiveZOC
        End Get
        Set(ByVal Value As Integer)
            mvarEffectiveZOC = Value
        End Set
    End Property

#End Region


    <System.ComponentModel.Browsable(False)> Public Property CurrentTerrainName() As String
        Get
            Return mvarCurrentTerrainName
        End Get
        Set(ByVal Value As String)
            mvarCurrentTerrainName = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> Public Property Status() As GroundUnitStatus_cgd
        Get
            Return mvarStatus
        End Get
        Set(ByVal Value As GroundUnitStatus_cgd)
            mvarStatus = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> Public Property BattleResult() As UnitBattleResult_cgd
        Get
            Return mvarBattleresult
        End Get
        Set(ByVal Value As UnitBattleResult_cgd)
            mvarBattleresult = Value
        End Set
    End Property
    ''' <summary>
    ''' Overridable. UnitType overrides BattleInvolvedInID so that setting it also clears the unit's
    ''' waypoints.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Overridable Property CurrentBattlePosture() As BattlePosture_cgd
        Get
            Return mvarCurrentBattlePosture
        End Get
        Set(ByVal Value As BattlePosture_cgd)
            mvarCurrentBattlePosture = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> Public Overridable Property BattleInvolvedInID() As Short
        Get
            Return mvarBattleInvolvedInID
        End Get
        Set(ByVal Value As Short)
            mvarBattleInvolvedInID = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property DetectedThisTurn() As Boolean
        Get
            Return mvarDetectedThisTurn
        End Get
        Set(ByVal Value As Boolean)
            mvarDetectedThisTurn = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property HistoricalLocation() As ArrayList
        Get
            Return mvarHistoricalLocation
        End Get
        Set(ByVal Value As ArrayList)
            mvarHistoricalLocation = Value
        End Set
    End Property
    ''' <summary>
    ''' Built from TypeID, this class's own counter, not from ID. For example, TypeID 4 gives
    ''' "GCHT4", so setting TypeID changes the key.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Overrides ReadOnly Property Key() As String
        Get
            Return "GCHT" & mvarTypeID.ToString()
        End Get
    End Property
    ''' <summary>
    ''' Exposes the Integer counter value as Short. Unlike ID, it can be overwritten by callers.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Property TypeID() As Short
        Get
            Return mvarTypeID
        End Get
        Set(ByVal Value As Short)
            mvarTypeID = Value
        End Set
    End Property
    <System.ComponentModel.Category("Builder")> Public Property TypeName() As String
        Get
            Return mvarTypeName
        End Get
        Set(ByVal Value As String)

            mvarTypeName = Value
            ' Covers the node being Nothing, as it is after deserialization. A node recreated here
            ' has no Tag, unlike the one made in the constructor.
            If _node Is Nothing Then _node = New TreeNode
            _node.Text = Value

        End Set
    End Property
    <System.ComponentModel.Category("Builder")> Public Property LOS() As Single
        Get
            Return mvarLOS
        End Get
        Set(ByVal Value As Single)
            mvarLOS = Value
        End Set
    End Property
    <System.ComponentModel.Category("Builder")> Public Property LOSPower() As Short
        Get
            Return mvarLOSPower
        End Get
        Set(ByVal Value As Short)
            mvarLOSPower = Value
        End Set
    End Property
    <System.ComponentModel.Category("Builder")> Public Property Size() As Short
        Get
            Return mvarSize
        End Get
        Set(ByVal Value As Short)
            mvarSize = Value
        End Set
    End Property

    <System.ComponentModel.Category("Builder")> Public Property UsesZOC() As Boolean
        Get
            Return mvarUsesZOC
        End Get
        Set(ByVal Value As Boolean)
            mvarUsesZOC = Value
        End Set
    End Property

    <System.ComponentModel.Category("Builder")> Public Property ZOCRange() As Single
        Get
            Return mvarZOCRange
        End Get
        Set(ByVal Value As Single)
            mvarZOCRange = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property GroundChitClass() As GroundChitClass_cgd
        Get
            Return mvarGroundChitClass
        End Get
        Set(ByVal Value As GroundChitClass_cgd)
            mvarGroundChitClass = Value
        End Set
    End Property
End Class

' *****************************************************************************************
' * ObjectiveType
' ****************************************************************************************

<Serializable()> Public Class ObjectiveType
    Inherits GroundChitType
    Implements ICloneable
    ''' <summary>
    ''' A rule list separate from GCRules. PropertiesToTreeView lists this one, while ResetRuleCount
    ''' walks GCRules.
    ''' </summary>
    Private mvarObjectiveRules As New Rules2
    Private mvarResources As New Resources
    Private mvarDetected As Boolean = False

    ''' <summary>
    ''' Walks GCRules and, for every rule whose RuleType has MaxUses above 0, sets usesRemaining to
    ''' 1 whatever MaxUses is. For example, MaxUses 3 still leaves 1 use. Rules with MaxUses 0 or
    ''' less are left unchanged.
    ''' </summary>
    Public Sub ResetRuleCount(ByVal ruleTs As RuleTypes)
        ' ruleTs is unused... Rule Types should be a single, not multiple...
        Try
            For Each theRule As Rule In Me.GCRules
                Dim rt As RuleType = theRule.ptrRule
                If rt.MaxUses > 0 Then theRule.usesRemaining = 1
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Adds each resource's AccrueAmount to its CurrentAmount and then clamps at MaxAmount. For
    ''' example, current 8, accrue 5 and max 10 gives 10. Resources with zero or negative accrual
    ''' are skipped, so this never lowers an amount.
    ''' </summary>
    Public Sub GenerateResources()
        Dim r As Resource
        Dim s As String
        For Each s In mvarResources.HT.Keys
            r = mvarResources.Item(s)
            If r.AccrueAmount > 0 Then
                r.CurrentAmount = r.CurrentAmount + r.AccrueAmount
                If r.CurrentAmount > r.MaxAmount Then r.CurrentAmount = r.MaxAmount
            End If
        Next s
    End Sub

    ''' <summary>
    ''' Replaces the base listing, so name and coordinates are not shown. The ZOC line appears only
    ''' when UsesZOC is set, and a "Rules" node is added only when ObjectiveRules is non-empty. Each
    ''' entry there must be a RuleType, or the loop throws an InvalidCastException.
    ''' </summary>
    Public Overrides Function PropertiesToTreeView() As TreeNodeCollection
        Dim myreturn As TreeNodeCollection = (New TreeNode).Nodes

        myreturn.Add("Type: " & Me.TypeName)
        myreturn.Add("LOS: " & Me.LOS)
        myreturn.Add("LOS Power: " & Me.LOSPower)
        myreturn.Add("Size: " & Me.Size)
        myreturn.Add("Uses ZOC: " & Me.UsesZOC.ToString)
        If UsesZOC = True Then myreturn.Add("ZOC: " & Me.ZOCRange)
        Dim newnode As TreeNode
        If mvarObjectiveRules.Count = 0 Then
            Return myreturn
        Else
            newnode = New TreeNode("Rules")
        End If
        For Each r As RuleType In mvarObjectiveRules
            newnode.Nodes.Add(r.RuleName)
        Next
        myreturn.Add(newnode)

        Return myreturn
    End Function

#Region "Member Properties"

    ''' <summary>
    ''' Serialized, unlike DetectedThisTurn, so it survives save, load and Clone.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Property Detected() As Boolean
        Get
            Return mvarDetected
        End Get
        Set(ByVal Value As Boolean)
            mvarDetected = Value
        End Set

    End Property
    <System.ComponentModel.Browsable(False)> Public Property ObjectiveRules() As Rules2
        Get
            Return mvarObjectiveRules
        End Get
        Set(ByVal Value As Rules2)
            mvarObjectiveRules = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> Public Property ObjectiveResources() As Resources
        Get
            Return mvarResources
        End Get
        Set(ByVal Value As Resources)
            mvarResources = Value
        End Set
    End Property
    ''' <summary>
    ''' Built from ChitType's ID rather than TypeID, so it differs from the ground-chit key. For
    ''' example, ID 12 gives "OBJT12".
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Overrides ReadOnly Property Key() As String
        Get
            Return "OBJT" & ID
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Makes a deep copy by serializing the whole object graph into memory and reading it back.
    ''' NonSerialized fields return at their defaults, and the copy keeps the original's ID and
    ''' TypeID because no constructor runs. Building the throwaway ObjectiveType on the first line
    ''' still advances both shared counters.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim thecopy As New ObjectiveType
        Dim mstream As New IO.MemoryStream(1000)
        Dim context As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        Dim bformatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, context)
        bformatter.Serialize(mstream, Me)
        mstream.Seek(0, System.IO.SeekOrigin.Begin)
        thecopy = CType(bformatter.Deserialize(mstream), ObjectiveType)
        mstream.Close()
        Return thecopy
    End Function
End Class
' *****************************************************************************************
' * ObjectiveTypes
' **************************************************************************************** 
<Serializable()> Public Class ObjectiveTypes_col
    Inherits System.Collections.CollectionBase

    ''' <summary>
    ''' Index-based access. An index outside 0 to Count-1 throws ArgumentOutOfRangeException.
    ''' </summary>
    Default Public Property item(ByVal index As Integer) As ObjectiveType
        Get
            Return InnerList.Item(index)
        End Get
        Set(ByVal theobject As ObjectiveType)
            InnerList.Item(index) = theobject
        End Set
    End Property

    ''' <summary>
    ''' Removes the first entry equal to obj. If obj is not in the list, nothing happens.
    ''' </summary>
    Public Sub remove(ByVal obj As ObjectiveType)
        InnerList.Remove(obj)
    End Sub

    Public Sub add(ByVal value As ObjectiveType)
        InnerList.Add(value)
    End Sub

End Class

' *****************************************************************************************
' * UnitType
' ****************************************************************************************
<Serializable()> Public Class UnitType
    Inherits GroundChitType
    Implements ICloneable

    Private mvarMovementClassID As Integer ' local copy
    ''' <summary>
    ''' A new unit starts with a movement speed of 10, a Halt ROE, a Combat move order, an hourly
    ''' movement rate and a TransportingOn of -1.
    ''' </summary>
    Private mvarMovementSpeed As Single = 10 ' local copy
    Private mvarOrder As String ' local copy
    Private mvarWaypoints As New ArrayList(6)
    Private mvarMoveRemaining As Short ' local copy
    Private mvarStatus As GroundUnitStatus_cgd ' local copy
    Private mvarTransportingOn As Short = -1
    Private mvarROE As ROE_cgd = ROE_cgd.Halt
    Private mvarMoveOrder As MovementOrder_cgd = MovementOrder_cgd.Combat
    ''' <summary>
    ''' Not serialized, so accumulated movement resets to 0 after a load or Clone.
    ''' </summary>
    <NonSerialized()> Private _moveaccumulated As Single
    Private _suggestedPointValue As Single = 0
    Private _reinforcementRange As Single = 0
    Private _movementRate As movementRate_mr = movementRate_mr.hour_mr

    Private _costs As ResourceCosts = New ResourceCosts


    ''' <summary>
    ''' Makes the same serialize-and-read-back deep copy as ObjectiveType.Clone. The discarded
    ''' UnitType built on the first line advances both shared counters, while the copy keeps the
    ''' original's IDs.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim thecopy As New UnitType
        Dim mstream As New IO.MemoryStream(1000)
        Dim context As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        Dim bformatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, context)
        bformatter.Serialize(mstream, Me)
        mstream.Seek(0, System.IO.SeekOrigin.Begin)
        thecopy = CType(bformatter.Deserialize(mstream), UnitType)
        mstream.Close()
        Return thecopy
    End Function

    <System.ComponentModel.Browsable(False)> Public Property Costs() As ResourceCosts
        Get
            Return _costs
        End Get
        Set(ByVal value As ResourceCosts)
            _costs = value
        End Set
    End Property

    ''' <summary>distance this unit can be away from one of its bases and still be deployed as a reinforcement</summary>
    <System.ComponentModel.Category("Builder")> Public Property ReinforcementRange() As Single
        Get
            Return _reinforcementRange
        End Get
        Set(ByVal value As Single)
            _reinforcementRange = value
        End Set
    End Property

    <System.ComponentModel.Category("Builder")> Public Property SuggestedPointValue() As Single
        Get
            Return _suggestedPointValue
        End Get
        Set(ByVal value As Single)
            _suggestedPointValue = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property MoveAccumulated() As Single
        Get
            Return _moveaccumulated
        End Get
        Set(ByVal value As Single)
            _moveaccumulated = value
        End Set
    End Property

    <System.ComponentModel.Category("Builder")>
    <System.ComponentModel.Browsable(True)>
    Public Property MovementRate() As movementRate_mr
        Get
            Return _movementRate
        End Get
        Set(ByVal value As movementRate_mr)
            _movementRate = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property MoveRemaining() As Short
        Get
            Return mvarMoveRemaining
        End Get
        Set(ByVal Value As Short)
            mvarMoveRemaining = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the Integer field as Short, so a value above 32767 throws on read.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Property MovementClassID() As Short
        Get
            Return mvarMovementClassID
        End Get
        Set(ByVal Value As Short)
            mvarMovementClassID = Value
        End Set
    End Property
    <System.ComponentModel.Category("Builder")> Public Property MovementSpeed() As Single
        Get
            Return mvarMovementSpeed
        End Get
        Set(ByVal Value As Single)
            mvarMovementSpeed = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the battle ID, even to the value it already has, also clears every waypoint.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    Public Overrides Property BattleInvolvedInID() As Short
        Get
            Return MyBase.BattleInvolvedInID
        End Get
        Set(Value As Short)
            MyBase.BattleInvolvedInID = Value
            mvarWaypoints.Clear()
        End Set
    End Property


    <System.ComponentModel.Browsable(False)> Public Property Order() As String
        Get
            Return mvarOrder
        End Get
        Set(ByVal Value As String)
            mvarOrder = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns a default Point (0,0) when the entry is Nothing. It also returns (0,0) when any
    ''' exception is swallowed, such as an index out of range or an entry that is not a Point.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Property Waypoint(ByVal Index As Integer) As Point
        Get
            Try
                Dim thevalue As Object = mvarWaypoints.Item(Index)
                Dim thepoint As Point
                If thevalue Is Nothing Then
                    Return thepoint
                Else
                    thepoint = CType(thevalue, Point)
                End If
                Return thepoint
            Catch
            End Try
        End Get

        Set(ByVal Value As Point)
            ' Only replaces an existing entry. An index past the end is silently ignored and never
            ' appends, so callers grow the list through Waypoints.
            Try
                mvarWaypoints.Item(Index) = Value
            Catch
            End Try
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> Public Property Waypoints() As ArrayList
        Get
            Return mvarWaypoints
        End Get

        Set(ByVal Value As ArrayList)
            mvarWaypoints = Value
        End Set
    End Property
    ''' <summary>
    ''' Uses the unit's Name as its key, so the key is Nothing while the unit is unnamed and is
    ''' shared by units with equal names.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Overrides ReadOnly Property Key() As String
        Get
            Return Name
        End Get
    End Property

End Class

' *****************************************************************************************
' * UnitTypes
' ****************************************************************************************
<Serializable()> Public Class UnitTypes_col
    Inherits System.Collections.CollectionBase

    Default Public Property item(ByVal index As Integer) As UnitType
        Get
            Return InnerList.Item(index)
        End Get
        Set(ByVal theobject As UnitType)
            InnerList.Item(index) = theobject
        End Set
    End Property

    ''' <summary>
    ''' Remove deletes only the first matching entry and does nothing if the unit is absent.
    ''' </summary>
    Public Sub remove(ByRef obj As UnitType)
        InnerList.Remove(obj)
    End Sub

    Public Sub add(ByRef value As UnitType)
        InnerList.Add(value)
    End Sub

End Class

' *****************************************************************************************
' * TokenType
' ****************************************************************************************
<Serializable()> Public Class TokenType
    Inherits UnitType
    ''' <summary>
    ''' Every token gets its own new Rule instance.
    ''' </summary>
    Public TokenRule As New Rule
    ''' <summary>
    ''' Prefix plus ChitType's ID, e.g. ID 5 gives "TOKT5". This replaces UnitType's name-based key.
    ''' </summary>
    Public Overrides ReadOnly Property Key() As String
        Get
            Return "TOKT" & ID
        End Get
    End Property

End Class

#End Region 'Chits



#Region "Collections"

' *****************************************************************************************
' * GroundChits
' ****************************************************************************************
<Serializable()> Public Class GroundChits
    Inherits System.Collections.CollectionBase
    Implements ICloneable


    ''' <summary>
    ''' Deep-copies every chit in the list together with all they reference, including transport
    ''' partners. Constructing the empty GroundChits first does not touch any chit counter.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim thecopy As New GroundChits
        Dim mstream As New IO.MemoryStream(1000)
        Dim context As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        Dim bformatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, context)
        bformatter.Serialize(mstream, Me)
        mstream.Seek(0, System.IO.SeekOrigin.Begin)
        thecopy = CType(bformatter.Deserialize(mstream), GroundChits)
        mstream.Close()
        Return thecopy
    End Function

    ''' <summary>
    ''' Accepts any GroundChitType subclass, so objectives and units can share one list.
    ''' </summary>
    Public Sub Add(ByVal value As GroundChitType)
        InnerList.Add(value)
    End Sub

    Default Public Property item(ByVal index As Integer) As GroundChitType
        Get
            Return InnerList.Item(index)
        End Get
        Set(ByVal theobject As GroundChitType)
            InnerList.Item(index) = theobject
        End Set
    End Property

    Public Sub Remove(ByRef value As GroundChitType)
        InnerList.Remove(value)
    End Sub

End Class

' *****************************************************************************************
' * Units
' ****************************************************************************************
<Serializable()> Public Class Units
    Inherits System.Collections.CollectionBase
    Implements ICloneable

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim thecopy As New Units
        Dim mstream As New IO.MemoryStream(1000)
        Dim context As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        Dim bformatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, context)
        bformatter.Serialize(mstream, Me)
        mstream.Seek(0, System.IO.SeekOrigin.Begin)
        thecopy = CType(bformatter.Deserialize(mstream), Units)
        mstream.Close()
        Return thecopy
    End Function

    ''' <summary>
    ''' The item is already in the list when ItemAdded fires, so handlers see it in Count and
    ''' enumeration.
    ''' </summary>
    Public Sub Add(ByVal value As UnitType)
        InnerList.Add(value)
        RaiseEvent ItemAdded(value)
    End Sub

    Default Public Property item(ByVal index As Integer) As UnitType
        Get
            Return InnerList.Item(index)
        End Get
        Set(ByVal theobject As UnitType)
            InnerList.Item(index) = theobject
        End Set
    End Property

    ''' <summary>
    ''' ItemRemoved fires even when the unit was not in the list and nothing was removed.
    ''' </summary>
    Public Sub Remove(ByRef value As UnitType)
        InnerList.Remove(value)
        RaiseEvent ItemRemoved(value)
    End Sub

    ''' <summary>
    ''' Because the class is Serializable, the handlers attached to these events are part of what
    ''' Clone serializes. Each subscriber object is copied along with the units.
    ''' </summary>
    Event ItemAdded(ByVal value As UnitType)
    Event ItemRemoved(ByVal obj As UnitType)

End Class

' *****************************************************************************************
' * SmartWaypoint
' ****************************************************************************************
<Serializable()> Public Class SmartWaypoint
    Private _loc As Point
    ''' <summary>
    ''' A new waypoint starts at speed 1 and at location (0,0).
    ''' </summary>
    Private _speed As Single = 1
    Private _ordertext As String

    Public Property LOC() As Point
        Get
            Return _loc
        End Get
        Set(ByVal Value As Point)
            _loc = Value
        End Set
    End Property

    Public Property Speed() As Single
        Get
            Return _speed
        End Get
        Set(ByVal value As Single)
            _speed = value
        End Set
    End Property

    Property OrderText() As String
        Get
            Return _ordertext
        End Get
        Set(ByVal value As String)
            _ordertext = value
        End Set
    End Property
End Class

#End Region 'Collections
