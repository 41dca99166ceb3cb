Public Interface IExpirationContract

    ' to determine whether item has expired

    Sub initialize(ByVal values() As Object)
    ''' <summary>
    ''' args is untyped; each implementation picks the values it reads.
    ''' </summary>
    Function IsExpired(ByVal args As Object()) As Boolean
    ReadOnly Property ExpirationContract() As ExpirationContractType
    ReadOnly Property ContractName() As String

End Interface
