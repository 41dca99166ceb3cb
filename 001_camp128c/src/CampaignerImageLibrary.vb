'holds the images for facilities and bridges

<Serializable()> Public Class CampaignerImageLibrary
    ''' <summary>
    ''' Every field stays Nothing until it is assigned through its property. The class loads nothing
    ''' and checks nothing itself, and the Serializable attribute saves the images along with the
    ''' object.
    ''' </summary>
    Private _temporaryBridge As System.Drawing.Image
    Private _smallBridge As System.Drawing.Image
    Private _mediumBridge As System.Drawing.Image
    Private _heavyBridge As System.Drawing.Image
    Private _deadFriendly As System.Drawing.Image
    Private _deadEnemy As System.Drawing.Image
    Private _spottedEnemy As System.Drawing.Image
    Private _unknownIcon As System.Drawing.Image
    Private _battle As System.Drawing.Image
    Private _lightningBolt As System.Drawing.Image
    Private _inactiverule As System.Drawing.Image
    Private _skullHighlight As System.Drawing.Image
    Private _disbanded As System.Drawing.Image

    ''' <summary>
    ''' ChitIcon returns this before any detection or death test. It does so for a live chit whose
    ''' status is disbanded, or, in replay, for an entry that records that status.
    ''' </summary>
    Public Property disbanded() As System.Drawing.Image
        Get
            Return Me._disbanded
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._disbanded = Value
        End Set
    End Property
    ''' <summary>
    ''' Wraps the field spelled _inactiverule.
    ''' </summary>
    Public Property inactiveRule() As System.Drawing.Image
        Get
            Return Me._inactiverule
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._inactiverule = Value
        End Set
    End Property
    Public Property skullHighlight() As System.Drawing.Image
        Get
            Return Me._skullHighlight
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._skullHighlight = Value
        End Set
    End Property
    ''' <summary>
    ''' ChitIcon shows this for an enemy whose detection level falls in the range 1 up to Detected.
    ''' </summary>
    Public Property spottedEnemy() As System.Drawing.Image
        Get
            Return Me._spottedEnemy
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._spottedEnemy = Value
        End Set
    End Property
    ''' <summary>
    ''' ChitIcon falls back to this whenever anything inside it throws, including when a stored
    ''' image is not a Bitmap; if this is Nothing, the caller gets Nothing.
    ''' </summary>
    Public Property unknownIcon() As System.Drawing.Image
        Get
            Return Me._unknownIcon
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._unknownIcon = Value
        End Set
    End Property
    ''' <summary>
    ''' Wraps the field _battle.
    ''' </summary>
    Public Property battleIcon() As System.Drawing.Image
        Get
            Return Me._battle
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._battle = Value
        End Set
    End Property
    Public Property lightningBolt() As System.Drawing.Image
        Get
            Return Me._lightningBolt
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._lightningBolt = Value
        End Set
    End Property
   
    Public Property smallBridge() As System.Drawing.Image
        Get
            Return Me._smallBridge
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._smallBridge = Value
        End Set
    End Property
    Public Property mediumBridge() As System.Drawing.Image
        Get
            Return Me._mediumBridge
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._mediumBridge = Value
        End Set
    End Property
    Public Property heavyBridge() As System.Drawing.Image
        Get
            Return Me._heavyBridge
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._heavyBridge = Value
        End Set
    End Property
    ''' <summary>
    ''' ChitIcon casts this to Bitmap and calls MakeTransparent with magenta on the object held
    ''' here, so the stored image itself is changed and must be a Bitmap.
    ''' </summary>
    Public Property deadFriendly() As System.Drawing.Image
        Get
            Return Me._deadFriendly
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._deadFriendly = Value
        End Set
    End Property
    ''' <summary>
    ''' ChitIcon treats this like deadFriendly for an enemy whose status is Dead. When only the
    ''' detection level is Dead, it is returned without the transparency call.
    ''' </summary>
    Public Property deadEnemy() As System.Drawing.Image
        Get
            Return Me._deadEnemy
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._deadEnemy = Value
        End Set
    End Property

    Public Property temporaryBridge() As System.Drawing.Image
        Get
            Return Me._temporaryBridge
        End Get
        Set(ByVal Value As System.Drawing.Image)
            Me._temporaryBridge = Value
        End Set
    End Property
End Class
