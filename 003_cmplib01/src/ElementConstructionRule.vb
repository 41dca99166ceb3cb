''' <summary>
''' Contract for objects that carry a readable and writable type-name string plus two readable and
''' writable Boolean flags.
''' </summary>
Public Interface ElementConstructionRule
    Property ElementTypeName() As String
    Property ElementOptionRestriction() As Boolean
    Property ElementCountRestriction() As Boolean
End Interface
