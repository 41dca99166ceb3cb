''' <summary>
''' Serializable class with no members of its own beyond a constructor that only calls the base
''' constructor.
''' </summary>
<Serializable()> _
Public Class AirUnit

    Public Sub New()
        MyBase.New()
    End Sub
End Class
