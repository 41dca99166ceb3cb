''' <summary>
''' Serializable expiration kinds; never_expires is 0 and the others are 1, 2 and 4.
''' </summary>
<Serializable()> _
Public Enum ExpirationContractType

    never_expires = 0
    number_of_turns = 1
    status_expire = 2
    battle_expire = 4


End Enum
