''' <summary>
''' An amount of one resource type that a use costs.
''' </summary>
<Serializable()> Public Class ResourceCost
    Public Property ResourceCost As Integer
    Public Property ResourceTypeID As Integer
    Public Property ResourceTypeName As String = ""

    Overrides Function ToString() As String
        Return ResourceTypeName & ": " & CStr(ResourceCost)
    End Function
End Class

<Serializable()> Public Class ResourceCosts
    Inherits CollectionBase

    Public Sub Add(ByVal value As ResourceCost)
        InnerList.Add(value)
    End Sub
End Class
