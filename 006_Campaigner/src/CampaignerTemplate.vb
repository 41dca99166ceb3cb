Imports cmplib01
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO

''' <summary>
''' Instances are written as one object graph by BinaryFormatter, so every object held in the fields
''' below must also be serializable for Save to succeed.
''' </summary>
<Serializable()>
Public Class CampaignerTemplate
''' <summary>
''' Each field starts as an empty instance, so a new template is usable before any setter runs;
''' setters replace the instance outright.
''' </summary>
Private _units As New UnitTypes_col
Private _install As New ObjectiveTypes_col
Private _rules As New RuleTypes
Private _resources As New ResourceTypes
Private _elements As New ElementManager

Public Property elements() As ElementManager
    Get
        Return _elements

    End Get
    Set(ByVal Value As ElementManager)
        _elements = Value
    End Set
End Property
Public Property Units() As UnitTypes_col
    Get
        Return _units
    End Get
    Set(ByVal Value As UnitTypes_col)
        _units = Value
    End Set
End Property
Public Property installations() As ObjectiveTypes_col
    Get

        Return _install
    End Get
    Set(ByVal Value As ObjectiveTypes_col)
        _install = Value
    End Set
End Property
Public Property rules() As cmplib01.RuleTypes
    Get
        Return _rules
    End Get
    Set(ByVal Value As cmplib01.RuleTypes)
        _rules = Value
    End Set
End Property
Public Property Resources() As cmplib01.ResourceTypes
    Get
        Return _resources
    End Get
    Set(ByVal Value As cmplib01.ResourceTypes)
        _resources = Value
    End Set
End Property

Public Sub Save(ByVal path As String)
    Try
        Try
            ' CreateNew throws an IOException when the file already exists, which the handler
            ' below treats as the cue to delete and rewrite.
            Using s As New System.IO.FileStream(path, System.IO.FileMode.CreateNew _
             , System.IO.FileAccess.ReadWrite, FileShare.ReadWrite)
                Dim b As New BinaryFormatter
                b.Serialize(s, Me)
            End Using
        Catch IOe As System.IO.IOException ' file already exists
            ' An exception from this delete or the retried write skips the sibling catch and goes
            ' straight to the outer handler.
            Kill(path)
            Using s As New System.IO.FileStream(path, System.IO.FileMode.CreateNew _
                   , System.IO.FileAccess.ReadWrite, FileShare.ReadWrite)
                Dim b As New BinaryFormatter
                b.Serialize(s, Me)
            End Using

        Catch ex As Exception
            Throw ex

        End Try
    Catch outerEx As Exception
        ' Errors go to the shared handler and are not rethrown, so callers get no sign that the
        ' save failed.
        modUnexpectedExceptionHandler.HandleException("CampaignerTemplate.Save", outerEx)
    End Try


End Sub
''' <summary>
''' Returns a new instance read from the file rather than filling Me, so callers must use the
''' result.
''' </summary>
Public Function Load(ByVal path As String) As CampaignerTemplate
    Dim s As New System.IO.FileStream(path, System.IO.FileMode.Open _
        , System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
    Dim b As New BinaryFormatter
    ' Type names in the stream are resolved through CampaignerFileBinder, given this class's
    ' assembly.
    b.Binder = New CampaignerFileBinder(GetType(CampaignerTemplate).Assembly)
    Dim c As New CampaignerTemplate

    Try

        c = CType(b.Deserialize(s), CampaignerTemplate)

        Return c
    Catch ex As Exception
        ' If the handler returns, the function ends without a Return and yields Nothing.
        modUnexpectedExceptionHandler.HandleException("CampaignerTemplate.load", ex)
    Finally
        ' Closes the stream whether or not deserialization succeeded.
        s.Close()
    End Try
End Function

End Class
