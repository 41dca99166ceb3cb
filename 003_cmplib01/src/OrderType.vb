''' <summary>
''' Order template. Key is "ORDT" &amp; OrderTypeID.
''' </summary>
<Serializable()> Public Class OrderType

    ''' <summary>
    ''' Shared across every OrderType in the process, so each new one takes the next value as its
    ''' ID: the first made gets 1, the third gets 3. A shared field is not serialized with the
    ''' object, so after a campaign is loaded the counter starts again from 0.
    ''' </summary>
    Private Shared mCID As Short

    Public Sub New()
        MyBase.New()
        mCID = mCID + 1
        mvarOrderTypeID = mCID
    End Sub

    ''' <summary>
    ''' Moves the counter and this ID forward by five, for imports of new types.
    ''' </summary>
    Sub BoostMCID()
        ' If this is the third type made, one call moves the counter to 8 and this ID from 3 to 8,
        ' so the next new type gets 9.
        mCID = mCID + 5
        mvarOrderTypeID = mvarOrderTypeID + 5
    End Sub

    Overrides Function ToString() As String
        Return mvarOrderName
    End Function

    Private mvarOrderTypeID As Short
    Public Property OrderTypeID() As Short
        Get
            Return mvarOrderTypeID
        End Get
        Set(ByVal Value As Short)
            mvarOrderTypeID = Value
        End Set
    End Property

    ''' <summary>
    ''' Built on each read from the current ID: ID 12 gives "ORDT12".
    ''' </summary>
    Public ReadOnly Property Key() As String
        Get
            Return "ORDT" & CStr(mvarOrderTypeID)
        End Get
    End Property

    Private mvarOrderName As String = "New Order"
    Public Property OrderName() As String
        Get
            Return mvarOrderName
        End Get
        Set(ByVal Value As String)
            mvarOrderName = Value
        End Set
    End Property

    Public Property Description As String = ""
    Public Property OrderFlag As Short
End Class

<Serializable()> Public Class OrderTypes
    Inherits CampaignerKeyedCollection(Of OrderType)
End Class
