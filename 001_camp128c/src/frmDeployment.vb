' A modal dialog for deploying a battlegroup into a deployment zone. The cgGroups control does the
' editing, and read-only properties report the outcome. Callers must use the overloaded
' ShowDialog, which gives game, zone, base group and move-type names to cgGroups before showing
' the form. Deploy closes the form only when cgGroups is valid, while Cancel first returns
' order-of-battle groups to the faction. When cgGroups raises DeployOOBAsBG, the form makes that
' order-of-battle group the base group and deploys it at once.
Option Strict On
Option Explicit On

Public Class frmDeployment
    ''' <summary>
    ''' This starts True, so any close other than a valid Deploy reads as cancelled.
    ''' </summary>
    Private _deployCancelled As Boolean = True
    Private ptrBaseBG As cmplib01.BattlegroupChit
    Private ptrGame As cmplib01.CampaignerGameData
    Private ptrdepZone As cmplib01.DeploymentZone
    Private _OOBDeploy As cmplib01.BattlegroupChit
    Private _OOBGroupDeployed As Boolean


    ''' <summary>
    ''' cgGroups is configured before MyBase.ShowDialog because that call blocks until the form
    ''' closes. Callers read DeployCancelled, OOBDeploy and OOBGroupDeployed afterwards.
    ''' </summary>
    Public Sub ShowDialog(ByRef game As cmplib01.CampaignerGameData, _
     ByRef depZone As cmplib01.DeploymentZone, _
     ByRef BG As cmplib01.BattlegroupChit, _
     ByVal moveTypes() As String)

        ptrBaseBG = BG
        ptrGame = game
        ptrdepZone = depZone
        Me.cgGroups.forceOOB = game.ForceOOB
        Me.cgGroups.moveTypeNames = moveTypes
        Me.cgGroups.Game = ptrGame
        Me.cgGroups.BaseBattleGroup = ptrBaseBG
        Me.cgGroups.DeploymentZone = ptrdepZone
        MyBase.ShowDialog()
    End Sub

    Public ReadOnly Property OOBDeploy() As cmplib01.BattlegroupChit
        Get
            Return _OOBDeploy
        End Get
    End Property
    Public ReadOnly Property OOBGroupDeployed() As Boolean
        Get
            Return _OOBGroupDeployed
        End Get
    End Property

    Public Property defaultBGIcon() As System.Drawing.Bitmap
        Get
            Return Me.cgGroups.defaultBGIcon
        End Get
        Set(ByVal value As System.Drawing.Bitmap)
            Me.cgGroups.defaultBGIcon = value
        End Set
    End Property

    Public ReadOnly Property DeployCancelled() As Boolean
        Get
            Return Me._deployCancelled
        End Get
    End Property

    Private Sub btnDeploy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeploy.Click

        ' On an invalid state the dialog stays open so the user can correct it.
        If Me.cgGroups.IsValid = False Then
            'cancel flag and exit
            _deployCancelled = True
            Exit Sub
        End If
        Me._deployCancelled = False
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        _deployCancelled = True
        RestoreOOBGroups()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Base-group members that are battlegroups flagged OOBGroup are added back to the selected
    ''' faction's order of battle. Exceptions are swallowed, so Cancel still closes.
    ''' </summary>
    Private Sub RestoreOOBGroups()
        Dim ch As cmplib01.ChitMember
        Try
            For Each ch In Me.ptrBaseBG.members
                If ch.UnitType = cmplib01.GroundChitClass_cgd.Battlegroup Then
                    If CType(ch, cmplib01.BattlegroupChit).OOBGroup = True Then
                        ptrGame.selectedFaction.OrderOfBattle.add(ch)
                    End If
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The OOB group replaces the base group in both cgGroups and this form. It is then removed
    ''' from the faction's order of battle, given its suggested point value and flagged as an OOB
    ''' group and unit.
    ''' </summary>
    Private Sub cgGroups_DeployOOBAsBG(ByRef OOB As cmplib01.BattlegroupChit) Handles cgGroups.DeployOOBAsBG
        Try
            Me._OOBDeploy = OOB
            Me.cgGroups.BaseBattleGroup = OOB
            Me.ptrBaseBG = OOB
            ptrGame.selectedFaction.OrderOfBattle.remove(OOB)
            ptrBaseBG.deployedpointvalue = ptrBaseBG.SuggestedPointValue
            Me._OOBGroupDeployed = True
            Me.ptrBaseBG.OOBGroup = True
            CType(Me.ptrBaseBG, cmplib01.ChitMember).OOBUnit = True
            ' This triggers Deploy as if clicked; it closes only if cgGroups is valid.
            Me.btnDeploy_Click(Nothing, Nothing)
        Catch ex As Exception
            ' Errors are reported under the name "modCampaignerCommon" rather than this form's.
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try

    End Sub
End Class
