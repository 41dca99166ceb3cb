''' <summary>
''' Chit member for a token: it reports Token as its UnitType and carries a TokenType reference and
''' a ResourcePoolItem exposed as ResourceTransport, both stored and returned exactly as given.
''' </summary>
<Serializable()> Public Class ChitTokenTypeMember
    Inherits ChitMember

    Private _res As cmplib01.ResourcePoolItem
    Private _ptrtoken As cmplib01.TokenType

    Public Property ResourceTransport() As cmplib01.ResourcePoolItem
        Get
            Return Me._res
        End Get
        Set(ByVal Value As cmplib01.ResourcePoolItem)
            Me._res = Value
        End Set
    End Property

    Public Property ptrToken() As cmplib01.TokenType
        Get
            Return Me._ptrtoken
        End Get
        Set(ByVal Value As cmplib01.TokenType)
            Me._ptrtoken = Value
        End Set
    End Property

    Public Overrides ReadOnly Property UnitType() As GroundChitClass_cgd
        Get
            Return cmplib01.GroundChitClass_cgd.Token
        End Get

    End Property

End Class
