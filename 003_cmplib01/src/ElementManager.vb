''' <summary>
''' Holds the defined element classes, element types and element option types as three collections
''' created with the manager, so each getter returns a usable empty collection until replaced. The
''' setters swap a whole collection in, and the getters expose the live instance for callers to add
''' to.
''' </summary>
<Serializable()> Public Class ElementManager
    Function Import(ByVal filename As String) As Integer

    End Function
    Function Import(ByVal CGD As CampaignerGameData) As Integer

    End Function

    Private m_Classes As New ElementClasses
    Sub Export(ByVal filename As String)

    End Sub
    Property DefinedElementClasses() As ElementClasses
        Get
            Return m_Classes
        End Get
        Set(ByVal Value As ElementClasses)
            m_Classes = Value
        End Set
    End Property
    Private m_ElementTypes As New ElementTypes
    Property DefinedElementTypes() As ElementTypes
        Get
            Return m_ElementTypes
        End Get
        Set(ByVal Value As ElementTypes)
            m_ElementTypes = Value
        End Set
    End Property
    Private m_ElementOptions As New ElementOptionTypes
    Property DefinedElementOptions() As ElementOptionTypes
        Get
            Return m_ElementOptions
        End Get
        Set(ByVal Value As ElementOptionTypes)
            m_ElementOptions = Value
        End Set
    End Property
End Class
