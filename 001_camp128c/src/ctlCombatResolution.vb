' Lets the user assign a result to each pending battle and adjust the chits involved in it, then
' signals when all battles are settled. ListBattles must run first: it stores the game data and
' map that every later handler reads, and it tags each list item with its battle object. Selecting
' a battle calls Populate, which builds a two-root tree (attacker first, defender second) and
' rebuilds the result popup menu for those factions. Menu clicks then change battle results, chit
' status or installation ownership directly on the tagged objects. The Apply button ends the
' session by raising AllBattlesFinished.
Imports cmplib01
Imports FMPLib01

Public Class ctlCombatResolution
#Region "Event Declarations"
    ''' <summary>
    ''' Raised by btnApplyResults_Click once no battle is left NotFinished, either because all were
    ''' already resolved or because the user agreed to turn the rest into draws.
    ''' </summary>
    Public Event AllBattlesFinished()
#End Region
#Region "Member variable declarations"
    ''' <summary>
    ''' Set by ListBattles; every other method reads battles and factions through it, so they fail
    ''' into their exception handlers if it has not been set.
    ''' </summary>
    Private ptrGameData As CampaignerGameData
    ''' <summary>
    ''' Map used by ListBattleText for terrain name, description and defence value at a battle's
    ''' location.
    ''' </summary>
    Private ptrFlexMap As FlexMapData
#End Region
#Region "Form Code"
    ''' <summary>
    ''' Draws the left end-cap bitmap at the panel's top-left corner on every repaint.
    ''' </summary>
    Private Sub pnlSecondary_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSecondary.Paint
        e.Graphics.DrawImage(My.Resources.selectedchitleftCap, New Point(0, 0))
    End Sub
    Private Sub paintPropertiesEndCap(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblTerrainDetails.Paint, lblChitsInvolved.Paint
        e.Graphics.DrawImage(My.Resources.subPropertyLeftCap, New Point(0, 0))
    End Sub
#End Region
#Region "Class code"
    ''' <summary>
    ''' Resets the detail text and chit tree, keeps references to the game data and map, and adds
    ''' one list item per battle in the order the HT key collection yields them. The item's Tag
    ''' holds the battle object itself, so later result changes write straight into the game data.
    ''' </summary>
    Public Sub ListBattles(ByRef GameData As CampaignerGameData, ByRef fmpMap As FlexMapData)
        Try
            lstBattles.Items.Clear()
            txtTerrainDetails.Text = "Select a battle."
            tvwChits.Nodes.Clear()
            ptrGameData = GameData
            ptrFlexMap = fmpMap
            Dim BattleIndex As String
            For Each BattleIndex In ptrGameData.Battles_g.HT.Keys
                Dim lviBat1 As New ListViewItem
                lviBat1.Text = ptrGameData.Battles_g.Item(BattleIndex).BattleName
                lviBat1.Tag = ptrGameData.Battles_g.Item(BattleIndex)
                ' The icon reflects any result already stored on the battle, so reopening the
                ' control shows earlier choices.
                ShowResultIcon(lviBat1)
                Me.lstBattles.Items.Add(lviBat1)
            Next
        Catch ex As Exception
            HandleException("ctlCombatResolution.ListBattles", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the tagged battle's result to an image index. Indices 0 to 5 follow the same order
    ''' CreatePopupResolutions uses for imlBattleResults, so a list icon matches its menu item. A
    ''' result not listed here leaves the existing index unchanged.
    ''' </summary>
    Private Sub ShowResultIcon(ByRef lvwi As ListViewItem)
        Try
            Dim bat1 As Battle = CType(lvwi.Tag, Battle)
            Select Case bat1.BattleResult()
                Case BattleResult_cgd.NotFinished
                    lvwi.ImageIndex = 0
                Case BattleResult_cgd.AttackerVictory
                    lvwi.ImageIndex = 1
                Case BattleResult_cgd.AttackerMarginalVictory
                    lvwi.ImageIndex = 2
                Case BattleResult_cgd.Draw
                    lvwi.ImageIndex = 3
                Case BattleResult_cgd.DefenderVictory
                    lvwi.ImageIndex = 4
                Case BattleResult_cgd.DefenderMarginalVictory
                    lvwi.ImageIndex = 5
            End Select
        Catch ex As Exception
            HandleException("ctlCombatResolution.ShowResultIcon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the chit tree for one battle. The attacker root is added first and the defender
    ''' root second, and SwapInstallationOwnership reads the roots by those positions.
    ''' </summary>
    Private Sub Populate(ByRef batt As Battle_2)
        Try
            ' Display terrain information for the selected battle
            ListBattleText(batt)
            tvwChits.Nodes.Clear()

            Dim bgnodeFaction1 As New CampaignerItemTreeNode
            ' Factions are looked up by "FACT" plus the ID, e.g. attacking faction ID 3 gives key
            ' "FACT3".
            Dim faction1 As Faction = ptrGameData.Faction_g.Item("FACT" & batt.AttackingFactionID)
            bgnodeFaction1.Text = faction1.FactionName
            bgnodeFaction1.ItemType = CampaignerItem_cgd.Faction
            bgnodeFaction1.Item = faction1
            bgnodeFaction1.ImageIndex = 0
            Me.tvwChits.Nodes.Add(bgnodeFaction1)

            Dim bgnodeFaction2 As New CampaignerItemTreeNode
            Dim faction2 As Faction = Me.ptrGameData.Faction_g.Item("FACT" & batt.DefendingFactionID)
            bgnodeFaction2.Text = faction2.FactionName
            bgnodeFaction2.ItemType = CampaignerItem_cgd.Faction
            bgnodeFaction2.Item = faction2
            bgnodeFaction2.ImageIndex = 1
            Me.tvwChits.Nodes.Add(bgnodeFaction2)
            ' Initialize the popup context menu to the choices relevant to the involved factions
            CreatePopupResolutions(faction1, faction2)

            Dim cmem As ChitMember
            Dim bgnode As CampaignerItemTreeNode
            Dim item As CampaignerItemTreeNode
            For Each cmem In batt.InvolvedChits
                ' Any chit not owned by the attacker is placed under the defender root.
                ' Installation placement therefore follows OwningFaction, which is why an
                ' ownership swap moves a node once the tree is rebuilt.
                If cmem.OwningFaction.Equals(Me.ptrGameData.Faction_g.Item("FACT" & batt.AttackingFactionID)) Then
                    item = bgnodeFaction1
                Else
                    item = bgnodeFaction2
                End If
                bgnode = New CampaignerItemTreeNode
                bgnode.Item = cmem
                bgnode.Text = cmem.Name()

                ' Each chit's icon is stored under its name, so nodes, and later
                ' ApplyPreviousStatus, can pick it by key. The key equals the node text.
                Me.imlTreeIcons.Images.Add(cmem.Name, cmem.icon)
                bgnode.ImageKey = cmem.Name
                bgnode.SelectedImageKey = cmem.Name

                If cmem.UnitType = GroundChitClass_cgd.Battlegroup Then
                    bgnode.ItemType = CampaignerItem_cgd.Battlegroup
                    ' Battlegroups get their members added recursively beneath them.
                    insertChildren(bgnode)
                ElseIf cmem.UnitType = GroundChitClass_cgd.Objective Then
                    Dim instChit As InstallationChit = CType(cmem, InstallationChit)
                    bgnode.ItemType = CampaignerItem_cgd.Installation
                    ' Installations use image 5 when dead and 4 when alive, apart from the unit
                    ' icons 2 and 3.
                    If cmem.Status = GroundUnitStatus_cgd.Dead Then
                        bgnode.ImageIndex = 5
                        bgnode.SelectedImageIndex = 5
                    Else
                        bgnode.ImageIndex = 4
                        bgnode.SelectedImageIndex = 4
                    End If
                End If
                ' For any dead member the normal image becomes 2, replacing whatever index or key
                ' was set above.
                If cmem.Status() = GroundUnitStatus_cgd.Dead Then
                    bgnode.ImageIndex = 2
                End If
                item.Nodes.Add(bgnode)
            Next
        Catch ex As Exception
            HandleException("ctlCombatResolution.Populate", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Adds a node for each member of the battlegroup held by bgnode and recurses into nested
    ''' battlegroups, so the whole hierarchy appears under the top-level chit. Only Battlegroup and
    ''' Unit members get an ItemType and icon.
    ''' </summary>
    Private Sub insertChildren(ByRef bgnode As CampaignerItemTreeNode)
        Try
            Dim battgroup As BattlegroupChit = CType(bgnode.Item, BattlegroupChit)
            Dim cmem As ChitMember

            For Each cmem In battgroup.members
                Dim chitandunitnode As New CampaignerItemTreeNode
                chitandunitnode.Item = cmem

                If cmem.UnitType = GroundChitClass_cgd.Battlegroup Then
                    chitandunitnode.ItemType = CampaignerItem_cgd.Battlegroup
                    ' Nested battlegroups may share names, so the icon is added only if its key is
                    ' not yet in the list.
                    If Not imlTreeIcons.Images.ContainsKey(cmem.Name) Then
                        Me.imlTreeIcons.Images.Add(cmem.Name, cmem.icon)
                    End If
                    ' A dead battlegroup shows the shared image 2 instead of its own icon.
                    If cmem.Status = GroundUnitStatus_cgd.Dead Then
                        chitandunitnode.SelectedImageIndex = 2
                        chitandunitnode.ImageIndex = 2
                    Else
                        chitandunitnode.ImageKey = cmem.Name()
                        chitandunitnode.SelectedImageKey = cmem.Name
                    End If
                    insertChildren(chitandunitnode)
                ElseIf cmem.UnitType = GroundChitClass_cgd.Unit Then
                    Dim ut As ChitUnitTypeMember = CType(cmem, ChitUnitTypeMember)
                    If cmem.Status = GroundUnitStatus_cgd.Dead Then
                        chitandunitnode.ImageIndex = 2
                        chitandunitnode.SelectedImageIndex = 2
                    Else
                        chitandunitnode.ImageIndex = 3
                        chitandunitnode.SelectedImageIndex = 3
                    End If
                    chitandunitnode.ItemType = CampaignerItem_cgd.Unit
                End If
                chitandunitnode.Text = cmem.Name
                bgnode.Nodes.Add(chitandunitnode)
            Next
        Catch ex As Exception
            HandleException("ctlCombatResolution.insertChildren", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the terrain box from the map at the battle's location. On any error the box shows the
    ''' exception message instead of partial text.
    ''' </summary>
    Private Sub ListBattleText(ByRef batt As Battle_2)
        Dim terrain As String
        Dim description As String
        Try
            ' Both strings start empty so the text below still reads sensibly if the map call
            ' leaves them untouched.
            terrain = ""
            description = ""
            ptrFlexMap.TerrainInfoAtCoord(batt.BattleLocation, terrain, description)

            Me.txtTerrainDetails.Text = "This battle occurs in " & terrain & "." & vbCrLf
            txtTerrainDetails.Text &= "Description: " & description & vbCrLf
            Me.txtTerrainDetails.Text &= "Defensive Value: " & ptrFlexMap.DefenseAtCoord(batt.BattleLocation)

        Catch ex As Exception
            Me.txtTerrainDetails.Text = "Error getting terrain information. " & ex.Message()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the result menu for the selected battle so the victory entries carry the faction
    ''' names. faction1 is the attacker and faction2 the defender. Each item's image index matches
    ''' the list icon index ShowResultIcon uses for the same result.
    ''' </summary>
    Private Sub CreatePopupResolutions(ByRef faction1 As Faction, ByRef faction2 As Faction)
        Try
            ' Clearing first prevents entries for a previously selected battle from piling up.
            mnuPopup.Items.Clear()
            Dim brsMenuItem As New BattleResultToolStripMenuItem
            brsMenuItem.Text = "Unresolved"
            brsMenuItem.BattleResult = BattleResult_cgd.NotFinished
            brsMenuItem.Image = Me.imlBattleResults.Images(0)
            ' Every item shares one handler, which reads the BattleResult value carried by the
            ' clicked item.
            AddHandler brsMenuItem.Click, AddressOf BattleResult_Click
            mnuPopup.Items.Add(brsMenuItem)

            brsMenuItem = New BattleResultToolStripMenuItem
            brsMenuItem.Text = faction1.FactionName() + " Victory"
            brsMenuItem.BattleResult = BattleResult_cgd.AttackerVictory
            brsMenuItem.Image = imlBattleResults.Images(1)
            AddHandler brsMenuItem.Click, AddressOf BattleResult_Click
            mnuPopup.Items.Add(brsMenuItem)

            brsMenuItem = New BattleResultToolStripMenuItem
            brsMenuItem.Text = faction1.FactionName() + " Marginal Victory"
            brsMenuItem.BattleResult = BattleResult_cgd.AttackerMarginalVictory
            brsMenuItem.Image = imlBattleResults.Images(2)
            AddHandler brsMenuItem.Click, AddressOf BattleResult_Click
            mnuPopup.Items.Add(brsMenuItem)

            brsMenuItem = New BattleResultToolStripMenuItem
            brsMenuItem.Text = "Draw"
            brsMenuItem.Image = imlBattleResults.Images(3)
            brsMenuItem.BattleResult = BattleResult_cgd.Draw
            AddHandler brsMenuItem.Click, AddressOf BattleResult_Click
            mnuPopup.Items.Add(brsMenuItem)

            brsMenuItem = New BattleResultToolStripMenuItem
            brsMenuItem.Text = faction2.FactionName() + " Victory"
            brsMenuItem.Image = imlBattleResults.Images(4)
            brsMenuItem.BattleResult = BattleResult_cgd.DefenderVictory
            AddHandler brsMenuItem.Click, AddressOf BattleResult_Click
            mnuPopup.Items.Add(brsMenuItem)

            brsMenuItem = New BattleResultToolStripMenuItem
            brsMenuItem.Text = faction2.FactionName + " Marginal Victory"
            brsMenuItem.Image = imlBattleResults.Images(5)
            brsMenuItem.BattleResult = BattleResult_cgd.DefenderMarginalVictory
            AddHandler brsMenuItem.Click, AddressOf BattleResult_Click
            mnuPopup.Items.Add(brsMenuItem)
        Catch ex As Exception
            ' Errors here go to a message box rather than HandleException.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The result menu opens only on a right-click with at least one battle selected, because
    ''' BattleResult_Click acts on the selection.
    ''' </summary>
    Private Sub lstBattles_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstBattles.MouseUp
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            If Me.lstBattles.SelectedItems.Count() = 0 Then
                Exit Sub
            End If
            Me.mnuPopup.Show(Me.lstBattles, e.Location)
        End If
    End Sub
    ''' <summary>
    ''' Enables the ownership menu item only when no unit or battlegroup node is checked. If nothing
    ''' is checked at all, the item stays enabled.
    ''' </summary>
    Private Sub CheckInstallationOnlySelected()
        Try
            Dim InstallationOnly As Boolean = True
            Dim cNode As CampaignerItemTreeNode
            ' The faction roots themselves are not tested; FoundNonInstallation only looks at
            ' their descendants.
            For Each cNode In Me.tvwChits.Nodes
                If FoundNonInstallation(cNode) Then
                    InstallationOnly = False
                    Exit For
                End If
            Next
            Me.mnuOwner.Enabled = InstallationOnly
        Catch ex As Exception
            HandleException("ctlCombatResolution.CheckInstallationOnlySelected", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True as soon as any checked descendant is a Unit or Battlegroup. Checked
    ''' installation nodes do not count. The search still goes down through unchecked nodes, so a
    ''' checked unit deep under an unchecked battlegroup is found.
    ''' </summary>
    Private Function FoundNonInstallation(ByRef cNode As CampaignerItemTreeNode) As Boolean
        Dim bResult As Boolean = False
        Dim cnmi As CampaignerItemTreeNode
        For Each cnmi In cNode.Nodes
            If cnmi.Checked() Then
                If cnmi.ItemType = cmplib01.CampaignerItem_cgd.Unit Then
                    Return True
                End If
                If cnmi.ItemType = cmplib01.CampaignerItem_cgd.Battlegroup Then
                    Return True
                End If
            End If
            bResult = FoundNonInstallation(cnmi)
            If bResult Then
                Return True
            End If
        Next
        Return False
    End Function
    Private Sub lstBattles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstBattles.SelectedIndexChanged
        If Me.lstBattles.SelectedItems.Count() = 0 Then Exit Sub
        ' Only the first selected battle is shown, even when several are selected.
        Populate(CType(Me.lstBattles.SelectedItems.Item(0).Tag, Battle_2))
    End Sub
    ''' <summary>
    ''' The first pass only detects whether any battle is NotFinished. If the user answers No,
    ''' nothing changes and the event is not raised. With no battles at all, the event is raised
    ''' immediately.
    ''' </summary>
    Private Sub btnApplyResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyResults.Click
        Dim bAllReady As Boolean = True
        Dim battIdx As String
        Dim bt As Battle
        Dim dRes As DialogResult
        For Each battIdx In Me.ptrGameData.Battles_g.HT.Keys()
            bt = ptrGameData.Battles_g.Item(battIdx)
            If bt.BattleResult = BattleResult_cgd.NotFinished Then
                bAllReady = False
                Exit For
            End If
        Next
        If Not bAllReady Then
            dRes = MessageBox.Show("Not all battles have a resolution. Click YES to set all unfinished battles to DRAW. Click NO to set the results yourself." & vbCrLf & "Do you wish to set the unfinished battles to DRAW?", "Not All Battles Resolved", MessageBoxButtons.YesNo)
            If Not dRes = Windows.Forms.DialogResult.Yes Then Exit Sub
            For Each battIdx In Me.ptrGameData.Battles_g.HT.Keys()
                bt = ptrGameData.Battles_g.Item(battIdx)
                ' Only NotFinished battles are changed; results the user already chose are kept.
                If bt.BattleResult = BattleResult_cgd.NotFinished Then bt.BattleResult = BattleResult_cgd.Draw
            Next
        End If

        RaiseEvent AllBattlesFinished()
    End Sub
    ''' <summary>
    ''' Applies the clicked menu item's result to every selected battle, not only the one shown in
    ''' the tree, and refreshes each icon.
    ''' </summary>
    Private Sub BattleResult_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Me.lstBattles.SelectedItems.Count() = 0 Then
                Exit Sub
            End If
            Dim brs As BattleResultToolStripMenuItem = CType(sender, BattleResultToolStripMenuItem)
            Dim bt As Battle
            Dim lvwi As ListViewItem
            For Each lvwi In Me.lstBattles.SelectedItems
                bt = CType(lvwi.Tag(), Battle)
                bt.BattleResult = brs.BattleResult
                Me.ShowResultIcon(lvwi)
            Next
        Catch ex As Exception
            HandleException("ctlCombatResolution.BattleResult_Click", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Setting Checked on a child raises AfterCheck again, so checking a node cascades down through
    ''' the whole subtree. Unchecking a node clears its parent, and that cascades upward through the
    ''' ancestors. Unchecking a parent does not uncheck its children. Exceptions here are silently
    ''' ignored.
    ''' </summary>
    Private Sub tvwChits_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwChits.AfterCheck
        Dim chitandunitnode As TreeNode
        Try
            If e.Node.Checked() Then
                For Each chitandunitnode In e.Node.Nodes
                    chitandunitnode.Checked = True
                Next
            End If
            If Not e.Node.Checked() Then
                If e.Node.Parent IsNot Nothing Then e.Node.Parent.Checked() = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The ownership item's enabled state is recomputed from the current check marks just before
    ''' the menu opens.
    ''' </summary>
    Private Sub tvwChits_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwChits.MouseUp
        Try
            If (e.Button = Windows.Forms.MouseButtons.Right) Then
                CheckInstallationOnlySelected()
                Me.mnuKill.Show(Me.tvwChits, e.Location)
            End If
        Catch ex As Exception
            HandleException("ctlCombatResolution.twvChits_MouseUp", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Walks from each faction root; ApplyDeadStatus recurses, so checked nodes at any depth are
    ''' killed. Because checking cascades down, a checked battlegroup takes its members with it.
    ''' </summary>
    Private Sub mnuKillMember_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKillMember.Click
        Try
            Dim cnm As CampaignerItemTreeNode
            Dim cnmi As CampaignerItemTreeNode
            For Each cnm In Me.tvwChits.Nodes
                If cnm.ItemType() = CampaignerItem_cgd.Faction Then

                    For Each cnmi In cnm.Nodes
                        ApplyDeadStatus(cnmi)
                    Next
                End If
            Next
        Catch ex As Exception
            HandleException("ctlCombatResolution.MemberStatus_Click", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Saves the member's current status in PreviousStatus before marking it Dead, so Restore can
    ''' undo the change. Only one level is kept: killing an already dead member stores Dead, and
    ''' Restore then keeps it Dead. Children are visited whether or not this node is checked.
    ''' </summary>
    Private Sub ApplyDeadStatus(ByRef no As CampaignerItemTreeNode)
        Try
            If no.Checked() Then
                CType(no.Item, ChitMember).PreviousStatus = CType(no.Item, ChitMember).Status()
                CType(no.Item, cmplib01.ChitMember).Status() = GroundUnitStatus_cgd.Dead
                If no.ItemType = CampaignerItem_cgd.Installation Then
                    no.ImageIndex = 5
                    no.SelectedImageIndex = 5
                Else
                    no.ImageIndex = 2
                    no.SelectedImageIndex = 2
                End If
            End If
            Dim cnmi As CampaignerItemTreeNode
            For Each cnmi In no.Nodes
                ApplyDeadStatus(cnmi)
            Next
        Catch ex As Exception
            HandleException("ctlCombatResolution.ApplyDeadStatus", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Puts back the saved status for each checked node at any depth and resets its icon to the
    ''' living image. Battlegroups go back to their named icon, whose key equals the node text set
    ''' in Populate and insertChildren.
    ''' </summary>
    Private Sub ApplyPreviousStatus(ByRef no As CampaignerItemTreeNode)
        Try
            If no.Checked() Then
                CType(no.Item, cmplib01.ChitMember).Status = CType(no.Item, cmplib01.ChitMember).PreviousStatus()
                If CType(no.Item, ChitMember).UnitType() = GroundChitClass_cgd.Battlegroup Then
                    no.ImageKey = no.Text
                    no.SelectedImageKey = no.Text
                ElseIf no.ItemType = CampaignerItem_cgd.Installation Then
                    no.ImageIndex = 4
                    no.SelectedImageIndex = 4
                Else
                    no.ImageIndex = 3
                    no.SelectedImageIndex = 3
                End If
            End If
            Dim cnmi As CampaignerItemTreeNode
            For Each cnmi In no.Nodes
                ApplyPreviousStatus(cnmi)
            Next
        Catch ex As Exception
            HandleException("ctlCombatResolution.ApplyPreviousStatus", ex)
        End Try
    End Sub
    Private Sub mnuRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRestore.Click
        Try
            Dim cnm As CampaignerItemTreeNode
            Dim cnmi As CampaignerItemTreeNode
            For Each cnm In Me.tvwChits.Nodes
                If cnm.ItemType() = CampaignerItem_cgd.Faction Then

                    For Each cnmi In cnm.Nodes
                        ApplyPreviousStatus(cnmi)
                    Next
                End If
            Next
        Catch ex As Exception
            HandleException("ctlCombatResolution.MemberStatus_Click", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Runs on both faction roots. Only their direct children are examined, which is where Populate
    ''' places installations. The roots are taken before the first swap rebuilds the tree, so the
    ''' second root's check marks are still read.
    ''' </summary>
    Private Sub mnuOwner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOwner.Click
        Try
            Dim cnm As CampaignerItemTreeNode
            For Each cnm In Me.tvwChits.Nodes.Cast(Of CampaignerItemTreeNode)().ToArray()
                SwapInstallationOwnership(cnm)
            Next
        Catch ex As Exception
            HandleException("ctlCombatResolution.MemberStatus_Click", ex)
        End Try
    End Sub
    ''' <summary>
    ''' For each checked installation directly under cnode, flips its owner between the two factions
    ''' at tree positions 0 and 1. Any owner other than the first root's faction becomes that
    ''' faction. If anything flipped, the tree is rebuilt from the first selected battle, which
    ''' moves the installation under its new root and clears all check marks. A rebuild needs a
    ''' selected battle; without one the error goes to HandleException.
    ''' </summary>
    Private Sub SwapInstallationOwnership(ByRef cnode As CampaignerItemTreeNode)
        Try
            Dim bFoundSelected As Boolean = False
            Dim cnmi As CampaignerItemTreeNode

            ' try to avoid childless parents
            Try
                If cnode.Nodes.Count() = 0 Then
                    Exit Sub
                End If
            Catch ex As Exception
                Exit Sub
            End Try

            For Each cnmi In cnode.Nodes
                If cnmi.ItemType = CampaignerItem_cgd.Installation AndAlso cnmi.Checked Then
                    Dim fact1 As Faction = CType(CType(Me.tvwChits.Nodes.Item(0), CampaignerItemTreeNode).Item, Faction)
                    Dim fact2 As Faction = CType(CType(Me.tvwChits.Nodes.Item(1), CampaignerItemTreeNode).Item, Faction)
                    If CType(cnmi.Item, InstallationChit).OwningFaction.Equals(fact1) Then
                        CType(cnmi.Item, InstallationChit).OwningFaction = fact2
                    Else
                        CType(cnmi.Item, InstallationChit).OwningFaction = fact1
                    End If
                    bFoundSelected = True
                End If
            Next
            If bFoundSelected Then
                Populate(Me.lstBattles.SelectedItems.Item(0).Tag)
            End If
        Catch ex As Exception
            HandleException("ctlCombatResolution.SwapInstallationOwnership", ex)
        End Try
    End Sub

#End Region
End Class
