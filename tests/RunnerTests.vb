Imports camp128c
Imports cmplib01
Imports FMPLib01
Imports Xunit

Public Class RunnerTests

    ''' <summary>
    ''' The sample map file under Campaigns\Maps in the base directory, the same file Campaign names
    ''' as its theater map.
    ''' </summary>
    Private Shared ReadOnly SamplePath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Campaigns", "Maps", "sample.fmp")

    ''' <summary>A campaign as Campaigner saves it: sample map, two factions, an installation, a zone.</summary>
    Private Shared Function Campaign() As CampaignerGameData
        Dim game As New CampaignerGameData
        game.TheaterMapFilename = "\sample.fmp"
        Dim blue = game.Faction_g.Item("FACT1")
        Dim depotType As New ObjectiveType
        ' The type's Owner icon is filled with gold, so any pixel drawn from it can be found by
        ' colour on the rendered map.
        Using g = Graphics.FromImage(depotType.Icon("Owner"))
            g.Clear(Color.Gold)
        End Using
        Dim depot = GameDataTests.Installation(blue, 100, 500)
        depot.ptrInstallation = depotType
        ' The chit shares the same image, so it draws gold whether its own icon or its type's icon
        ' is used.
        depot.Icon = depotType.Icon("Owner")
        game.Chits.add(depot)
        ' A square from (0, 400) to (200, 600) around the depot at (100, 500).
        Dim dz = GameDataTests.Zone("West", blue.FactionID, New PointF(0, 400), New PointF(200, 400), New PointF(200, 600), New PointF(0, 600))
        dz.MaxDeploymentPerTurn = 100
        dz.MaxTotalDeploy = 300
        game.DeploymentZones_g.Add(dz, dz.ZoneName)
        ' Player ID 1 is tied to the first faction through its Key. The messages below address
        ' this ID.
        Dim player As New Player With {.PlayerName = "Blue", .PlayerID = 1, .FactionKey = blue.Key}
        game.Players.Add("PLAY1", player)
        ' The game is cloned before the selections are set. Both are then looked up in the clone,
        ' so they point at its own player and faction.
        game = game.Clone()
        game.selectedPlayer = CType(game.Players("PLAY1"), Player)
        game.selectedFaction = game.Faction_g.Item("FACT1")
        Return game
    End Function

    <Fact>
    Public Sub MapControlDrawsTheInstallationWhereItStands()
        Using map As New ctlCampaignerMapControl
            Assert.True(map.OpenFlexMapFromGame(Campaign()))
            map.ShowMapOnly = False
            map.RedrawAndRender()
            Dim bmp = CType(map.MapBMP, Bitmap)
            ' The depot stands at (100, 500), so that pixel is its gold icon.
            Assert.Equal(Color.Gold.ToArgb(), bmp.GetPixel(100, 500).ToArgb())
            ' (100, 100) lies outside the zone and away from the depot, so it shows the map
            ' colour, with alpha forced to 255 as in the builder's check.
            Assert.Equal(Color.FromArgb(&H2E7D32).ToArgb() Or &HFF000000, bmp.GetPixel(100, 100).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub DeployOutsideTheFactionsZoneIsRefused()
        Dim game = Campaign()
        Dim map = New FlexMapData().OpenMap(SamplePath)
        ' (600, 100) lies outside West, the only zone.
        Assert.False(New cDeploymentManager().AttemptDeploy(game, map, New Point(600, 100)))
        ' Handing West to the other faction makes (100, 450), which lies inside it, a point the
        ' selected faction does not hold.
        game.DeploymentZones_g.Item("West").FactionID = 2
        Assert.False(New cDeploymentManager().AttemptDeploy(game, map, New Point(100, 450)))
        ' Neither refusal added a chit, so only the depot remains.
        Assert.Equal(1, game.Chits.Count)
    End Sub

    <Fact>
    Public Sub CombatResolutionListsTheGamesBattles()
        Dim game = Campaign()
        Dim battle As New Battle_2 With {.BattleName = "Ford", .BattleLocation = New Point(410, 300)}
        game.Battles_g.Add(battle, battle.Key)
        Using resolution As New ctlCombatResolution
            ' Lists every battle in Battles_g. Each row shows the battle's name and carries the
            ' battle object in its Tag.
            resolution.ListBattles(game, New FlexMapData().OpenMap(SamplePath))
            Dim list = Ctl(Of ListView)(resolution, "lstBattles")
            Assert.Equal(1, list.Items.Count)
            Assert.Equal("Ford", list.Items(0).Text)
            Assert.Same(battle, list.Items(0).Tag)
        End Using
    End Sub

    <Fact>
    Public Sub MessageCentreListsUnreadMessagesToTheSelectedPlayer()
        Dim game = Campaign()
        ' Two messages go to player 1, one of them already viewed, and one goes to player 2.
        For Each m In {New Messagem With {.Title = "For you", .ReceivingPlayerID = 1},
                       New Messagem With {.Title = "Read", .ReceivingPlayerID = 1, .Viewed = True},
                       New Messagem With {.Title = "For them", .ReceivingPlayerID = 2}}
            ' Keyed by "MESS" and the message's ID.
            game.Messages_g.Add(m, "MESS" & m.MessageID)
        Next
        Using centre As New ctlMessageCenter
            ' Only the messages for the selected player (ID 1) that have not been viewed appear.
            centre.ShowMessages(game)
            Dim list = Ctl(Of ListBox)(centre, "lstMessages")
            Assert.Equal({"For you"}, list.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
        End Using
    End Sub
    <Fact>
    Public Sub ModeratorMapDrawsEveryChitAndInstallationsByTheirType()
        Dim game = Campaign()
        ' The selected player carries the same moderator name the builder gives its moderator.
        game.selectedPlayer = New Player With {.PlayerName = "<Moderator>"}
        Using map As New ctlCampaignerMapControl
            map.OpenFlexMapFromGame(game)
            map.ShowMapOnly = False
            map.RedrawAndRender()
            Assert.Equal(Color.Gold.ToArgb(), CType(map.MapBMP, Bitmap).GetPixel(100, 500).ToArgb())
            ' An installation is selected, and the waypoint button then acts on it.
            map.SelectedChit = CType(game.Chits(0), ChitMember)
            ' An installation has no waypoints: the button leaves it alone rather than casting it.
            GetType(ctlCampaignerMapControl).GetMethod("btnDeleteWaypoint_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(map, {Nothing, EventArgs.Empty})
        End Using
    End Sub

    <Fact>
    Public Sub RestoreStatusUndoesAKill()
        Dim game = Campaign()
        ' The depot from Campaign, the game's only chit.
        Dim depot = CType(game.Chits(0), ChitMember)
        depot.Status = GroundUnitStatus_cgd.Engaged
        Dim battle As New Battle_2 With {.BattleName = "Ford", .AttackingFactionID = 1, .DefendingFactionID = 2}
        ' The battle is not added to Battles_g; Populate is handed it directly.
        battle.InvolvedChits.add(depot)
        Using resolution As New ctlCombatResolution
            resolution.ListBattles(game, New FlexMapData().OpenMap(SamplePath))
            Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            ' Fills tvwChits from the battle. The first top node's first child is the depot.
            GetType(ctlCombatResolution).GetMethod("Populate", flags).Invoke(resolution, {battle})
            Ctl(Of TreeView)(resolution, "tvwChits").Nodes(0).Nodes(0).Checked = True
            ' The kill handler acts on the checked node and marks the depot Dead. The restore
            ' handler then puts back the status it had before.
            GetType(ctlCombatResolution).GetMethod("mnuKillMember_Click", flags).Invoke(resolution, {Nothing, EventArgs.Empty})
            Assert.Equal(GroundUnitStatus_cgd.Dead, depot.Status)
            GetType(ctlCombatResolution).GetMethod("mnuRestore_Click", flags).Invoke(resolution, {Nothing, EventArgs.Empty})
            Assert.Equal(GroundUnitStatus_cgd.Engaged, depot.Status)
        End Using
    End Sub
    <Fact>
    Public Sub ChangeOwnerSwapsTheCheckedInstallationsOfBothSides()
        Dim game = Campaign()
        Dim ours = CType(game.Chits(0), InstallationChit)
        ' The second side's installation at (300, 500), given the same icon.
        Dim theirs = GameDataTests.Installation(game.Faction_g.Item("FACT2"), 300, 500)
        theirs.Icon = ours.Icon
        game.Chits.add(theirs)
        Dim battle As New Battle_2 With {.BattleName = "Ford", .AttackingFactionID = 1, .DefendingFactionID = 2}
        battle.InvolvedChits.add(ours)
        battle.InvolvedChits.add(theirs)
        game.Battles_g.Add(battle, battle.Key)
        ' The control is placed on a shown form before the battle list is filled.
        Using host As New Form, resolution As New ctlCombatResolution
            host.Controls.Add(resolution)
            host.Show()
            resolution.ListBattles(game, New FlexMapData().OpenMap(SamplePath))
            Ctl(Of ListView)(resolution, "lstBattles").Items(0).Selected = True
            Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            GetType(ctlCombatResolution).GetMethod("Populate", flags).Invoke(resolution, {battle})
            Dim tree = Ctl(Of TreeView)(resolution, "tvwChits")
            ' One installation is checked under each side's node.
            tree.Nodes(0).Nodes(0).Checked = True
            tree.Nodes(1).Nodes(0).Checked = True
            ' Each checked installation moves to the other side, so 1 becomes 2 and 2 becomes 1.
            GetType(ctlCombatResolution).GetMethod("mnuOwner_Click", flags).Invoke(resolution, {Nothing, EventArgs.Empty})
            Assert.Equal(2S, ours.OwningFaction.FactionID)
            Assert.Equal(1S, theirs.OwningFaction.FactionID)
        End Using
    End Sub

    <Fact>
    Public Sub ResourceRuleIsPaidAndRefundedByTheSelectedFactionOnly()
        Dim game = Campaign()
        Dim fuel As New ResourceType With {.ResourceName = "Fuel"}
        ' One pool per faction, each holding 5 of a maximum of 10.
        Dim pools As New List(Of ResourcePoolItem)
        For Each owner In {game.Faction_g.Item("FACT1"), game.Faction_g.Item("FACT2")}
            ' Chits(1) is the first faction's depot and Chits(2) the second's. Campaign's depot at
            ' Chits(0) holds no fuel.
            Dim depot = GameDataTests.Installation(owner, 0, 0)
            pools.Add(New ResourcePoolItem With {.resourceTypeptr = fuel, .maxAmount = 10, .localAmount = 5})
            depot.Resources.add(pools.Last())
            game.Chits.add(depot)
        Next
        Dim barrage As New ResourceConsumingRuleType
        ' The rule costs 3 of this fuel, matched by ResourceTypeID.
        barrage.Costs.Add(New ResourceCost With {.ResourceTypeID = fuel.ResourceTypeID, .ResourceCost = 3})
        Dim rule As New Rule With {.ptrRule = barrage}
        Dim battle As New Battle_2 With {.AttackingFactionID = 1, .DefendingFactionID = 2}
        Using combats As New ctlCombats
            combats.Game = game
            Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            ' The battle is set on the private field directly instead of through the combat list.
            GetType(ctlCombats).GetField("ptrSelectedBattle", flags).SetValue(combats, battle)
            ' The rule is tied to the first faction's new depot, Chits(1).
            Dim node As New ChitRuleTreeNode("Barrage", CType(game.Chits(1), ChitMember), barrage, rule)
            GetType(ctlCombats).GetMethod("SelectRule", flags).Invoke(combats, {node})
            ' Only the selected faction pays: its pool drops to 5 − 3 = 2, while the other stays
            ' at 5.
            Assert.Equal({2, 5}, pools.Select(Function(p) p.localAmount).ToArray())
            GetType(ctlCombats).GetMethod("DeselectRule", flags).Invoke(combats, {node})
            ' Deselecting refunds the 3, so both pools are back at 5.
            Assert.Equal({5, 5}, pools.Select(Function(p) p.localAmount).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub CombatsShowOnlyTheSelectedBattlesChitsAndRules()
        Dim game = Campaign()
        Dim depot = CType(game.Chits(0), ChitMember)
        depot.Name = "Depot"
        ' Two battles at the same place, both involving the depot.
        Dim ford As New Battle_2 With {.BattleName = "Ford", .BattleLocation = New Point(100, 500), .AttackingFactionID = 1, .DefendingFactionID = 2}
        Dim hill As New Battle_2 With {.BattleName = "Hill", .BattleLocation = New Point(100, 500), .AttackingFactionID = 1, .DefendingFactionID = 2}
        For Each battle In {ford, hill}
            battle.InvolvedChits.add(depot)
            game.Battles_g.Add(battle, battle.Key)
        Next
        ' Both rules are used up: Smoke on the Ford, Barrage on the Hill.
        depot.chitRules.add(New Rule With {.ptrRule = New RuleType With {.RuleName = "Smoke"}, .battleAssignedTo = ford})
        depot.chitRules.add(New Rule With {.ptrRule = New RuleType With {.RuleName = "Barrage"}, .battleAssignedTo = hill})
        Using host As New Form, combats As New ctlCombats
            host.Controls.Add(combats)
            host.Show()
            combats.MapBMP = New Bitmap(800, 600)
            combats.Game = game
            Dim list = Ctl(Of ListBox)(combats, "lstCombats")
            ' Selecting the Hill and then the Ford shows the lists are rebuilt on each selection
            ' rather than added to.
            list.SelectedItem = hill
            list.SelectedItem = ford
            Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            ' The depot is the only chit in the Ford, so exactly one chit is available.
            Assert.Equal(1, CType(GetType(ctlCombats).GetField("chitsAvailable", flags).GetValue(combats), ChitMembers).Count)
            Dim rules = Ctl(Of TreeView)(combats, "tvwAssignedRules").Nodes
            ' Only the rule assigned to the Ford is listed, labelled with its chit's name in
            ' brackets, and it shows as checked.
            Assert.Equal({"[Depot] Smoke"}, rules.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
            Assert.True(rules(0).Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ReplayShowsAChitAsItsEntryHadIt()
        ' The image library needs only the disbanded image for this check.
        Dim mapper As New cCampaignerMapMaker With {.CampaignerImages = New CampaignerImageLibrary With {.disbanded = New Bitmap(1, 1)}}
        ' The chit's current status is disbanded, but it has its own 2×2 icon.
        Dim chit As ChitMember = New BattlegroupChit With {.Status = GroundUnitStatus_cgd.disbanded, .icon = New Bitmap(2, 2)}
        Dim entry As New HistoricalEntry With {.unitStatus = GroundUnitStatus_cgd.OK, .detectionStatus = ChitDetectionLevel_cdl.Detected}
        ' With the replay flag and an entry whose status was OK, the icon follows the entry, so it
        ' is the chit's own image.
        Assert.Same(chit.icon, Iconographer.ChitIcon(chit, mapper, True, entry))
        ' Without an entry, the current disbanded status selects the library's disbanded image.
        Assert.Same(mapper.CampaignerImages.disbanded, Iconographer.ChitIcon(chit, mapper))
    End Sub

    <Fact>
    Public Sub ElementManagerAddsGroupsAndElementsToTheUnit()
        Dim game = Campaign()
        ' One element type, Tank at 10 points, to add from the element list.
        game.ElementMan.DefinedElementTypes.Add(New ElementType With {.ElementTypeName = "Tank", .ElementPointValue = 10})
        Dim unit As New ChitUnitTypeMember With {.Name = "A Coy"}
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Using f As New camp128c.frmElementManager(game, unit, False)
            f.Show()
            For Each name In {"Alpha", "Bravo"}
                ' Adds each group by name through the form's private method.
                GetType(camp128c.frmElementManager).GetMethod("AddElementGroup", flags).Invoke(f, {name})
            Next
            Dim groups = Ctl(Of ListBox)(f, "lstGroups")
            ' The list starts with "<Ungrouped>", then the groups in the order they were added,
            ' with the newest selected.
            Assert.Equal({"<Ungrouped>", "Alpha", "Bravo"}, groups.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
            Assert.Equal("Bravo", groups.SelectedItem.ToString())
            Ctl(Of ListBox)(f, "lstElements").SelectedIndex = 0
            ' The element lands in the selected group, Bravo.
            Click(f, "btnAddElement")
            Assert.Equal("Bravo", CType(unit.elements(0), GroupableElement).GroupName)
            Assert.Equal(1, Ctl(Of ListView)(f, "lvwExistingElements").Items.Count)
            ' Groups holds only the added groups. Deleting the one at index 1, Bravo, leaves one
            ' group and returns its element to "<Ungrouped>".
            GetType(camp128c.frmElementManager).GetMethod("DeleteGroup", flags).Invoke(f, {unit.elements.Groups(1)})
            Assert.Equal(1, unit.elements.Groups.Count)
            Assert.Equal("<Ungrouped>", CType(unit.elements(0), GroupableElement).GroupName)
        End Using
    End Sub

    <Fact>
    Public Sub AdvantageEditorShowsEachNameWithinTheControl()
        Dim bg As New BattlegroupChit
        ' A new battlegroup already has an Advantages array to write into.
        bg.Advantages(0).name = "Night Vision"
        Using f As New frmAdvantageEditor
            Dim editor = Ctl(Of ctlAdvantageEditor)(f, "CtlAdvantageEditor1")
            editor.ListAdvantages(bg)
            Dim a0 = Ctl(Of Label)(editor, "a0")
            Assert.Equal("Night Vision", a0.Text)
            ' The label's left edge keeps its whole width inside the editor's client area.
            Assert.InRange(a0.Left, 0, editor.ClientSize.Width - a0.Width)
            ' A chit with one advantage fills a0 and leaves a1 blank, whatever the earlier listing
            ' put there.
            editor.ListAdvantages(New BattlegroupChit With {.Advantages = {New Advantage With {.name = "Scouts"}}})
            Assert.Equal({"Scouts", ""}, {a0.Text, Ctl(Of Label)(editor, "a1").Text})
        End Using
    End Sub

    <Fact>
    Public Sub DotsCountNoMoreThanTheirFifteenPanels()
        Using dots As New ctlDotsValue With {.startValue = 0, .dotValue = 1}
            ' With a start of 0 and 1 per dot, fifteen panels reach at most 15, so a total of 40
            ' reads back as 15.
            dots.TotalValue = 40
            Assert.Equal(15, dots.TotalValue)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveWaypointTakesItsNodeOutOfTheDetailsTree()
        Dim game = Campaign()
        game.selectedPlayer = New Player With {.PlayerName = "<Moderator>"}
        Dim bg As New BattlegroupChit With {.Name = "1st BG"}
        ' Two waypoints, at x 300 and x 400.
        For Each x In {300, 400}
            bg.waypoints.add(New SmartWaypoint With {.LOC = New Point(x, 300)})
        Next
        Using props As New ctlSelectedChitProperties
            props.ShowSelectedChitProperties(bg, game, False)
            Dim tree = Ctl(Of TreeView)(props, "tvwProperties")
            ' The waypoints hang under the node whose text starts with "Waypoint Length".
            Dim waypoints = tree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text.StartsWith("Waypoint Length"))
            ' The second waypoint's node is selected, so the menu item removes that waypoint.
            tree.SelectedNode = waypoints.Nodes(1)
            Ctl(Of ToolStripMenuItem)(props, "mnuRemoveWaypoint").PerformClick()
            Assert.Equal(1, bg.waypoints.Count)
            ' The remaining node's tag is checked as well as the chit's list, so the tree and the
            ' waypoints stay in step.
            Assert.Equal({1}, waypoints.Nodes.Cast(Of TreeNode).Select(Function(n) CInt(n.Tag)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DeploymentGroupLosesARemovedElementAndUnit()
        Dim game = Campaign()
        ' Tank belongs to the Armour class at 10 points. Rifle Coy units are worth 40 each.
        game.ElementMan.DefinedElementClasses.Add(New ElementClass With {.ElementClassName = "Armour"})
        game.ElementMan.DefinedElementTypes.Add(New ElementType With {.ElementTypeName = "Tank", .ElementPointValue = 10, .ElementClassName = "Armour"})
        Dim rifles As New UnitType With {.TypeName = "Rifle Coy", .SuggestedPointValue = 40}
        Dim bg As New BattlegroupChit With {.Name = "2nd BG"}
        For Each name In {"A Coy", "B Coy"}
            ' Two 40-point units give the group a starting value of 80.
            bg.members.add(New ChitUnitTypeMember With {.ptrUnitType = rifles, .Name = name})
        Next
        Using host As New Form, groups As New ctlCreateGroup
            host.Controls.Add(groups)
            host.Show()
            ' The map's movement type names are set before the game and the zone, and the
            ' battlegroup is set last; the tree is read only after that.
            groups.moveTypeNames = New FlexMapData().OpenMap(SamplePath).MoveTypeLookup
            groups.Game = game
            groups.DeploymentZone = game.DeploymentZones_g.Item("West")
            groups.BaseBattleGroup = bg
            Dim tree = Ctl(Of TreeView)(groups, "tvwBattlegroupView")
            Dim menu = Ctl(Of ContextMenuStrip)(groups, "ctxMenu")
            Dim pv = Ctl(Of Label)(groups, "lblBGPointValue")
            ' The group is the top node, and its second child is B Coy.
            Dim unitNode = tree.Nodes(0).Nodes(1)
            tree.SelectedNode = unitNode
            ' The first entry in the first menu item's dropdown adds a Tank to B Coy: 80 + 10 =
            ' 90.
            CType(menu.Items(0), ToolStripMenuItem).DropDownItems(0).PerformClick()
            Assert.Equal("90", pv.Text)
            tree.SelectedNode = unitNode.Nodes(0)
            menu.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Remove element").PerformClick()
            ' Removing the element leaves B Coy with no child nodes and puts the value back at 80.
            Assert.Equal(0, unitNode.Nodes.Count)
            Assert.Equal("80", pv.Text)
            ' Selecting the group after a unit leaves no unit to remove or to empty.
            tree.SelectedNode = unitNode
            tree.SelectedNode = tree.Nodes(0)
            Assert.False(Ctl(Of ToolStripButton)(groups, "btnRemoveUnit").Enabled)
            ' On the group node, removing all elements keeps both unit nodes.
            menu.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Remove all elements").PerformClick()
            Assert.Equal(2, tree.Nodes(0).Nodes.Count)
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            ' With A Coy selected, removing the unit leaves B Coy alone at 40 points.
            Ctl(Of ToolStripButton)(groups, "btnRemoveUnit").PerformClick()
            Assert.Equal({"B Coy"}, tree.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
            Assert.Equal("40", pv.Text)
            ' A group whose unit already has elements shows them under the unit.
            Dim oob As New BattlegroupChit With {.Name = "OOB"}
            Dim unit As New ChitUnitTypeMember With {.ptrUnitType = rifles, .Name = "C Coy"}
            ' Two Tanks of the 10-point type.
            unit.elements.Add(New GroupableElement(game.ElementMan.DefinedElementTypes(0), 2))
            oob.members.add(unit)
            groups.BaseBattleGroup = oob
            ' The label shows the count, the type and count × points: 2 × 10 = 20.
            Assert.Equal("2x Tank (20)", tree.Nodes(0).Nodes(0).Nodes(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChitTreeShowsTheUnitsGroupsAndElements()
        ' A unit with two named groups, each holding two Tanks at 10, plus one ungrouped Jeep.
        Dim unit As New ChitUnitTypeMember With {.Name = "A Coy"}
        For Each name In {"Alpha", "Bravo"}
            unit.elements.Groups.Add(New ElementGroup With {.GroupName = name})
            unit.elements.Add(New GroupableElement With {.GroupName = name, .ElementTypeName = "Tank", .Count = 2, .ElementBaseCost = 10})
        Next
        unit.elements.Add(New GroupableElement With {.GroupName = "<Ungrouped>", .ElementTypeName = "Jeep", .Count = 1, .ElementBaseCost = 3})
        Using f As New frmChitTreeHierarchy
            Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            ' The chit is set on the private field and the tree is built directly, without showing
            ' the form.
            GetType(frmChitTreeHierarchy).GetField("ptrSelectedChit", flags).SetValue(f, unit)
            GetType(frmChitTreeHierarchy).GetMethod("BuildTree", flags).Invoke(f, Nothing)
            Dim root = Ctl(Of TreeView)(f, "tvwElementList").Nodes(0)
            Assert.Equal("A Coy", root.Text)
            ' Groups appear as child nodes of the unit, while the ungrouped Jeep sits straight
            ' under the unit rather than under an "<Ungrouped>" node.
            Assert.Equal({"Alpha", "Bravo", "1x Jeep (3)"}, root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
            ' Bravo's node holds its Tanks as "2x Tank (20)", from 2 × 10.
            Assert.Equal("2x Tank (20)", root.Nodes(1).Nodes(0).Text)
        End Using
    End Sub
End Class
