''' <summary>
''' Contract for a victory condition: ID, VP value, achieved and automatic flags, text, a read-only
''' VCType and extended properties.
''' </summary>
Public Interface IVictoryCondition

    Property VCID() As Integer
    Property VPValue() As Integer
    Property Achieved() As Boolean
    Property VictoryConditionName() As String
    Property Description() As String
    Property AutomaticVictory() As Boolean
    ReadOnly Property VCType() As VictoryConditionClass_cgd
    Property ExtendedProperties() As GenericProperties

End Interface
