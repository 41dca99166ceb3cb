''' <summary>
''' Abstract model for an element.
''' <remarks>Should be replaced with an actual GroupableElement or derivative
''' in later project implementation if necessary.</remarks>
''' </summary>
<Serializable()> Public MustInherit Class Element
    Private Shared mCID As Integer

    Private m_ID As Integer
    Private m_ElementTypeName As String
    Private m_ElementName As String
    Private m_Properties As String ' Tags for element types. to be converted to object later.

    Private m_Count As Integer
    Private m_Description As String
    Private m_ElementBaseCost As Integer

    Private m_ElementOptions As New ElementOptions
    ''' <summary>
    ''' Each unit pays the base cost plus every option's point cost: base 10, Count 3 and options
    ''' costing 2 and 5 give 30 + 6 + 15 = 51. An empty option list leaves base times Count, and an
    ''' option's ElementOptionCount does not enter the sum.
    ''' </summary>
    Function TotalCost() As Integer

        Dim elo As ElementOption
        Dim result As Integer = m_ElementBaseCost * m_Count

        ' Count multiplies each option too, so a Count of 0 yields 0 whatever the costs.
        For Each elo In m_ElementOptions
            result += elo.ElementOptionPointCost * m_Count
        Next
        Return result


    End Function

    Public Property ElementName() As String
        Get
            Return m_ElementName
        End Get
        Set(ByVal Value As String)
            m_ElementName = Value
        End Set
    End Property

    Public Property ElementBaseCost() As Int32
        Get
            Return m_ElementBaseCost
        End Get
        Set(ByVal Value As Int32)
            m_ElementBaseCost = Value
        End Set
    End Property

    Public Property ElementTypeName() As String
        Get
            Return m_ElementTypeName
        End Get
        Set(ByVal Value As String)
            m_ElementTypeName = Value
        End Set
    End Property

    Public Property Count() As Int32
        Get
            Return m_Count
        End Get
        Set(ByVal Value As Int32)
            m_Count = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter hands out the live collection, so adding to it changes TotalCost directly.
    ''' Setting Nothing makes TotalCost throw NullReferenceException.
    ''' </summary>
    Public Property Options() As ElementOptions
        Get
            Return m_ElementOptions
        End Get
        Set(ByVal Value As ElementOptions)
            m_ElementOptions = Value
        End Set
    End Property


End Class
