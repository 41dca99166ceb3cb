' Two tree-node types that carry game objects alongside their display text. ChitTreeNode is built
' from a ChitMember, takes the chit's Name as both its text and its tag, and exposes the chit
' read-only. ChitRuleTreeNode holds an optional chit, rule type and rule, filled by whichever
' constructor is used or later through its settable properties.
Option Strict On
Option Explicit On
Imports cmplib01

#Region "  New Code  "

Public Class ChitTreeNode
  Inherits TreeNode

  Private m_GroundChit As ChitMember

  Sub New(ByRef GC As ChitMember)
    Me.Text = GC.Name
    Me.Tag = GC.Name

    m_GroundChit = GC
  End Sub

  Public ReadOnly Property Member() As ChitMember
    Get
      Return m_GroundChit
    End Get
  End Property
End Class

Public Class ChitRuleTreeNode
  Inherits TreeNode

  Private m_Chit As ChitMember
  Private m_rtype As RuleType
  Private m_rule As Rule

  ''' <summary>
  ''' Leaves chit and rule as Nothing and the rule type at its default value until the properties
  ''' are set.
  ''' </summary>
  Sub New()
    MyBase.New()
  End Sub
  Sub New(ByVal Chit As ChitMember)
    MyBase.New()
    m_Chit = Chit
  End Sub
  Sub New(ByVal Rtype As RuleType, ByVal ru As Rule)
    MyBase.New()
    m_rtype = Rtype
    m_rule = ru
  End Sub
  Sub New(ByVal NodeText As String, ByVal Chit As ChitMember, ByVal RType As RuleType, ByVal ru As Rule)
    MyBase.New()
    Me.Text = NodeText
    m_Chit = Chit
    m_rtype = RType
    m_rule = ru
  End Sub

  Public Property Chit() As ChitMember
    Get
      Return m_Chit
    End Get
    Set(ByVal Value As ChitMember)
      m_Chit = Value
    End Set
  End Property
  Public Property RType() As RuleType
    Get
      Return m_rtype
    End Get
    Set(ByVal Value As RuleType)
      m_rtype = Value
    End Set
  End Property
  Public Property Ru() As Rule
    Get
      Return m_rule
    End Get
    Set(ByVal Value As Rule)
      m_rule = Value
    End Set
  End Property
End Class
#End Region
