Imports System.Reflection

''' <summary>Reaches a form's designer controls, which are Friend, as a user's input would.</summary>
Friend Module FormDriver
    Friend Function Ctl(Of T As Class)(owner As Object, name As String) As T
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p = owner.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
        Return CType(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    Friend Sub Click(owner As Object, name As String)
        Ctl(Of Button)(owner, name).PerformClick()
    End Sub
End Module
