''' <summary>
''' Adds a second pair of names for the base battle's rule sets. AttackerAssigned and
''' DefenderAssigned read and write AttackerAssignedRules and DefenderAssignedRules, so each pair of
''' names shares one value.
''' </summary>
<Serializable()> Public Class Battle_2
    Inherits Battle

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property AttackerAssigned() As ChitRules_c
        Get
            Return AttackerAssignedRules
        End Get
        Set(ByVal Value As ChitRules_c)
            AttackerAssignedRules = Value
        End Set
    End Property

    Public Property DefenderAssigned() As ChitRules_c
        Get
            Return DefenderAssignedRules
        End Get
        Set(ByVal Value As ChitRules_c)
            DefenderAssignedRules = Value
        End Set
    End Property

End Class
