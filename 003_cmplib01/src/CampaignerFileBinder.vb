Imports System.Reflection
Imports System.Runtime.Serialization

''' <summary>
''' Lets a campaign or template file name only the types that such files hold: those of this
''' library and of the given assemblies, and the framework's collections, tree nodes and drawing
''' types that they use. Any other type named in a file stops the read with a
''' SerializationException.
''' </summary>
Public Class CampaignerFileBinder
    Inherits SerializationBinder

    Private ReadOnly ownAssemblies As New List(Of Assembly)

    Public Sub New(ByVal ParamArray otherAssemblies() As Assembly)
        ownAssemblies.Add(GetType(CampaignerFileBinder).Assembly)
        ownAssemblies.AddRange(otherAssemblies)
    End Sub

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        Dim t As Type = Type.GetType(typeName & ", " & assemblyName, True)
        If IsAllowed(t) Then Return t
        Throw New SerializationException("A campaign file may not hold the type " & t.FullName & ".")
    End Function

    Private Function IsAllowed(ByVal t As Type) As Boolean
        If ownAssemblies.Contains(t.Assembly) OrElse t Is GetType(Hashtable) OrElse t Is GetType(ArrayList) _
            OrElse t Is GetType(Microsoft.VisualBasic.Collection) OrElse t Is GetType(TreeNode) Then Return True
        Return t.Namespace IsNot Nothing AndAlso t.Namespace.StartsWith("System.Drawing") AndAlso t.Assembly Is GetType(Bitmap).Assembly
    End Function
End Class
