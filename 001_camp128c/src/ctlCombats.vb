' A user control that lists the game's battles and, for the one chosen, shows the chits fighting
' in it, the selected player's battlegroups that can reinforce it, and the chit rules that can be
' spent on it, over a small map cut out around the battle. Choosing a battle in lstCombats drives
' a refresh. The involved-chit tree refills chitsAvailable, reinforcement candidates are appended
' to it, and the overview map draws icons from it. Checking a reinforcement node moves a
' battlegroup into or out of the battle's InvolvedChits. Checking a rule node assigns the rule to
' the attacker's or defender's list, charging or refunding resources held at the faction's
' installations. Game and FMVMap must be set before a battle is chosen.
Imports cmplib01
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports FMPLib01


Public Class ctlCombats
    ''' <summary>
    ''' The battle chosen in lstCombats, read by nearly every method here; where BattleLocation is
    ''' needed it is sometimes reached through a cast to Battle.
    ''' </summary>
    Dim ptrSelectedBattle As Battle_2
    Dim ptrCurrentGame As CampaignerGameData
    Dim ptrFMVMap As FlexMapData
    Dim ptrMapBMP As Bitmap
    ''' <summary>
    ''' When set, the next DeselectRule skips the resource refund and clears the flag again, so it
    ''' suppresses exactly one refund.
    ''' </summary>
    Dim ignoreReduction As Boolean = False
    ''' <summary>
    ''' Chits the overview map draws: the engaged chits plus reinforcement candidates. It is cleared
    ''' only in ShowChitsInDirectCombat, so ShowAvailableReinforcementChits must run after it, or
    ''' entries would pile up.
    ''' </summary>
    Dim chitsAvailable As ChitMembers = New ChitMembers
    ''' <summary>
    ''' Set while SelectRule runs, so that unchecking a node from code does not re-enter
    ''' tvwAssignedRules_AfterCheck and run DeselectRule, which would refund resources that were
    ''' never taken.
    ''' </summary>
    Dim ResPopulating As Boolean = False
    ''' <summary>
    ''' Empties the lists, trees and map image, but keeps the stored game, map and battle references
    ''' and leaves chitsAvailable as it is.
    ''' </summary>
    Public Sub ClearData()
        lstCombats.Items.Clear()
        tvwInvolvedChits.Nodes.Clear()
        tvwReinforcements.Nodes.Clear()
        tvwAssignedRules.Nodes.Clear()
        picSmallBattleMap.Image = Nothing
    End Sub
    Private Sub lstCombats_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCombats.SelectedIndexChanged

        ' This check sits outside the Try, so Game must already be set when the selection changes.
        If ptrCurrentGame.selectedPlayer Is Nothing Then Exit Sub

        Try
            ' SelectedItem goes straight into a Battle_2 field; ListCombats fills the list only
            ' with Battle_2 objects.
            ptrSelectedBattle = lstCombats.SelectedItem
            ' Order matters: this clears and refills chitsAvailable before CreateOverviewMap reads
            ' it. Reinforcement candidates join it only in the last call, so this first draw shows
            ' just the engaged chits, with the arrows drawn over it afterwards.
            ShowChitsInDirectCombat()
            ShowAvailableRules()
            CreateOverviewMap()
            ShowAvailableReinforcementChits()
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the involved-chit tree from the battle's InvolvedChits. Each chit is marked
    ''' Engaged, given a label, coloured green when its faction is the selected faction and red
    ''' otherwise, and recorded in chitsAvailable for the map.
    ''' </summary>
    Private Sub ShowChitsInDirectCombat()
        Dim memStr As String
        If ptrSelectedBattle Is Nothing Or ptrCurrentGame.selectedPlayer Is Nothing Then Exit Sub

        tvwInvolvedChits.Nodes.Clear()
        chitsAvailable.Clear()
        For Each mem As ChitMember In ptrSelectedBattle.InvolvedChits
            Dim chNode As New TreeNode

            ' Every chit in the battle is set to Engaged simply by being displayed, before any
            ' other test.
            mem.Status = GroundUnitStatus_cgd.Engaged

            If mem.currentBattlePosture <> BattlePosture_cgd.Attacking Or mem.currentBattlePosture <> BattlePosture_cgd.Defending Then

                If mem.UnitType = GroundChitClass_cgd.Battlegroup Then
                    ' A battlegroup shows its CurrentPV in brackets; for example, a battlegroup
                    ' named Alpha with CurrentPV 12 appears as "Alpha [12]".
                    memStr = " [" & CType(mem, BattlegroupChit).CurrentPV & "]"
                Else
                    memStr = ""
                End If
                chNode.Text = mem.Name & memStr

                If mem.OwningFaction.Equals(ptrCurrentGame.selectedFaction) Then
                    chNode.ForeColor = Color.DarkGreen
                Else
                    chNode.ForeColor = Color.DarkRed
                End If

                tvwInvolvedChits.Nodes.Add(chNode)

                chitsAvailable.add(mem)


                ' Picks the icon from the tree's image list: 0 for objectives, 1 for battlegroups,
                ' 2 for leaders and SSUs; other types keep the default image.
                Select Case mem.UnitType
                    Case GroundChitClass_cgd.Objective
                        chNode.ImageIndex = 0
                    Case GroundChitClass_cgd.Battlegroup
                        chNode.ImageIndex = 1
                    Case GroundChitClass_cgd.Leader, GroundChitClass_cgd.SSU
                        chNode.ImageIndex = 2
                End Select
            End If
        Next

    End Sub
    ''' <summary>
    ''' Lists the selected player's battlegroups that could join, or already are joining, this
    ''' battle. A free unit (OK or Scouting) inside reinforcement range gets an unchecked node and a
    ''' white-smoke arrow. A unit already Reinforcing this battle gets a checked node and a blue
    ''' arrow. Each node's Tag holds its battlegroup for AssignReinforcements, and both kinds are
    ''' appended to chitsAvailable.
    ''' </summary>
    Private Sub ShowAvailableReinforcementChits()
        If ptrSelectedBattle Is Nothing Or ptrCurrentGame.selectedPlayer Is Nothing Then Exit Sub

        If tvwReinforcements.Nodes.Count > 0 Then tvwReinforcements.Nodes.Clear()

        For Each mem As ChitMember In ptrCurrentGame.Chits
            If mem.UnitType = GroundChitClass_cgd.Battlegroup Then
                ' The implicit conversion relies on chits of type Battlegroup being
                ' BattlegroupChit instances.
                Dim bg As BattlegroupChit = mem

                If bg.OwningPlayer.Equals(ptrCurrentGame.selectedPlayer) Then
                    If bg.Status = GroundUnitStatus_cgd.OK OrElse bg.Status = GroundUnitStatus_cgd.Scouting Then

                        If WithinReinforcementRange(bg.Location, CType(ptrSelectedBattle, Battle).BattleLocation, bg) Then
                            Dim chNode As New TreeNode(bg.Name)
                            DrawReinforcementArrow(bg.Location)
                            chitsAvailable.add(mem)
                            chNode.Tag = bg
                            tvwReinforcements.Nodes.Add(chNode)
                        End If

                    ElseIf bg.Status = GroundUnitStatus_cgd.Reinforcing Then
                        If bg.battleInvolvedIn.Equals(ptrSelectedBattle) Then
                            Dim chNode As New TreeNode(bg.Name)
                            chNode.Tag = bg
                            ' Checked is set before the node joins the tree, so no AfterCheck
                            ' fires and AssignReinforcements does not run for it.
                            chNode.Checked = True

                            chitsAvailable.add(mem)

                            DrawReinforcementArrow(bg.Location, True)
                            tvwReinforcements.Nodes.Add(chNode)
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Draws straight onto the map box. The reinforcer's map position is moved into box coordinates
    ''' around the battle. A 6-pixel black arrow is drawn first and a 4-pixel coloured arrow on top,
    ''' so the colour shows with a black edge: blue for a unit that is reinforcing, white-smoke for
    ''' a candidate. A drawing made through CreateGraphics is not kept, and the box's Paint redraws
    ''' only the map and icons.
    ''' </summary>
    Private Sub DrawReinforcementArrow(ByVal reinforcerlocation As Point, Optional ByVal IsReinforcing As Boolean = False)
        Dim gr As Graphics = picSmallBattleMap.CreateGraphics
        Dim chPt As Point

        Dim chPen As Pen
        Dim halfPictureBoxHeight As Single = picSmallBattleMap.Width / 2
        ' For a 96-pixel-wide box the offset is 48, so a unit at (130, 80) with the battle at
        ' (100, 100) lands at (78, 28); the arrow then runs from there to the fixed point (48,
        ' 48).
        chPt = New Point(CType(CType(reinforcerlocation.X - CType(ptrSelectedBattle, Battle).BattleLocation.X + halfPictureBoxHeight, Single), Integer), CType(CType(reinforcerlocation.Y - CType(ptrSelectedBattle, Battle).BattleLocation.Y + halfPictureBoxHeight, Single), Integer))

        chPen = New Pen(Color.Black)
        chPen.EndCap = LineCap.ArrowAnchor
        chPen.StartCap = LineCap.RoundAnchor
        chPen.Width = 6
        gr.DrawLine(chPen, chPt.X, chPt.Y, 48, 48)


        If IsReinforcing Then
            chPen.Color = Color.DodgerBlue
        Else
            chPen.Color = Color.WhiteSmoke
        End If

        chPen.Width = 4
        gr.DrawLine(chPen, chPt.X, chPt.Y, 48, 48)

        chPen.Dispose()
        gr.Dispose()


    End Sub
    ''' <summary>
    ''' True when the straight-line distance is at most half of effectiveReinforcement in miles,
    ''' converted to pixels. XYDistance takes both X values before both Y values. VB's / is
    ''' floating-point, so effectiveReinforcement 5 with PixelsPerOneMile 8 gives a limit of 2.5 * 8
    ''' = 20 pixels.
    ''' </summary>
    Private Function WithinReinforcementRange(ByVal location As Point, ByVal target As Point, ByVal unit As BattlegroupChit) As Boolean
        If modCampaignRunnerCommon.XYDistance(location.X, target.X, location.Y, target.Y) <= unit.effectiveReinforcement / 2 * ptrFMVMap.PixelsPerOneMile Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Copies a window of MapBMP the size of the box, centred on the battle location, into the box.
    ''' It then draws a 16-pixel icon for each battlegroup or objective in chitsAvailable at its
    ''' position relative to the battle, and frames chits of other factions with two red squares.
    ''' With no battle selected the box is cleared to black.
    ''' </summary>
    Private Sub CreateOverviewMap()
        Dim offsets As New Point
        Dim ORIGIN As Point
        ' Without a map bitmap nothing is drawn at all, not even the black clear.
        If ptrMapBMP Is Nothing Then Exit Sub

        Dim gr As Graphics = picSmallBattleMap.CreateGraphics
        ' ORIGIN is the box centre moved 8 pixels left and up, half an icon, so a chit standing on
        ' the battle location has its icon centred; a 96 by 96 box gives (40, 40).
        ORIGIN = New Point(CType((picSmallBattleMap.Width / 2) - 8, Integer), CType((picSmallBattleMap.Height / 2) - 8, Integer))
        Try
            If ptrSelectedBattle Is Nothing Then
                gr.Clear(Color.Black)
                Exit Sub

            End If

            ' Both rectangles are the box's size, so the map is copied at 1:1. For a battle at
            ' (500, 300) and a 96 by 96 box, the source is (452, 252, 96, 96).
            gr.DrawImage(ptrMapBMP, New RectangleF(0, 0, picSmallBattleMap.Width, picSmallBattleMap.Height), New RectangleF(ptrSelectedBattle.BattleLocation.X - (picSmallBattleMap.Width / 2), ptrSelectedBattle.BattleLocation.Y - (picSmallBattleMap.Height / 2), picSmallBattleMap.Width, picSmallBattleMap.Height), GraphicsUnit.Pixel)

            For Each chit As ChitMember In chitsAvailable
                ' A chit at (510, 290) with the battle at (500, 300) and ORIGIN (40, 40) is drawn
                ' at (50, 30).
                offsets.X = chit.Location.X - ptrSelectedBattle.BattleLocation.X + ORIGIN.X
                offsets.Y = chit.Location.Y - ptrSelectedBattle.BattleLocation.Y + ORIGIN.Y

                If chit.UnitType = GroundChitClass_cgd.Battlegroup Then
                    gr.DrawImage(chit.icon, offsets.X, offsets.Y, 16, 16)
                ElseIf chit.UnitType = GroundChitClass_cgd.Objective Then
                    Dim inch As InstallationChit = chit
                    ' Objectives are shown with their installation's "Owner" icon instead of a
                    ' chit icon; other unit types get no icon but can still be framed below.
                    gr.DrawImage(inch.ptrInstallation.Icon("Owner"), offsets.X, offsets.Y, 16, 16)
                End If

                ' Game returns ptrCurrentGame, so this is the same selected faction tested
                ' elsewhere. The frames are 17 and 19 pixels square, starting one and two pixels
                ' up and left of the icon, so they surround its 16 pixels.
                If Not chit.OwningFaction.Equals(Game.selectedFaction) Then
                    Dim image As Rectangle = New Rectangle(CType(chit.Location.X - CType(ptrSelectedBattle, Battle).BattleLocation.X + ORIGIN.X - 1, Integer), CType(chit.Location.Y - CType(ptrSelectedBattle, Battle).BattleLocation.Y + ORIGIN.Y - 1, Integer), 17, 17)
                    gr.DrawRectangle(System.Drawing.Pens.Red, image)

                    Dim image2 As Rectangle = New Rectangle(CType(chit.Location.X - CType(ptrSelectedBattle, Battle).BattleLocation.X + ORIGIN.X - 2, Integer), CType(chit.Location.Y - CType(ptrSelectedBattle, Battle).BattleLocation.Y + ORIGIN.Y - 2, Integer), 19, 19)
                    gr.DrawRectangle(System.Drawing.Pens.DarkRed, image2)
                End If
            Next

        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
        ' This sits after the Try, so it also runs when an exception has been caught.
        gr.Dispose()
    End Sub

    ''' <summary>
    ''' Walks every reinforcement node and matches its battlegroup to the check box. Select and
    ''' Deselect are gated on the unit's posture, so units already matched are left alone, which
    ''' lets both AfterCheck and AfterSelect call this.
    ''' </summary>
    Private Sub AssignReinforcements()
        Try
            For Each nodeRef As TreeNode In tvwReinforcements.Nodes
                Dim bg As BattlegroupChit = nodeRef.Tag
                If nodeRef.Checked Then
                    SelectReinforcement(bg)
                Else
                    DeselectReinforcement(bg)
                End If
            Next
        Catch ex As Exception
            HandleException("ctlCombats.AssignReinforcements", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Commits only a unit in Hold posture. It takes Attacking or Defending to match the viewer's
    ''' side of this battle, is tied to the battle, is marked Reinforcing, is added to
    ''' InvolvedChits, and has its arrow repainted blue. The two branches differ only in the posture
    ''' they set.
    ''' </summary>
    Private Sub SelectReinforcement(ByRef unit As BattlegroupChit)
        If unit.currentBattlePosture = BattlePosture_cgd.Hold Then
            If ActivePlayerPOV() = PlayerPOV_cgd.Attacking Then
                unit.currentBattlePosture = BattlePosture_cgd.Attacking
                unit.battleInvolvedIn = ptrSelectedBattle
                unit.Status = GroundUnitStatus_cgd.Reinforcing
                ptrSelectedBattle.InvolvedChits.add(unit)


                DrawReinforcementArrow(unit.Location, True)
            Else
                unit.currentBattlePosture = BattlePosture_cgd.Defending
                unit.battleInvolvedIn = ptrSelectedBattle
                unit.Status = GroundUnitStatus_cgd.Reinforcing
                ptrSelectedBattle.InvolvedChits.add(unit)

                DrawReinforcementArrow(unit.Location, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Undoes a commitment for any unit not in Hold: posture back to Hold, status OK, removed from
    ''' InvolvedChits, and arrow redrawn white-smoke. battleInvolvedIn is left set to this battle;
    ''' ShowAvailableReinforcementChits checks Status before it looks at that field.
    ''' </summary>
    Private Sub DeselectReinforcement(ByRef unit As BattlegroupChit)
        If unit.currentBattlePosture <> BattlePosture_cgd.Hold Then
            unit.currentBattlePosture = BattlePosture_cgd.Hold
            unit.battleInvolvedIn = ptrSelectedBattle
            unit.Status = GroundUnitStatus_cgd.OK
            ptrSelectedBattle.InvolvedChits.remove(unit)
            DrawReinforcementArrow(unit.Location, False)
        End If
    End Sub
    ''' <summary>
    ''' Commits a checked rule. A resource-consuming rule has its costs charged first; if any cost
    ''' cannot be met, the user is told and the node is unchecked. Otherwise the rule's uses are set
    ''' to zero and the rule is added to the viewer's side of the battle. ResPopulating surrounds
    ''' all of this.
    ''' </summary>
    Private Sub SelectRule(ByVal chRule As ChitRuleTreeNode)
        Dim chit As ChitMember = chRule.Chit

        ResPopulating = True

        Try
            If TypeOf chRule.Ru.ptrRule Is ResourceConsumingRuleType Then
                If Not ResourceConsumption(chRule) Then
                    MessageBox.Show("Not enough resources are available to use this rule.", "Insufficient Resources", MessageBoxButtons.OK)
                    ' Unchecking raises AfterCheck again; because ResPopulating is still True the
                    ' handler ignores it, so DeselectRule does not refund resources that were
                    ' never taken.
                    chRule.Checked = False
                    ResPopulating = False
                    Exit Sub
                End If
            End If

            ' Passing True sets usesRemaining to 0, so on the next ShowAvailableRules the rule is
            ' listed only through its battleAssignedTo and appears already checked.
            DecrementIncrementRuleForUse(chit, chRule.Ru, True)
            AssignRuleToBattle(chRule)

        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try

        ResPopulating = False
    End Sub
    ''' <summary>
    ''' Undoes SelectRule: usesRemaining goes back to 1, the rule leaves the side's list and its
    ''' battleAssignedTo is cleared, and a resource-consuming rule's costs are refunded unless
    ''' ignoreReduction is set. That flag is used up here.
    ''' </summary>
    Private Sub DeselectRule(ByVal chRule As ChitRuleTreeNode)
        Try
            DecrementIncrementRuleForUse(chRule.Chit, chRule.Ru, False)
            DeassignRuleToBattle(chRule)
            If Not ignoreReduction Then
                If TypeOf chRule.Ru.ptrRule Is ResourceConsumingRuleType Then ReturnResources(chRule)
            Else
                ignoreReduction = False
            End If
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Searches gc's chitRules for an entry with the same ptrRule as ru; on a match,
    ''' ru.usesRemaining becomes 0 when resetToZero is True and 1 otherwise. Uses are set rather
    ''' than counted, so a rule holds one use at most. With no match, ru is left unchanged.
    ''' </summary>
    Private Sub DecrementIncrementRuleForUse(ByRef gc As ChitMember, ByRef ru As Rule, ByVal resetToZero As Boolean)
        Try
            For Each gcru As Rule In gc.chitRules
                If gcru.ptrRule.Equals(ru.ptrRule) Then
                    If resetToZero Then
                        ru.usesRemaining = 0
                    Else
                        ru.usesRemaining = 1
                    End If
                End If
            Next
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' The side is decided by ActivePlayerPOV at the moment of the call, so it must match the side
    ''' used when the rule was assigned.
    ''' </summary>
    Private Sub DeassignRuleToBattle(ByVal chrule As ChitRuleTreeNode)
        If ActivePlayerPOV() = PlayerPOV_cgd.Attacking Then
            ptrSelectedBattle.AttackerAssignedRules.remove(chrule.Ru)
            chrule.Ru.battleAssignedTo = Nothing
        Else

            ptrSelectedBattle.DefenderAssignedRules.remove(chrule.Ru)
            chrule.Ru.battleAssignedTo = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Mirror of DeassignRuleToBattle: adds to the attacker's or defender's list and points
    ''' battleAssignedTo at this battle.
    ''' </summary>
    Private Sub AssignRuleToBattle(ByVal chrule As ChitRuleTreeNode)
        If ActivePlayerPOV() = PlayerPOV_cgd.Attacking Then
            ptrSelectedBattle.AttackerAssignedRules.add(chrule.Ru)
            chrule.Ru.battleAssignedTo = ptrSelectedBattle
        Else

            ptrSelectedBattle.DefenderAssignedRules.add(chrule.Ru)
            chrule.Ru.battleAssignedTo = ptrSelectedBattle
        End If
    End Sub

    ''' <summary>
    ''' Works in two passes. Nothing is deducted until every cost has passed ResourceAvailable, so a
    ''' rule that fails takes no resources. Each cost is checked against the full stock separately.
    ''' </summary>
    Private Function ResourceConsumption(ByVal chrule As ChitRuleTreeNode) As Boolean
        Dim rule As ResourceConsumingRuleType = chrule.Ru.ptrRule

        For Each res As ResourceCost In rule.Costs
            If Not (ResourceAvailable(res.ResourceTypeID, res.ResourceCost)) Then
                Return False
            End If
        Next
        For Each res As ResourceCost In rule.Costs
            ReduceResource(res.ResourceTypeID, res.ResourceCost)
        Next
        Return True
    End Function
    ''' <summary>
    ''' Adds up localAmount over pools of type resID in installations the selected faction owns, and
    ''' returns True as soon as the running total reaches amount. For example, needing 5 with pools
    ''' of 2 and 4 succeeds at the second pool, with a total of 6. The test runs only after a
    ''' matching pool is added, so with no matching pool even an amount of 0 returns False.
    ''' </summary>
    Private Function ResourceAvailable(ByVal resID As Integer, ByVal amount As Integer) As Boolean
        Dim totalAmount As Integer
        Try
            For Each chit As ChitMember In ptrCurrentGame.Chits
                If chit.OwningFaction.Equals(ptrCurrentGame.selectedFaction) Then
                    If chit.UnitType = GroundChitClass_cgd.Objective Then
                        Dim inst As InstallationChit = chit
                        For Each res As ResourcePoolItem In inst.Resources
                            If res.resourceTypeptr.ResourceTypeID = resID Then
                                totalAmount += res.localAmount
                                If totalAmount >= amount Then
                                    Return True
                                End If
                            End If
                        Next
                    End If
                End If
            Next

        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
        Return False
    End Function
    Private Sub ReduceResource(ByVal resID As Integer, ByVal amount As Integer)
        Dim breakLoop As Boolean
        Dim actualAmount As Integer
        Try
            ' Resources are taken one unit per matching pool per pass, cycling over the selected
            ' faction's installations until amount units are gone. For example, amount 3 with pools
            ' of 5 and 1 takes one from each on the first pass and one more from the first pool on
            ' the second. The loop only ends when exactly amount units are taken, so amount must be
            ' at least 1 and the total must already be known to cover it.
            Do Until breakLoop
                For Each chit As ChitMember In ptrCurrentGame.Chits
                    If chit.OwningFaction.Equals(ptrCurrentGame.selectedFaction) AndAlso chit.UnitType = GroundChitClass_cgd.Objective Then
                        Dim inst As InstallationChit = chit
                        For Each res As ResourcePoolItem In inst.Resources
                            If res.resourceTypeptr.ResourceTypeID = resID Then
                                ' Empty pools give nothing, but the check below still runs for
                                ' them, so the loop stops as soon as the count is reached
                                ' mid-pass.
                                If res.localAmount > 0 Then
                                    actualAmount += 1
                                    res.localAmount -= 1
                                End If
                                If actualAmount = amount Then
                                    breakLoop = True
                                    Exit Do
                                End If
                            End If
                        Next
                    End If
                Next
            Loop
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Refunds each listed cost through IncreaseResource, in the order the costs are listed.
    ''' </summary>
    Private Sub ReturnResources(ByVal chRule As ChitRuleTreeNode)
        Dim rule As ResourceConsumingRuleType = chRule.Ru.ptrRule

        Try
            For Each res As ResourceCost In rule.Costs
                IncreaseResource(res.ResourceTypeID, res.ResourceCost)
            Next
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    Private Sub IncreaseResource(ByVal resID As Integer, ByVal amount As Integer)
        Dim breakLoop As Boolean
        Dim actualAmount As Integer = amount
        Try
            ' Units are refunded one per pass into each matching pool of the selected faction still
            ' below its maxAmount, until amount units are placed or a pass finds no headroom, so
            ' amount must be at least 1.
            Dim placedThisPass As Boolean
            Do Until breakLoop
                placedThisPass = False
                For Each chit As ChitMember In ptrCurrentGame.Chits
                    If chit.OwningFaction.Equals(ptrCurrentGame.selectedFaction) AndAlso chit.UnitType = GroundChitClass_cgd.Objective Then
                        Dim inst As InstallationChit = chit
                        For Each res As ResourcePoolItem In inst.Resources
                            If res.resourceTypeptr.ResourceTypeID = resID Then
                                If res.localAmount < res.maxAmount Then
                                    actualAmount -= 1
                                    res.localAmount += 1
                                    placedThisPass = True
                                    If actualAmount = 0 Then
                                        breakLoop = True
                                        Exit Do
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
                ' A full pass that finds no headroom ends the loop. Refunding 3 into a single pool
                ' at 9 of a maximum of 10 places one unit; the next pass places none, and the
                ' other two are not put anywhere.
                breakLoop = Not placedThisPass
            Loop
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Any check change reconciles all the nodes, not just the one that changed.
    ''' </summary>
    Private Sub tvwReinforcements_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwReinforcements.AfterCheck
        AssignReinforcements()
    End Sub
    ''' <summary>
    ''' Rebuilds the rule tree from every chit in the game that is not Dead and belongs to the
    ''' viewer, considering only rules that are not Constant. A rule with uses left is offered when
    ''' its range reaches the battle; a spent rule is offered, already checked, only when assigned
    ''' to this battle.
    ''' </summary>
    Private Sub ShowAvailableRules()
        Try
            If tvwAssignedRules.Nodes.Count > 0 Then
                tvwAssignedRules.Nodes.Clear()
            End If
            For Each mem As ChitMember In ptrCurrentGame.Chits
                ' Declared once per chit but reset before each spent rule is tested, so one rule's
                ' result does not carry over to the next.
                Dim assignedThisRule As Boolean = False

                If mem.Status <> GroundUnitStatus_cgd.Dead Then
                    If ownerOk(mem) Then
                        Dim addChit As Boolean = False
                        For Each ru As Rule In mem.chitRules
                            If ru.ptrRule.AppliesDuring <> RuleApplies_cgd.Constant Then
                                'First we determine whether the rule should be in the list at all. They have to have readily available uses, be within range, or have been selected for use for this combat.

                                If ru.usesRemaining > 0 Then
                                    addChit = True
                                Else
                                    addChit = False
                                    assignedThisRule = False
                                    If ru.battleAssignedTo.Equals(ptrSelectedBattle) Then assignedThisRule = True
                                End If

                                'Normal rules have 0 usesRemaining if not used in this combat so usually this conditional is false.

                                If addChit Then

                                    ' If the rule has a zero range the unit must be present to use it.

                                    If ru.ptrRule.BasicRange = 0 Then
                                        If ptrSelectedBattle.InvolvedChits.contains(mem) Then
                                            AddAvailableRule(ru.ptrRule, mem, ru)
                                        End If
                                    Else
                                        ' The range is halved and converted to pixels as in
                                        ' WithinReinforcementRange; BasicRange 4 with 10 pixels
                                        ' per mile allows 20 pixels.
                                        If XYDistance(mem.Location.X, CType(ptrSelectedBattle, Battle).BattleLocation.X, mem.Location.Y, CType(ptrSelectedBattle, Battle).BattleLocation.Y) <= (ru.ptrRule.BasicRange / 2) * ptrFMVMap.PixelsPerOneMile Then
                                            AddAvailableRule(ru.ptrRule, mem, ru)
                                        End If
                                    End If
                                ElseIf assignedThisRule Then
                                    AddAvailableRule(ru.ptrRule, mem, ru, True)
                                End If
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Battlegroups must belong to the selected player; every other chit only needs to belong to
    ''' the selected faction.
    ''' </summary>
    Private Function ownerOk(ByVal mem As ChitMember) As Boolean
        If mem.UnitType = GroundChitClass_cgd.Battlegroup Then
            If mem.OwningPlayer.Equals(ptrCurrentGame.selectedPlayer) Then Return True
        Else
            If mem.OwningFaction.Equals(ptrCurrentGame.selectedFaction) Then Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Node text names the chit and then the rule, for example "[Alpha] Artillery". The check is
    ''' set before the node joins the tree, so no AfterCheck fires and SelectRule does not charge
    ''' resources again.
    ''' </summary>
    Private Sub AddAvailableRule(ByRef ruleT As RuleType, ByVal owningChit As ChitMember, ByVal ru As Rule, Optional ByVal withCheck As Boolean = False)
        Dim chRuleNode As New ChitRuleTreeNode("[" & owningChit.Name & "] " & ruleT.RuleName, owningChit, ruleT, ru)
        If withCheck Then
            chRuleNode.Checked = True
        End If
        tvwAssignedRules.Nodes.Add(chRuleNode)

    End Sub
    ''' <summary>
    ''' True when the viewer's side list holds an entry whose Ru.ptrRule equals ruleT.
    ''' </summary>
    Private Function HasThisRule(ByVal ruleT As RuleType) As Boolean
        Dim asr As AssignedRule

        If ActivePlayerPOV() = PlayerPOV_cgd.Attacking Then
            For Each asr In ptrSelectedBattle.AttackerAssignedRules
                If asr.Ru.ptrRule.Equals(ruleT) Then Return True
            Next
        Else
            For Each asr In ptrSelectedBattle.DefenderAssignedRules
                If asr.Ru.ptrRule.Equals(ruleT) Then Return True
            Next
        End If
        Return False
    End Function
    ''' <summary>
    ''' Refills lstCombats with every battle held in Battles_g.HT, in the order its keys are
    ''' enumerated; the list shows each item through its ToString.
    ''' </summary>
    Private Sub ListCombats()
        If ptrCurrentGame Is Nothing Then Exit Sub

        Dim bt As Battle_2
        Dim key As String

        Try
            lstCombats.Items.Clear()
            For Each key In ptrCurrentGame.Battles_g.HT.Keys
                bt = ptrCurrentGame.Battles_g.Item(key)
                lstCombats.Items.Add(bt)
            Next
        Catch ex As Exception
            HandleException("ctlCombats.ListCombats", ex)

        End Try
    End Sub
    ''' <summary>
    ''' The viewer is attacking when the selected player's FactionKey equals "FACT" followed by
    ''' AttackingFactionID, so ID 3 must match "FACT3". Every other key counts as defending.
    ''' </summary>
    Private Function ActivePlayerPOV() As PlayerPOV_cgd
        If ptrCurrentGame.selectedPlayer.FactionKey = "FACT" & ptrSelectedBattle.AttackingFactionID Then
            Return PlayerPOV_cgd.Attacking
        Else
            Return PlayerPOV_cgd.Defending
        End If
    End Function
    ''' <summary>
    ''' Setting the game stores it and refills the battle list at once; setting Nothing leaves the
    ''' list as it was, because ListCombats exits.
    ''' </summary>
    Public Overloads Property Game() As CampaignerGameData
        Get
            Return ptrCurrentGame
        End Get
        Set(ByVal value As CampaignerGameData)
            ptrCurrentGame = value
            ListCombats()
        End Set

    End Property

    ''' <summary>
    ''' Supplies PixelsPerOneMile for the range tests in ShowAvailableReinforcementChits and
    ''' ShowAvailableRules.
    ''' </summary>
    Public Overloads Property FMVMap() As FlexMapData
        Get
            Return ptrFMVMap
        End Get
        Set(ByVal value As FlexMapData)
            ptrFMVMap = value
        End Set

    End Property
    ''' <summary>
    ''' Source image for the overview map; setting it does not redraw the box until the next Paint
    ''' or battle selection.
    ''' </summary>
    Public Overloads Property MapBMP() As Bitmap
        Get
            Return ptrMapBMP
        End Get
        Set(ByVal value As Bitmap)
            ptrMapBMP = value
        End Set

    End Property

    ''' <summary>
    ''' e.Node is passed as a ChitRuleTreeNode; AddAvailableRule creates every node in this tree as
    ''' one.
    ''' </summary>
    Private Sub tvwAssignedRules_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwAssignedRules.AfterCheck
        If ResPopulating Then Exit Sub

        If e.Node.Checked Then
            SelectRule(e.Node)
        Else
            DeselectRule(e.Node)
        End If
    End Sub
    ''' <summary>
    ''' Selecting a node, even without changing its check, also reconciles every reinforcement.
    ''' </summary>
    Private Sub tvwReinforcements_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwReinforcements.AfterSelect
        AssignReinforcements()
    End Sub
    ''' <summary>
    ''' Draws the cap image at the top-left corner of each of the three section labels.
    ''' </summary>
    Private Sub label_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblInvolvedUnits.Paint, lblReinforcingUnits.Paint, lblSelectedRules.Paint
        e.Graphics.DrawImage(My.Resources.subPropertyLeftCap, New Point(0, 0))
    End Sub
    Private Sub pnlSecondary_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSecondary.Paint
        e.Graphics.DrawImage(My.Resources.selectedchitleftCap, New Point(0, 0))

    End Sub
    ''' <summary>
    ''' Each repaint redraws the map window and chit icons from chitsAvailable; arrows drawn earlier
    ''' are not repainted here.
    ''' </summary>
    Private Sub picSmallBattleMap_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picSmallBattleMap.Paint
        CreateOverviewMap()
    End Sub


End Class
