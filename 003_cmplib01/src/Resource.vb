''' <summary>
''' An objective type's stock of one resource type. Key is "RESO" &amp; ResourceID.
''' </summary>
<Serializable()> Public Class Resource

    ''' <summary>
    ''' Shared counter that numbers each new Resource in turn; it is not serialized, so IDs run from
    ''' 1 again in each process.
    ''' </summary>
    Private Shared mCID As Short

    Public Sub New()
        MyBase.New()
        mCID = mCID + 1
        mvarResourceID = mCID
    End Sub

    Overrides Function ToString() As String
        Return ResourceName
    End Function

    Private mvarResourceID As Short
    Public Property ResourceID() As Short
        Get
            Return mvarResourceID
        End Get
        Set(ByVal Value As Short)
            mvarResourceID = Value
        End Set
    End Property

    ''' <summary>
    ''' Built on each read from the current ID: ResourceID 4 gives "RESO4". Resource has no
    ''' BoostMCID, so its ID moves only through the setter.
    ''' </summary>
    Public ReadOnly Property Key() As String
        Get
            Return "RESO" & CStr(mvarResourceID)
        End Get
    End Property

    Public Property ResourceTypeID As Short
    Public Property ResourceName As String = ""
    Public Property AccrueAmount As Integer
    Public Property CurrentAmount As Integer
    Public Property MaxAmount As Integer
End Class

<Serializable()> Public Class Resources
    Inherits CampaignerKeyedCollection(Of Resource)
End Class
