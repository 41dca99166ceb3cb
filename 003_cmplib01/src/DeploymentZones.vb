''' <summary>
''' Keyed store of deployment zones in a Hashtable, with lookup, add, access to the live table and a
''' deep Clone by binary serialization. Two Friend passes walk every zone: one copies each zone's
''' drawing path into its stored points, and the other rebuilds the path from those points.
''' </summary>
<Serializable()> Public Class DeploymentZones
    Implements ICloneable

    Private mcol As Hashtable

    Public Function Clone() As Object Implements ICloneable.Clone

        'Clones the deployment zones.
        Dim newZones As New DeploymentZones
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream(1000)
        Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, sc)
        bf.Serialize(ms, Me)
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        newZones = bf.Deserialize(ms)
        ms.Close()
        Return newZones

    End Function

    Public Sub New()
        mcol = New Hashtable
    End Sub

    Friend Sub SetPathToPoints()
        Dim DZ As DeploymentZone
        Dim i As String

        ' Keys are read as String, so a non-string key throws InvalidCastException. The order of
        ' the walk over the Hashtable is not defined.
        For Each i In mcol.Keys
            DZ = CType(mcol(i), DeploymentZone)
            DZ.SetBoundaryPathToPoints()
        Next
    End Sub

    Friend Sub SetPointsToPath()
        Dim DZ As DeploymentZone
        Dim i As String

        For Each i In mcol.Keys
            DZ = CType(mcol(i), DeploymentZone)
            DZ.SetBoundaryPointsToPath()
        Next
    End Sub

    Public Function Item(ByVal sKey As String) As DeploymentZone
        ' A missing key returns Nothing. Errors from a Nothing key, or from a value that is not a
        ' DeploymentZone, are swallowed and also give Nothing.
        Try
            Item = mcol(sKey)
        Catch
        End Try
    End Function

    Public Sub Add(ByVal Item As DeploymentZone, ByVal sKey As String)
        mcol.Add(sKey, Item)
    End Sub

    Public ReadOnly Property HT() As Hashtable
        Get
            Return mcol
        End Get
    End Property

End Class
