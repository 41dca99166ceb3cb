''' <summary>
''' Resource template. Key is "REST" &amp; ResourceTypeID.
''' </summary>
<Serializable()> Public Class ResourceType

    Private Shared mCID As Short

    Public Sub New()
        MyBase.New()
        mCID = mCID + 1
        mvarResourceTypeID = mCID
    End Sub

    ''' <summary>
    ''' Moves the counter and this ID forward by five, for imports of new types.
    ''' </summary>
    Sub BoostMCID()
        mCID = mCID + 5
        mvarResourceTypeID = mvarResourceTypeID + 5
    End Sub

    Overrides Function ToString() As String
        Return mvarResourceName
    End Function

    Private mvarResourceTypeID As Short
    Public Property ResourceTypeID() As Short
        Get
            Return mvarResourceTypeID
        End Get
        Set(ByVal Value As Short)
            mvarResourceTypeID = Value
        End Set
    End Property

    Public ReadOnly Property Key() As String
        Get
            Return "REST" & CStr(mvarResourceTypeID)
        End Get
    End Property

    Private mvarResourceName As String = "New Resource"
    Public Property ResourceName() As String
        Get
            Return mvarResourceName
        End Get
        Set(ByVal Value As String)
            mvarResourceName = Value
        End Set
    End Property

    Public Property ResourceDescription As String = ""
End Class

''' <summary>
''' The resource that, once an installation's pool is full, pays into its faction's points.
''' </summary>
<Serializable()> Public Class DeploymentPointResource
    Inherits ResourceType

    Public Sub New()
        MyBase.New()
        ResourceName = "Deployment Point"
        ResourceDescription = "Points a faction spends to deploy units."
    End Sub
End Class

<Serializable()> Public Class ResourceTypes
    Inherits CampaignerKeyedCollection(Of ResourceType)

    ''' <summary>
    ''' Adds a new type under its name, first moving its ID past every ID the types here hold, as
    ''' the counter starts again in each process. Throws ArgumentException on a duplicate name.
    ''' </summary>
    Sub AddNew(ByVal item As ResourceType)
        Do While HT.Values.Cast(Of ResourceType)().Any(Function(r) r.ResourceTypeID = item.ResourceTypeID)
            item.BoostMCID()
        Loop
        Add(item, item.ResourceName)
    End Sub
End Class
