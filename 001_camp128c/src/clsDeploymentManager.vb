Imports cmplib01

''' <summary>
''' AttemptDeploy stores the game, map and location in fields. The private helpers read those
''' fields, so they only work after AttemptDeploy has set them.
''' </summary>
Public Class cDeploymentManager

    Dim c_Module As String = "cDeploymentManager"
    Dim ptrCurrentGame As CampaignerGameData
    Dim ptrFMP As FMPLib01.FlexMapData
    Dim ptrLocation As Point
    Dim ptrDeploymentZone As DeploymentZone

    Public Function AttemptDeploy(ByRef game As CampaignerGameData, ByRef FMP As FMPLib01.FlexMapData, ByVal location As System.Drawing.Point) As Boolean
        ' This lookup runs before the Try, so anything it throws is not caught in this function.
        Dim F As Faction = game.Faction_g.Item(game.selectedPlayer.FactionKey)
        Dim bOOBDeployment As Boolean = False  'assume we're not picking an OOB unit
        Dim bOutOfPoints As Boolean = False ' assume we have enough points to deploy

        Try
            '*******************************************************************
            'the following method takes the current state of the deployment method
            'called from the invoking routine and performs the deploy as per the flow
            'chart.
            'returns TRUE if the unit is deployed or partially deployed
            'returns FALSE if the player cancels or deployment fails - but 
            'the player is free to try again
            '*******************************************************************
            'Save parameters to local module-level variables
            ptrCurrentGame = game
            ptrFMP = FMP
            ptrLocation = location
            Dim bg As BattlegroupChit
            Dim i As Int32
            Dim frmDeploy As frmDeployment
            Dim fk As String

            'first check that the deployment location is within a zone
            SetDeploymentZone(location)
            ' By this point SetDeploymentZone has either set ptrDeploymentZone or thrown. The
            ' throw skips the dialog and ends in the catch below, which returns False.
            bg = New BattlegroupChit
            bg.members = New ChitMembers
            ' The array holds one ID per faction, filled in the key enumeration order of the faction table.
            ' Only the faction at index 0 gets the blue icon; every other faction gets red.
            Dim factionIDs(game.Faction_g.HT.Count - 1) As Int16

            For Each fk In game.Faction_g.HT.Keys
                factionIDs(i) = game.Faction_g.Item(fk).FactionID
                i += 1
            Next fk
            If F.FactionID = factionIDs(0) Then  'The reserves faction
                bg.icon = My.Resources.blueforceBG
            Else
                bg.icon = My.Resources.redforceBG
            End If
            'allow the player to pick an OOB group
            frmDeploy = New frmDeployment
            frmDeploy.defaultBGIcon = bg.icon   'this is used to set the dialog icon
            frmDeploy.ShowDialog(ptrCurrentGame, ptrDeploymentZone, bg, ptrFMP.MoveTypeLookup) 'this dialog creates a new bg

            If frmDeploy.DeployCancelled Then 'the player changed their mind and pressed cancel
                frmDeploy.Dispose()
                Return False
            End If
            If frmDeploy.OOBGroupDeployed Then
                bg = frmDeploy.OOBDeploy 'this is the dialog's way of getting back at us
            End If
            frmDeploy.Dispose()

            'if we got here - it's okay to deploy the chit.  Add it to the game
            bg.Location = location
            bg.OwningPlayer = ptrCurrentGame.selectedPlayer
            bg.OwningFaction = F

            ' Order matters here. CurrentPV takes the value from before the recalculation, and
            ' only then is deployedpointvalue replaced by SuggestedPointValue.
            bg.CurrentPV = bg.deployedpointvalue
            bg.order = "Hold"
            bg.calculateProperties()
            bg.deployedpointvalue = bg.SuggestedPointValue()

            ' A value that exactly reaches a limit is allowed. For example, 30 deployed this turn
            ' plus a unit worth 20 against a maximum of 50 passes, but a unit worth 21 fails.
            If ptrDeploymentZone.PointsDeployedThisTurn + bg.deployedpointvalue > ptrDeploymentZone.MaxDeploymentPerTurn Then
                bOutOfPoints = True
            End If
            If ptrDeploymentZone.MaxTotalDeploy < bg.deployedpointvalue Then
                bOutOfPoints = True
            End If
            If ptrCurrentGame.selectedFaction.FactionFreePoints < bg.deployedpointvalue Then
                bOutOfPoints = True
            End If

            'here are the conditions under which completely disallow deployment:
            'bOutOfPoints = True - not enough points or not parts available to deploy this unit 
            'ptrDeploymentZone.Active = False - not an active zone that can have a unit deployed in it

            If ptrDeploymentZone.Active = False Then  'this overrules any and all calls to deploy
                Return False
            End If
            If bOutOfPoints = True Then
                MessageBox.Show("You must have " & bg.deployedpointvalue & " points remaining in this deployment zone, and in your faction to deploy this unit.", "Not enough points.", MessageBoxButtons.OK)
                'here we return the group to the zone
                ReturnOOBGroups(bg)

                Return False
            End If


            ' The terrain check runs only after the points checks pass. A failure here also puts
            ' OOB groups back.
            If Not OKToDeploy(location, bg) Then
                ReturnOOBGroups(bg)
                Return False
            End If

            bg.calculateProperties()
            ' The deductions below use the deployedpointvalue set here. It is taken after this
            ' second calculateProperties, not the value checked above.
            SetPointValuesForDeployed(bg)

            ptrCurrentGame.Chits.add(bg)

            'reduce the points for deployment zone and faction by the value of the bg
            'changed to get rid of points ledger for chits
            ptrDeploymentZone.PointsDeployedThisTurn += bg.deployedpointvalue
            ' MaxTotalDeploy is reduced on each deployment, so it acts as the zone's remaining
            ' total. SetDeploymentZone skips a zone once it reaches 0.
            ptrDeploymentZone.MaxTotalDeploy -= bg.deployedpointvalue
            ptrCurrentGame.selectedFaction.FactionTotalDeployedPoints += bg.deployedpointvalue
            ptrCurrentGame.selectedFaction.FactionDeployedPoints += bg.deployedpointvalue

            If bOOBDeployment Then
                ptrCurrentGame.selectedFaction.OrderOfBattle.remove(bg)
            End If

            bg.Status = GroundUnitStatus_cgd.OK
            Return True

        Catch exOutOfDeploymentZone As OutOfDeploymentZoneException
            'e.g. not in a zone or a zone that is active or not belonging to the player's faction
            'or a zone that isn't allowing deployment this turn
            Return False

        Catch ex As Exception
            ' After HandleException the function ends with no Return, so it gives the default
            ' value False.
            HandleException(c_Module, ex)
        End Try
    End Function

    ''' <summary>
    ''' If the group itself is an OOB unit it goes back whole. Otherwise its member battlegroups are
    ''' walked: OOB ones are added and the rest are searched recursively. Members that are not
    ''' battlegroups are ignored.
    ''' </summary>
    Private Sub ReturnOOBGroups(ByRef bg As BattlegroupChit)
        Try
            Dim chit As ChitMember
            If bg.OOBUnit Then
                ptrCurrentGame.selectedFaction.OrderOfBattle.add(bg)
            Else
                For Each chit In bg.members
                    If chit.UnitType = GroundChitClass_cgd.battlegroup Then
                        If chit.OOBUnit Then
                            ptrCurrentGame.selectedFaction.OrderOfBattle.add(chit)
                        Else
                            ReturnOOBGroups(chit)
                        End If
                    End If
                Next chit
            End If

        Catch ex As Exception
            HandleException(c_Module, ex)

        End Try
    End Sub
    ''' <summary>
    ''' Only direct member battlegroups get deployedpointvalue copied from their CurrentPV; deeper
    ''' levels are not visited. The group itself then gets SuggestedPointValue for both values.
    ''' </summary>
    Private Sub SetPointValuesForDeployed(ByRef bg As BattlegroupChit)
        Try
            Dim chit As ChitMember
            For Each chit In bg.members
                If chit.UnitType = GroundChitClass_cgd.battlegroup Then
                    CType(chit, BattlegroupChit).deployedpointvalue = CType(chit, BattlegroupChit).CurrentPV
                End If
            Next chit
            bg.CurrentPV = bg.SuggestedPointValue
            bg.deployedpointvalue = bg.SuggestedPointValue

        Catch ex As Exception
            HandleException(c_Module, ex)

        End Try
    End Sub
    Public Function AttemptObjectiveDeployment(ByRef game As CampaignerGameData, ByRef FMP As FMPLib01.FlexMapData, ByRef inst As InstallationChit) As Boolean

    End Function

    'the following are helper methods that aide in determining if deployment is possible

    Private Function OKToDeploy(ByVal location As System.Drawing.Point, ByRef bg As BattlegroupChit) As Boolean
        Dim bOK As Boolean
        Dim tType As String
        Dim fromTerrainType As String
        Try
            'otherwise we need to check movement compatibility
            bOK = (ptrFMP.MovementAllowed(location, bg.movementClassID))
            If Not bOK Then
                ptrFMP.TerrainInfoAtCoord(location, fromTerrainType, tType)
                MessageBox.Show(bg.Name.ToUpper & " can't be deployed in '" & fromTerrainType & "'.")
            End If
            Return bOK
        Catch ex As Exception
            ' Any error in the terrain check counts as not allowed, and no message is shown.
            Return False
        End Try

    End Function
    Private Sub SetDeploymentZone(ByVal location As System.Drawing.Point)
        Dim F As Faction = ptrCurrentGame.Faction_g.Item(ptrCurrentGame.selectedPlayer.FactionKey)
        Dim key As String
        Dim DZ As DeploymentZone
        Dim reg As Region

        ' Zones are tried in key order and the first match wins where zones overlap. A zone
        ' qualifies only if it is active, not captured, owned by the player's faction, and still
        ' has room both this turn and in total.
        For Each key In ptrCurrentGame.DeploymentZones_g.HT.Keys
            reg = New Region
            DZ = ptrCurrentGame.DeploymentZones_g.Item(key)
            If DZ.Active = True AndAlso _
            DZ.Captured = False AndAlso _
            DZ.FactionID = F.FactionID AndAlso _
            (DZ.MaxDeploymentPerTurn - DZ.PointsDeployedThisTurn) > 0 And DZ.MaxTotalDeploy > 0 Then
                'this is a deployment zone that could have the unit deployed in
                'next logic see if the location is inside the zone
                reg.Intersect(DZ.BoundaryGraphicsPath)
                If reg.IsVisible(location.X, location.Y) Then 'we found it!
                    reg.Dispose()
                    ptrDeploymentZone = DZ
                    Exit Sub
                End If
            End If
            reg.Dispose()
        Next key
        ' Reached only when no qualifying zone contains the point.
        Throw New OutOfDeploymentZoneException()

    End Sub


End Class
''' <summary>
''' AttemptDeploy catches this exception and returns False without a message.
''' </summary>
Public Class OutOfDeploymentZoneException
    Inherits System.Exception

    Public Overloads Function Message() As String
        Return "The selected point is not within the bounds of any deployment zone."
    End Function
End Class
Public Class InvalidMovementClassException
    Inherits System.Exception

    Public Overloads Function Message() As String
        Return "The unit is not able to be deployed to the terrain at that coordinate."
    End Function
End Class
