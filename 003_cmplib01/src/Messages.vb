''' <summary>
''' A message between players. Key is "MESS" &amp; MessageID.
''' </summary>
<Serializable()> Public Class Messagem

    Private Shared mCID As Short

    Public Sub New()
        MyBase.New()
        mCID = mCID + 1
        mvarMessageID = mCID
    End Sub

    ''' <summary>
    ''' Moves the counter and this ID forward by five, after a duplicate key.
    ''' </summary>
    Sub BoostMCID()
        mCID = mCID + 5
        mvarMessageID = mvarMessageID + 5
    End Sub

    Overrides Function ToString() As String
        Return Title
    End Function

    Private mvarMessageID As Short
    Public Property MessageID() As Short
        Get
            Return mvarMessageID
        End Get
        Set(ByVal Value As Short)
            mvarMessageID = Value
        End Set
    End Property

    Public Property Title As String = ""
    Public Property Message As String = ""
    Public Property TurnActive As Short
    Public Property Viewed As Boolean = False
    Public Property SendingPlayerID As Long
    Public Property ReceivingPlayerID As Long
End Class

<Serializable()> Public Class Messages
    Inherits CampaignerKeyedCollection(Of Messagem)
End Class
