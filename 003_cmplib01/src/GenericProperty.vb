''' <summary>
''' Serializable name/value pair, with both parts held as strings in public fields.
''' </summary>
<Serializable()> _
Public Structure GenericProperty
    Public PropertyName As String
    Public PropertyValue As String
End Structure
