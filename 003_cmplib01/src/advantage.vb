''' <summary>
''' Represents items such as automatically being allowed to show many entourage types,
''' which simply grant benefits.
''' </summary>
<Serializable()> Public Class Advantage
    ''' <summary>
    ''' Advantage name
    ''' </summary>
    Public name As String = "N/A"
    ''' <summary>
    ''' Advantage description
    ''' </summary>
    Public description As String = "none"

    Public turnGranted As Int64 = 0

    ''' <summary>
    ''' Defaults to a contract whose IsExpired always returns False, so an advantage whose contract
    ''' is never set never expires.
    ''' </summary>
    Public contract As IExpirationContract = New NonExpiringContract

    ''' <summary>
    ''' Represents the rule(s)/effect(s) we experience when gaining this advantage
    ''' </summary>
    Public effect As IGeneralEffect = New NoEffectGeneralEffect

    ''' <summary>
    ''' Creates a new instance of the Advantage class
    ''' </summary>
    Public Sub New()
        contract = New NonExpiringContract
        effect = New NoEffectGeneralEffect
    End Sub


End Class


<Serializable()> Public Class NonExpiringContract
    Implements IExpirationContract

    Sub New()

    End Sub

    Public Overrides Function toString() As String
        Return "Manual"
    End Function

    Public ReadOnly Property ExpirationContract() As ExpirationContractType Implements IExpirationContract.ExpirationContract
        Get
            Return ExpirationContractType.never_expires
        End Get
    End Property

    ''' <summary>
    ''' Ignores args entirely, so callers may pass any array, even Nothing.
    ''' </summary>
    Public Function IsExpired(ByVal args() As Object) As Boolean Implements IExpirationContract.IsExpired
        Return False
    End Function

    ''' <summary>
    ''' There is no state to set, so any values passed are ignored.
    ''' </summary>
    Public Sub initialize(ByVal values() As Object) Implements IExpirationContract.initialize

    End Sub

    Public ReadOnly Property ContractName As String Implements IExpirationContract.ContractName
        Get
            Return "Does not expire"
        End Get
    End Property
End Class


<Serializable()> Public Class TurnNumberExpiringContract
    Implements IExpirationContract

    ''' <summary>
    ''' Offset from which to base our expiration
    ''' </summary>
    Private _turnGranted As Int64

    ''' <summary>
    ''' Number of turns until expiration
    ''' </summary>
    Private _numberTurns As Int64

    Sub New()

    End Sub

    Public Overrides Function toString() As String
        Return "Expires in x turns"
    End Function

    ''' <summary>
    ''' Number of turns until expiration
    ''' </summary>
    Public Property numberTurns As Int64
        Get
            Return _numberTurns
        End Get
        Set(ByVal value As Int64)
            _numberTurns = value
        End Set
    End Property

    ''' <summary>
    ''' Turn at which this contract was obtained
    ''' </summary>
    Public Property turnGranted() As Int64
        Get
            Return _turnGranted
        End Get
        Set(ByVal value As Int64)
            _turnGranted = value
        End Set
    End Property

    Public ReadOnly Property ExpirationContract() As ExpirationContractType Implements IExpirationContract.ExpirationContract
        Get
            Return ExpirationContractType.number_of_turns
        End Get
    End Property

    Public Function IsExpired(ByVal args() As Object) As Boolean Implements IExpirationContract.IsExpired
        ' args(0) must be the current turn and convertible with CLng; there is no catch, so a
        ' missing or non-numeric element throws to the caller.
        Dim currentTurn As Int64 = CLng(args(0))
        ' The test is strictly greater, so the last turn still in effect is turnGranted +
        ' numberTurns. Example: granted on turn 5 for 3 turns, it holds through turn 8 and is
        ' expired from turn 9.
        If currentTurn > _turnGranted + _numberTurns Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Expects values(0) as the turn granted and values(1) as the number of turns.
    ''' </summary>
    Public Sub initialize(ByVal values() As Object) Implements IExpirationContract.initialize
        Try
            _turnGranted = CLng(values(0))
            _numberTurns = CLng(values(1))
        Catch ex As Exception
            _turnGranted = 0
            _numberTurns = 1
        End Try

    End Sub


    Public ReadOnly Property ContractName As String Implements IExpirationContract.ContractName
        Get
            Return "Expires in x turns"
        End Get
    End Property
End Class


<Serializable()> Public Class StatusExpiringContract
    Implements IExpirationContract

    Private _requiredStatus As GroundUnitStatus_cgd


    Sub New()
    End Sub

    Public Overrides Function toString() As String
        Return "Status"
    End Function

    Public Property requiredStatus As GroundUnitStatus_cgd
        Get
            Return _requiredStatus
        End Get
        Set(ByVal value As GroundUnitStatus_cgd)
            _requiredStatus = value
        End Set
    End Property

    Public ReadOnly Property ExpirationContract() As ExpirationContractType Implements IExpirationContract.ExpirationContract
        Get
            Return ExpirationContractType.status_expire
        End Get
    End Property

    Public Sub initialize(ByVal values() As Object) Implements IExpirationContract.initialize
        ' values(0) must convert to Integer; there is no catch, so bad input throws to the caller.
        _requiredStatus = CType(CInt(values(0)), GroundUnitStatus_cgd)
    End Sub

    ''' <summary>
    ''' args(0) carries the unit's current status. The contract expires as soon as that status
    ''' differs from requiredStatus.
    ''' </summary>
    Public Function IsExpired(ByVal args() As Object) As Boolean Implements IExpirationContract.IsExpired
        Try
            If DirectCast(args(0), GroundUnitStatus_cgd) = _requiredStatus Then
                'trying to do the same thing
                Return False 'since if we don't change, the contract should not expire. Deleting old traits is another story
            Else
                Return True 'new trait obtained has a different status
            End If
        Catch ex As Exception
        End Try
    End Function


    Public ReadOnly Property ContractName As String Implements IExpirationContract.ContractName
        Get
            Return "Status"
        End Get
    End Property
End Class

<Serializable()> Public Class BattleExpiringContract
    Implements IExpirationContract

    Private _expiresafterLoss As Boolean

    Sub New()

    End Sub

    Public Overrides Function ToString() As String
        Return "Battle expiration"
    End Function


    Public Property expiresAfterLoss As Boolean
        Get
            Return _expiresafterLoss
        End Get
        Set(ByVal value As Boolean)
            _expiresafterLoss = value
        End Set
    End Property


    Public ReadOnly Property ContractName As String Implements IExpirationContract.ContractName
        Get
            Return "Battle win/loss"
        End Get
    End Property


    ''' <summary>
    ''' Represents the Battle win/loss expiration contract
    ''' </summary>
    Public ReadOnly Property ExpirationContract() As ExpirationContractType Implements IExpirationContract.ExpirationContract
        Get
            Return ExpirationContractType.battle_expire
        End Get
    End Property

    Public Sub initialize(ByVal values() As Object) Implements IExpirationContract.initialize
        ' values(0) sets expiresAfterLoss through CBool; there is no catch, so an unconvertible
        ' value throws.
        _expiresafterLoss = CBool(values(0))
    End Sub

    Public Function IsExpired(ByVal args() As Object) As Boolean Implements IExpirationContract.IsExpired
        'in this case, args is the chit it affects - if it's no longer involved in a battle (it won it), then it expires
        'different logic for loss (Battle.expiresAfterLoss as true) or win...
        Try
            Dim affectedChitMember As ChitMember = CType(args(0), ChitMember)


            ' A unit outside any battle, a battle still running, or a draw never ends the
            ' contract.
            If affectedChitMember.BattleInvolvedIn Is Nothing Then
                Return False
            End If
            Dim theBattle As Battle = affectedChitMember.BattleInvolvedIn

            If theBattle.BattleResult = BattleResult_cgd.NotFinished Then
                Return False
            End If

            If theBattle.BattleResult = BattleResult_cgd.Draw Then
                Return False
            End If

            ' Any faction other than the attacker is treated as the defender.
            If affectedChitMember.OwningFaction.FactionID = theBattle.AttackingFactionID Then
                'if it is the attacker
                If theBattle.BattleResult = BattleResult_cgd.AttackerMarginalVictory OrElse theBattle.BattleResult = BattleResult_cgd.AttackerVictory Then
                    'attacker won
                    If Me._expiresafterLoss Then
                        Return False
                    Else
                        Return True
                    End If
                Else
                    'it lost
                    If Me._expiresafterLoss Then
                        Return True
                    Else
                        Return False
                    End If

                End If
            Else
                'it is the defender

                If theBattle.BattleResult = BattleResult_cgd.DefenderMarginalVictory OrElse theBattle.BattleResult = BattleResult_cgd.DefenderVictory Then
                    'the defender won

                    If Me._expiresafterLoss Then
                        Return False
                    Else
                        Return True
                    End If

                Else
                    'attacker won
                    If Me._expiresafterLoss Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors are reported and the advantage is kept, for instance when args(0) is not a
            ' ChitMember.
            modUnexpectedExceptionHandler.HandleException("BattleExpiringContract.IsExpired", ex)
            Return False
        End Try
    End Function


End Class


<Serializable()> Public Class NoEffectGeneralEffect
    Implements IGeneralEffect
    ''' <summary>
    ''' just implements the interface but does nothing
    ''' </summary>
    Public Sub Activate(ByRef args() As Object) Implements IGeneralEffect.Activate

    End Sub


End Class
