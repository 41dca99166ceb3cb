Imports cmplib01

''' <summary>
''' Edits one base battlegroup as a tree. The base group is the single root node, with
''' sub-battlegroups and units below it and elements below units. AfterSelect keeps
''' selectedBattleGroup, selectedUnit and selectedBattleGroupNode in step with the tree, and the add
''' and remove handlers read them.
''' </summary>
Public Class ctlCreateGroup
    ''' <summary>
    ''' Raised when an order-of-battle group is to be deployed as a base group itself rather than
    ''' added under this one.
    ''' </summary>
    Public Event DeployOOBAsBG(ByRef OOBUnit As cmplib01.BattlegroupChit)
    ''' <summary>
    ''' Indexes into imlTreeIcons. They must follow the key order set in the designer: 0 selected, 1
    ''' battlegroup, 2 unit, 3 element group, 4 element, 5 element option.
    ''' </summary>
    Private Const c_SELECTEDTREEITEM As Int32 = 0
    Private Const c_BATTLEGROUPITEM As Int32 = 1
    Private Const c_UNITITEM As Int32 = 2
    Private Const c_ELEMENTGROUPITEM As Int32 = 3
    Private Const c_ELEMENTITEM As Int32 = 4
    Private Const c_ELEMENTOPTION As Int32 = 5
    Private ptrGame As cmplib01.CampaignerGameData
    Private _BaseBattleGroup As cmplib01.BattlegroupChit
    Private _moveTypeNames() As String
    Private ptrDeploymentzone As cmplib01.DeploymentZone
    Private selectedBattleGroup As cmplib01.BattlegroupChit
    Private selectedUnit As cmplib01.ChitUnitTypeMember
    Private selectedNode As cmplib01.CampaignerItemTreeNode
    Private selectedBattleGroupNode As cmplib01.CampaignerItemTreeNode
    Private prevSelectedNode As cmplib01.CampaignerItemTreeNode
    Private clearAllele As ToolStripItem
    Private editMultipleEle As ToolStripItem
    Private _defaultBGIcon As Image
    Private _forceOOB As Boolean = False
    ''' <summary>
    ''' Result code for IsValid.
    ''' </summary>
    Public Enum InvalidReason_e
        valid = 0
        nounits = 1
        noname = 2
    End Enum
    Public Property defaultBGIcon() As Bitmap
        Get
            Return _defaultBGIcon
        End Get
        Set(ByVal value As Bitmap)
            _defaultBGIcon = value
        End Set
    End Property
    ''' <summary>
    ''' Setting this disables Add Unit whatever the value. AfterSelect re-enables it on a
    ''' battlegroup only while this is False.
    ''' </summary>
    Public Property forceOOB() As Boolean
        Get
            Return _forceOOB
        End Get
        Set(ByVal value As Boolean)
            _forceOOB = value
            btnAddUnit.Enabled = False
        End Set
    End Property
    ''' <summary>
    ''' Setting a non-null game shows its point cap and fills the element context menu.
    ''' </summary>
    Public Property Game() As cmplib01.CampaignerGameData
        Get
            Return ptrGame
        End Get
        Set(ByVal value As cmplib01.CampaignerGameData)
            ptrGame = value
            If Not ptrGame Is Nothing Then lblBGPC.Text = ptrGame.BattlegroupMaxPointValue()
            If Not ptrGame Is Nothing Then BuildPopup()
        End Set
    End Property
    Public Property moveTypeNames() As String()
        Get
            Return _moveTypeNames
        End Get
        Set(ByVal value As String())
            _moveTypeNames = value
        End Set
    End Property
    ''' <summary>
    ''' Setting a group rebuilds the whole tree. Populate reads ptrGame.ForceOOB, so Game must be
    ''' set first.
    ''' </summary>
    Public Property BaseBattleGroup() As cmplib01.BattlegroupChit
        Get
            Return _BaseBattleGroup
        End Get
        Set(ByVal value As cmplib01.BattlegroupChit)
            _BaseBattleGroup = value
            If Not _BaseBattleGroup Is Nothing Then Me.Populate()
        End Set
    End Property
    Public Property DeploymentZone() As cmplib01.DeploymentZone
        Get
            Return ptrDeploymentzone
        End Get
        Set(ByVal value As cmplib01.DeploymentZone)
            ptrDeploymentzone = value
        End Set
    End Property
    ''' <summary>
    ''' Rebuilds the tree from _BaseBattleGroup. Selecting node 0 fires AfterSelect, which calls
    ''' ListProperties, so moveTypeNames, DeploymentZone and Game should already be set.
    ''' </summary>
    Private Sub Populate()
        Try
            '== Do this to start
            Me.tvwBattlegroupView.Nodes.Clear()
            Me.tvwBattlegroupView.Nodes.Add(Me.PopulateBattlegroup(_BaseBattleGroup))
            '== Select the base group, and position our pointer to the base group
            Me.tvwBattlegroupView.SelectedNode = Me.tvwBattlegroupView.Nodes(0)
            ' The game's ForceOOB disables both unit buttons. AfterSelect turns Add Unit back on
            ' for a battlegroup unless the forceOOB property is also set.
            If ptrGame.ForceOOB Then
                btnAddUnit.Enabled = False
                btnRemoveUnit.Enabled = False
            End If
        Catch ex As Exception

            modUnexpectedExceptionHandler.HandleException("ctlCreateGroup.Populate", ex)

        End Try


    End Sub
    ''' <summary>
    ''' Builds bg's node recursively: battlegroup members become child group nodes and every other
    ''' member becomes a unit node. On any exception the partly built node is dropped and a node
    ''' with an error text is returned instead.
    ''' </summary>
    Private Function PopulateBattlegroup(ByRef bg As cmplib01.BattlegroupChit) As cmplib01.CampaignerItemTreeNode
        Try
            PopulateBattlegroup = New cmplib01.CampaignerItemTreeNode
            PopulateBattlegroup.SelectedImageIndex = c_SELECTEDTREEITEM
            PopulateBattlegroup.ImageIndex = c_BATTLEGROUPITEM
            PopulateBattlegroup.Text = bg.Name
            PopulateBattlegroup.ItemType = cmplib01.CampaignerItem_cgd.Battlegroup
            PopulateBattlegroup.Item = bg
            Dim bgmem As cmplib01.ChitMember
            For Each bgmem In bg.members
                '== Add battlegroups and units
                If bgmem.UnitType = cmplib01.GroundChitClass_cgd.Battlegroup Then
                    PopulateBattlegroup.Nodes.Add(Me.PopulateBattlegroup(bgmem))
                Else
                    Me.PopulateUnits(PopulateBattlegroup, bgmem)
                End If
            Next
        Catch ex As Exception
            PopulateBattlegroup = New cmplib01.CampaignerItemTreeNode
            PopulateBattlegroup.Text = "Error - item not populated properly"
        End Try

    End Function
    ''' <summary>
    ''' Adds one unit node, with its elements below it, under bgNode.
    ''' </summary>
    Private Sub PopulateUnits(ByRef bgNode As cmplib01.CampaignerItemTreeNode, ByRef un As cmplib01.ChitUnitTypeMember)
        Try
            Dim unNode As New cmplib01.CampaignerItemTreeNode
            unNode.SelectedImageIndex = c_SELECTEDTREEITEM
            unNode.ImageIndex = c_UNITITEM
            unNode.ItemType = cmplib01.CampaignerItem_cgd.Unit
            unNode.Item = un
            unNode.Text = un.Name
            bgNode.Nodes.Add(unNode)
            ListElements(un, unNode)
        Catch ex As Exception
            Dim gpNode As New cmplib01.CampaignerItemTreeNode
            gpNode.Text = "Error - item not populated properly"
        End Try
    End Sub
#Region "list elements"
    ''' <summary>
    ''' Adds element nodes under node in three passes: group headers, then ungrouped elements, then
    ''' grouped elements placed under their header.
    ''' </summary>
    Private Sub ListElements(ByRef unit As cmplib01.ChitUnitTypeMember, ByRef node As cmplib01.CampaignerItemTreeNode)
        Try
            Dim grpNode As cmplib01.CampaignerItemTreeNode
            Dim elnode As cmplib01.CampaignerItemTreeNode
            Dim eletTreeNode As System.Windows.Forms.TreeNode
            Dim eletTreeNode2 As System.Windows.Forms.TreeNode
            Dim eloptNode As System.Windows.Forms.TreeNode
            Dim strElelist As String
            Dim ele As cmplib01.GroupableElement
            Dim elegrp As cmplib01.ElementGroup
            Dim eleopt As cmplib01.ElementOption
            Dim elements As cmplib01.GroupableElements

            elements = unit.elements
            '== If the unit has no elements, there's nothing to do
            If unit.elements.count() = 0 Then
                Exit Sub
            End If


            '== Add any element groups
            For Each elegrp In elements.Groups
                grpNode = New cmplib01.CampaignerItemTreeNode
                grpNode.Text = elegrp.GroupName
                grpNode.ItemType = cmplib01.CampaignerItem_cgd.ElementGroup
                grpNode.Item = elegrp
                grpNode.ImageIndex = c_ELEMENTITEM
                grpNode.SelectedImageIndex = c_SELECTEDTREEITEM
                node.Nodes.Add(grpNode)

            Next elegrp
            '== Add any ungrouped elements
            For Each ele In elements
                ' Elements whose GroupName is Nothing (added from the element menu) or the literal
                ' "<Ungrouped>" hang directly under node; all others are placed in the pass below.
                If ele.GroupName Is Nothing OrElse ele.GroupName = "<Ungrouped>" Then
                    elnode = New cmplib01.CampaignerItemTreeNode
                    strElelist = " "
                    For Each eleopt In ele.Options
                        eloptNode = New System.Windows.Forms.TreeNode
                        ' Example: option Flamer costing 5 gives "Flamer (5)".
                        eloptNode.Text = eleopt.ElementOptionTypeName & " (" & eleopt.ElementOptionPointCost() & ")"
                        eloptNode.SelectedImageIndex = c_SELECTEDTREEITEM
                        eloptNode.ImageIndex = c_ELEMENTOPTION
                        elnode.Nodes.Add(eloptNode)
                    Next eleopt
                    ' Example: Count 8, type Infantry, TotalCost 40 gives "8x Infantry (40)".
                    elnode.Text = ele.Count & "x " & ele.ElementTypeName & " (" & ele.TotalCost & ")"
                    elnode.ImageIndex = c_ELEMENTITEM
                    elnode.SelectedImageIndex = c_SELECTEDTREEITEM
                    elnode.ItemType = cmplib01.CampaignerItem_cgd.Element

                    elnode.Item = ele
                    node.Nodes.Add(elnode)

                End If

            Next ele
            '== Now put grouped elements into groups
            For Each ele In elements
                ' Matching is by display text against every direct child of node, not by the
                ' ElementGroup object.
                For Each eletTreeNode2 In node.Nodes
                    If ele.GroupName = eletTreeNode2.Text Then
                        elnode = New cmplib01.CampaignerItemTreeNode
                        strElelist = " "
                        For Each eleopt In ele.Options
                            eloptNode = New System.Windows.Forms.TreeNode
                            eloptNode.Text = eleopt.ElementOptionTypeName & " (" & eleopt.ElementOptionPointCost() & ")"
                            eloptNode.SelectedImageIndex = c_SELECTEDTREEITEM
                            eloptNode.ImageIndex = c_ELEMENTOPTION
                            elnode.Nodes.Add(eloptNode)
                        Next eleopt
                        elnode.Text = ele.Count & "x " & ele.ElementTypeName & " (" & ele.TotalCost & ")"
                        elnode.ImageIndex = c_ELEMENTOPTION
                        elnode.SelectedImageIndex = c_SELECTEDTREEITEM
                        elnode.ItemType = cmplib01.CampaignerItem_cgd.Element
                        elnode.Item = ele
                        eletTreeNode2.Nodes.Add(elnode)

                    End If
                Next eletTreeNode2
            Next ele

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("ctlCreateGroup.ListElements", ex)
        End Try


    End Sub
#End Region
#Region "Add and Remove Group"
    Private Sub btnAddBattleGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddBattleGroup.Click
        Try

            Me.AddBG()
        Catch ex As Exception

            modUnexpectedExceptionHandler.HandleException("btnAddBattleGroup.Click", ex)

        End Try

    End Sub
    Private Sub btnAddUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddUnit.Click
        Me.AddUnit()
    End Sub
    ''' <summary>
    ''' Unit nodes are ignored here. RemoveBG acts on selectedBattleGroup, which for an element node
    ''' is the group above its unit.
    ''' </summary>
    Private Sub btnRemoveBattlegroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveBattlegroup.Click
        '== Delete the selected unit from the selectedgroup
        If tvwBattlegroupView.SelectedNode Is Nothing Then
            Exit Sub
        End If
        If CType(tvwBattlegroupView.SelectedNode, cmplib01.CampaignerItemTreeNode).ItemType = cmplib01.CampaignerItem_cgd.Unit Then
            '== Don't delete units with this button
            Exit Sub
        End If
        '== Remove the selected group (i.e., the currently selected node)
        Me.RemoveBG(selectedBattleGroup)
    End Sub
    Private Sub btnAddOOBUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddOOBUnit.Click
        Me.AddOOB()
    End Sub
    ''' <summary>
    ''' Removes the selected unit from its group and the tree, then recalculates the selected and
    ''' base groups before refreshing the panel.
    ''' </summary>
    Private Sub btnRemoveUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveUnit.Click
        '== Delete the selected unit from the selectedgroup
        If tvwBattlegroupView.SelectedNode Is Nothing Then
            Exit Sub
        End If
        If selectedUnit Is Nothing Then
            Exit Sub
        End If
        selectedBattleGroup.members.remove(selectedUnit)
        '== Fix the treeview
        tvwBattlegroupView.SelectedNode.Remove()

        '== Calculate properties
        Me.CalculateProperties(selectedBattleGroup)
        Me.CalculateProperties(_BaseBattleGroup)
        Me.ListProperties()
    End Sub
    ''' <summary>
    ''' New battlegroups always go under the base group, in both its members and tree node 0,
    ''' whatever is selected.
    ''' </summary>
    Private Sub AddBG()
        Try
            If _BaseBattleGroup Is Nothing Then
                Exit Sub
            End If
            If Me.OKToAddTo(_BaseBattleGroup) = False Then
                Exit Sub
            End If
            '== Add a new battlegroup to the currently selected battlegroup
            ' 08/27/2009 Added default icon
            Dim newBG As cmplib01.BattlegroupChit
            Dim newBGTN As cmplib01.CampaignerItemTreeNode
            newBG = New BattlegroupChit
            newBG.members = New ChitMembers
            _BaseBattleGroup.members.add(newBG)
            newBG.Name = "New Battlegroup"
            ' Without a default icon the new group has no icon, and it then fails the icon check
            ' in OKToAddTo when selected for adding units.
            newBG.icon = _defaultBGIcon
            newBGTN = New CampaignerItemTreeNode
            newBGTN.ItemType = cmplib01.CampaignerItem_cgd.Battlegroup
            newBGTN.Item = newBG
            newBGTN.SelectedImageIndex = c_SELECTEDTREEITEM
            newBGTN.ImageIndex = c_BATTLEGROUPITEM
            newBGTN.Text = newBG.Name
            tvwBattlegroupView.Nodes(0).Nodes.Add(newBGTN)
            '== Calculate and list properties for the newly created battlegroup
            Me.CalculateProperties(selectedBattleGroup)
            Me.ListProperties()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("ctlCreateGroup.AddBG", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Lets the user pick an order-of-battle group and checks the point cap. It then either passes
    ''' the group on through DeployOOBAsBG or attaches it under the base group and takes it out of
    ''' the faction's order of battle.
    ''' </summary>
    Private Sub AddOOB()
        '=== Add an existing order of battle group
        Try
            If _BaseBattleGroup Is Nothing Then
                Exit Sub
            End If
            If Me.OKToAddTo(_BaseBattleGroup) = False Then
                Exit Sub
            End If
            ' Creation mode is passed to frmSelectOOB only while the base group has no members.
            Dim blnInCreationMode As Boolean = True
            If _BaseBattleGroup.members.Count > 0 Then
                blnInCreationMode = False
            End If
            Dim OOBG As New frmSelectOOB
            OOBG.ShowDialog(Me.ptrGame, _moveTypeNames, ptrDeploymentzone, blnInCreationMode)
            '== Get out if we didn't do anything (e.g., if the form was canceled)
            If OOBG.ActionCancelled = True Then
                Exit Sub
            End If

            '== BUgfix - recalc total group value
            Me._BaseBattleGroup.calculateProperties()
            Me._BaseBattleGroup.deployedpointvalue = Me._BaseBattleGroup.SuggestedPointValue
            Me._BaseBattleGroup.CurrentPV = Me._BaseBattleGroup.SuggestedPointValue
            Me._BaseBattleGroup.OOBGroup = True
            Me._BaseBattleGroup.OOBUnit = True
            OOBG.SelectedBG.calculateProperties()
            OOBG.SelectedBG.deployedpointvalue = OOBG.SelectedBG.SuggestedPointValue
            OOBG.SelectedBG.CurrentPV = OOBG.SelectedBG.SuggestedPointValue
            '== check max PV, and prevent adding to it if necessary
            If ptrGame.BattlegroupMaxPointValue > 0 Then
                If Me._BaseBattleGroup.deployedpointvalue + OOBG.SelectedBG.deployedpointvalue > ptrGame.BattlegroupMaxPointValue Then
                    MessageBox.Show("Adding this unit will push the battlegroup over the maximum allowed point value.", "Max Value", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            '== Deploy as the master with all subgroups/units as slaves
            If OOBG.DeployAsBaseGroup = True Then
                ' In this branch the group is neither added to the tree nor removed from the order
                ' of battle; the handler of DeployOOBAsBG takes it from here.
                RaiseEvent DeployOOBAsBG(OOBG.SelectedBG)

                '== Deploy as a slave of the current master group
            Else
                '== Get the actual order of battle given the input as an out parameter
                ' ==Set the OOBGroup flag to true, so we know where this battlegroup came from
                _BaseBattleGroup.members.add(OOBG.SelectedBG)
                ' OOBGroup lets RemoveBG hand this group back to the faction's order of battle.
                OOBG.SelectedBG.OOBGroup = True

                '== Make a new node that is 'associated' with the unit
                '== Add the new node to the treeview
                Dim newBG As New CampaignerItemTreeNode
                newBG.ItemType = cmplib01.CampaignerItem_cgd.Battlegroup
                newBG.Item = OOBG.SelectedBG
                newBG.SelectedImageIndex = c_SELECTEDTREEITEM
                newBG.ImageIndex = c_BATTLEGROUPITEM
                newBG.Text = OOBG.SelectedBG.Name
                tvwBattlegroupView.Nodes(0).Nodes.Add(newBG)
                ' Members of the picked group are shown as unit nodes under its new node.
                For Each u As cmplib01.ChitUnitTypeMember In OOBG.SelectedBG.members
                    populateUnits(newBG, u)
                Next
                OOBG.SelectedBG.OOBUnit = True

                '== Remove the item from the game's order of battle collection
                '== This seems a little awkward, but we don't want to bother 
                '== getting the ptr to the collection twice
                ptrGame.selectedFaction.OrderOfBattle.remove(OOBG.SelectedBG)


                '== Calculate and list properties for the newly created battlegroup
                Me.CalculateProperties(selectedBattleGroup)
                Me.ListProperties()
                Me.SetCurrentPV()
            End If
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("ctlCreateGroup.AddOOB", ex)
        End Try

    End Sub
    ''' <summary>
    ''' The checks run on selectedBattleGroup, which defaults to the base group when nothing is
    ''' selected. The selected item must not be a unit and must have an icon.
    ''' </summary>
    Private Function OKToAddTo(ByRef bg As cmplib01.BattlegroupChit) As Boolean
        If selectedBattleGroup Is Nothing Then
            selectedBattleGroup = BaseBattleGroup
        End If
        If selectedBattleGroup.UnitType = GroundChitClass_cgd.Unit Then
            MessageBox.Show("You can't add units to other units. You must select a battlegroup to add units to.", "Invalid Item", MessageBoxButtons.OK)
            Return False
        End If

        Try
            ' A missing icon makes icon.Equals throw, so the catch shows the same message. Both
            ' paths reject the add.
            If selectedBattleGroup.icon.Equals(Nothing) Then
                MessageBox.Show("You must select an icon for this battlgroup before continuing.", "Select Icon", MessageBoxButtons.OK)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("You must select an icon for this battlgroup before continuing.", "Select Icon", MessageBoxButtons.OK)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns True only when the base group and every direct sub-battlegroup have names and at
    ''' least one unit exists, either directly or one level down in a sub-battlegroup. A message is
    ''' shown on each failure, and any exception returns False with no message.
    ''' </summary>
    Public Function IsValid() As Boolean
        '== This function is called when we try to save the battlegroup
        '== Made a call to work around situations where groups could be empty
        '== and shown in the editor as non-empty
        Try

            Dim retval As InvalidReason_e = InvalidReason_e.nounits
            Dim CMem As cmplib01.ChitMember
            '== loop through each member. bomb out as false if we find a unit of class battlegroup
            For Each CMem In Me.BaseBattleGroup.members
                If CMem.UnitType = GroundChitClass_cgd.Battlegroup Then
                    '== if our battlegroup has another battlegroup as a member, the the battlegroup has to have a unit
                    Dim tmpBG As cmplib01.BattlegroupChit = CType(CMem, cmplib01.BattlegroupChit)
                    For Each CGM As cmplib01.ChitMember In tmpBG.members
                        If CGM.UnitType = GroundChitClass_cgd.Unit Then
                            retval = InvalidReason_e.valid
                            Exit For
                        End If
                    Next
                ElseIf CMem.UnitType = GroundChitClass_cgd.Unit Then
                    retval = InvalidReason_e.valid
                    Exit For
                End If
            Next
            ' The name checks run after the unit search and overwrite retval, so a group with no
            ' units and no name reports noname.
            If Me.BaseBattleGroup.Name = "" Then
                retval = InvalidReason_e.noname
            End If
            '== NEW: loop through each submember, ensure a name exists
            For Each CMem In Me.BaseBattleGroup.members
                If CMem.UnitType = GroundChitClass_cgd.Battlegroup Then
                    If CMem.Name = "" Then
                        retval = InvalidReason_e.noname
                    End If
                End If
            Next
            Select Case retval
                Case InvalidReason_e.valid
                    Return True
                Case InvalidReason_e.nounits
                    MessageBox.Show("Battlegroups must have at least one unit.", "Invalid Battlegroup", MessageBoxButtons.OK)
                    Return False
                Case InvalidReason_e.noname
                    MessageBox.Show("All Battlegroups must have a name.", "Invalid Battlegroup", MessageBoxButtons.OK)
                    Return False
            End Select
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Adds every unit chosen in frmUnitSelection to the selected battlegroup and its node. Cap
    ''' example: cap 500, current 450, chosen 60 gives 510, so nothing is added.
    ''' </summary>
    Private Sub AddUnit()
        Try

            '=== create a new UnitType chit, and a new typeNode. Add the typenode to the selected node (which should be a BattlegroupChit)
            Dim newUTNode As cmplib01.CampaignerItemTreeNode
            Dim newUnit As cmplib01.ChitUnitTypeMember
            Dim newRule As cmplib01.Rule
            Dim newType As cmplib01.ruletype
            If selectedBattleGroup Is Nothing Then
                Exit Sub
            End If
            If Me.OKToAddTo(selectedBattleGroup) = False Then
                Exit Sub
            End If
            '== get the type(s) from the frmUnit form. Only add and exit sub if CHECK not cancel on the frm is pushed
            Dim FrUnSel As New frmUnitSelection
            Dim newunitType As cmplib01.unittype
            FrUnSel.ShowDialog(ptrGame)
            If ptrGame.BattlegroupMaxPointValue > 0 Then
                '== Only check this if it's non-zero
                If _BaseBattleGroup.CurrentPV + FrUnSel.TotalPV > ptrGame.BattlegroupMaxPointValue Then
                    MessageBox.Show("Adding this unit will put the total value for the battlegroup above the maximum.", "Battlegroup Point Cap", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            For Each newunitType In FrUnSel.AllUnits
                newUnit = New cmplib01.ChitUnitTypeMember
                newUnit.ptrUnitType = newunitType
                newUnit.Name = newunitType.Name
                newUnit.OwningFaction = ptrGame.selectedFaction
                newUnit.OwningPlayer = ptrGame.selectedPlayer
                selectedBattleGroup.members.add(newUnit)

                '== create a newUnit node
                newUTNode = New cmplib01.CampaignerItemTreeNode
                newUTNode.ItemType = cmplib01.CampaignerItem_cgd.Unit
                newUTNode.Item = newUnit
                newUTNode.Text = newUnit.ptrUnitType.TypeName
                ' The node goes under selectedNode, the tree's current selection, which is the
                ' selected battlegroup's node here because Add Unit is off while a unit or element
                ' is selected.
                selectedNode.Nodes.Add(newUTNode)
                newUTNode.SelectedImageIndex = c_SELECTEDTREEITEM
                newUTNode.ImageIndex = c_UNITITEM
                '== traverse the rules from the newly created unit, adding them to the new unit
                For Each newtype In newunitType.GCRules
                    newRule = New cmplib01.Rule
                    newRule.ptrRule = newtype
                    ' Each rule starts with one use.
                    newRule.usesRemaining = 1
                    newUnit.chitRules.add(newRule)
                Next newType
            Next newunitType
            FrUnSel.Dispose()
            '== recalculate properties
            Me.CalculateProperties(selectedBattleGroup)
            Me.ListProperties()
            '== update the current PV for the whole battlegroup
            Me.CalculateProperties(_BaseBattleGroup)
            Me.SetCurrentPV()


            '== refresh display of values
            Me.ListProperties()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("ctlCreateGroup.AddUnit", ex)
        End Try

    End Sub
    ''' <summary>
    ''' An overridePointValue of 0 means no override, so CurrentPV follows SuggestedPointValue; any
    ''' other value wins. This is applied to both the selected and the base group. With no selected
    ''' group it goes to the exception handler.
    ''' </summary>
    Private Sub SetCurrentPV()
        Try

            '== Update the current point value of the selected battlegroup
            If selectedBattleGroup.overridePointValue = 0 Then
                selectedBattleGroup.CurrentPV = selectedBattleGroup.SuggestedPointValue
            Else
                selectedBattleGroup.CurrentPV = selectedBattleGroup.overridePointValue
            End If
            '== Also update the current point value of the base battlegroup
            If Me.BaseBattleGroup.overridePointValue = 0 Then
                BaseBattleGroup.CurrentPV = BaseBattleGroup.SuggestedPointValue
            Else
                BaseBattleGroup.CurrentPV = BaseBattleGroup.overridePointValue
            End If

            '== Update display
            lblBaseBGPV.Text = BaseBattleGroup.CurrentPV
            lblBGPointValue.Text = selectedBattleGroup.CurrentPV
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try

    End Sub
#End Region
    Private Sub CalculateProperties(ByRef ptrUnit As cmplib01.BattlegroupChit)
        ptrUnit.calculateProperties()
    End Sub
    ''' <summary>
    ''' Refreshes the panel from the selected and base groups. moveTypeNames needs an entry for
    ''' every movementClassID, and DeploymentZone and Game.selectedFaction must be set. Any failure
    ''' skips the remaining labels.
    ''' </summary>
    Private Sub ListProperties()
        Try
            txtBattlegroupName.Text = selectedBattleGroup.Name
            picOwner.Image = selectedBattleGroup.icon
            lblBGPointValue.Text = selectedBattleGroup.CurrentPV
            lblMovementSpeed.Text = selectedBattleGroup.movementSpeed
            lblMovementType.Text = _moveTypeNames(selectedBattleGroup.movementClassID)

            lblEffective.Text = "'" & _BaseBattleGroup.Name & "' Values"
            lblBaseBGPV.Text = BaseBattleGroup.CurrentPV
            lblBaseBGSpeed.Text = BaseBattleGroup.movementSpeed
            lblBaseBGMoveType.Text = _moveTypeNames(BaseBattleGroup.movementClassID)

            lblDepZoneRemaining.Text = DeploymentZone.MaxTotalDeploy
            ' If the points are fractional, CInt rounds half to even, so 12.5 shows as 12.
            lblFactionRemaining.Text = CInt(Game.selectedFaction.FactionFreePoints)
            lblSizeValue.Text = Game.TextForSize(BaseBattleGroup.Size)

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("ctlCreateGroup.ListProperties", ex)
        End Try

    End Sub
    ''' <summary>
    ''' The base group can't be removed. Removal is from the base group's members only, and the tree
    ''' node removed is the current selection, so callers pass the group of the selected node.
    ''' </summary>
    Private Sub RemoveBG(ByRef BG As cmplib01.BattlegroupChit)
        Try

            '=== remove the currently selected node from the truck
            '== Do not alloew deletion of the base battlegroup
            If BG Is _BaseBattleGroup Then
                MessageBox.Show("You can not delete the base Battlegroup.", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub
            End If

            '== Add to the OOB Collection if it did originate in OOB
            If BG.OOBGroup Then
                ' Groups taken from the order of battle go back to it, reversing AddOOB.
                Game.selectedFaction.OrderOfBattle.add(BG)
            End If
            '== Remove from the base group collection of members
            _BaseBattleGroup.members.remove(BG)

            '== Remove from the treeview
            tvwBattlegroupView.SelectedNode.Remove()

            '== Set the PV for the battlegroups in the panel
            Me.SetCurrentPV()

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("ctlCreateGroup.RemoveBG", ex)

        End Try

    End Sub
    ''' <summary>
    ''' Removes Uni's item from the selected group and Uni from the tree, then clears selectedUnit
    ''' so element actions exit early.
    ''' </summary>
    Private Sub RemoveUnit(ByRef Uni As cmplib01.CampaignerItemTreeNode)
        If selectedUnit Is Nothing Then
            Exit Sub
        End If
        If selectedBattleGroup Is Nothing Then
            Exit Sub
        End If

        selectedBattleGroup.members.remove(Uni.Item)
        Uni.Remove()
        selectedUnit = Nothing
        Me.SetCurrentPV()

    End Sub
    ''' <summary>
    ''' Selection is derived from node depth: a battlegroup node is the group itself, a unit node's
    ''' parent is its group, and an element node's grandparent is its group. Element nodes are
    ''' therefore expected to sit directly under a unit node. clearAllele is only assigned by
    ''' BuildPopup, so selecting a unit or element before Game is set ends in the exception handler.
    ''' </summary>
    Private Sub tvwBattlegroupView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwBattlegroupView.AfterSelect

        Try

            selectedNode = tvwBattlegroupView.SelectedNode
            If tvwBattlegroupView.SelectedNode Is Nothing Then
                '== No selected node - no selected unit or battlegroup
                selectedUnit = Nothing
                selectedBattleGroup = Nothing
                btnRemoveUnit.Enabled = False
                Exit Sub
            End If
            '== If it's a battlegroup, set the selectedBattleGroup to the selected node
            If (CType(tvwBattlegroupView.SelectedNode, cmplib01.CampaignerItemTreeNode).ItemType = cmplib01.CampaignerItem_cgd.Battlegroup) Then
                '== If it is a battlegroup, set the battlegroup properties
                selectedBattleGroup = CType(tvwBattlegroupView.SelectedNode, cmplib01.CampaignerItemTreeNode).Item
                selectedBattleGroupNode = tvwBattlegroupView.SelectedNode
                selectedUnit = Nothing
                btnRemoveUnit.Enabled = False
                '== Can't add units if he's in forceOOB
                If _forceOOB = False Then btnAddUnit.Enabled = True
            ElseIf (CType(tvwBattlegroupView.SelectedNode, cmplib01.CampaignerItemTreeNode).ItemType = cmplib01.CampaignerItem_cgd.Unit) Then
                '== If it's a unit, set selectedBattlegroup to the Battlegroup above the unit
                selectedBattleGroup = CType(tvwBattlegroupView.SelectedNode.Parent, cmplib01.CampaignerItemTreeNode).Item
                selectedUnit = CType(tvwBattlegroupView.SelectedNode, cmplib01.CampaignerItemTreeNode).Item
                selectedBattleGroupNode = tvwBattlegroupView.SelectedNode.Parent
                '== If we selected a unit, enable the unittype button, and disable the unit and bg buttons
                btnAddUnit.Enabled = False
                btnRemoveUnit.Enabled = True
                clearAllele.Enabled = True
            ElseIf (CType(tvwBattlegroupView.SelectedNode, cmplib01.CampaignerItemTreeNode).ItemType = cmplib01.CampaignerItem_cgd.Element) Then
                '== If it's an element, set selectedBattlegroup to the Battlegroup above the unit, and SelectedUnit to the unit above the element
                selectedBattleGroup = CType(tvwBattlegroupView.SelectedNode.Parent.Parent, cmplib01.CampaignerItemTreeNode).Item
                selectedUnit = CType(tvwBattlegroupView.SelectedNode.Parent, cmplib01.CampaignerItemTreeNode).Item
                selectedBattleGroupNode = tvwBattlegroupView.SelectedNode.Parent.Parent
                '== If we selected a unit, enable the unittype button, and disable the unit and bg buttons
                btnAddUnit.Enabled = False
                btnRemoveUnit.Enabled = False
                clearAllele.Enabled = False
            End If
            '== Show the properties of the newly selected battlegroup
            ListProperties()
            tvwBattlegroupView.SelectedNode.BackColor = Color.Yellow
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("ctlCreateGroup.tvwBattlegroupView.AfterSelect", ex)

        End Try

    End Sub


    ''' <summary>
    ''' Renames the selected group live, along with its node and, for the base group, the values
    ''' header. ListProperties setting the text also fires this and writes the same name back.
    ''' </summary>
    Private Sub txtBattlegroupName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBattlegroupName.TextChanged
        '== Set the name of the unit
        If selectedBattleGroup Is Nothing Then
            Exit Sub
        End If
        selectedBattleGroup.Name = txtBattlegroupName.Text
        selectedBattleGroupNode.Text = txtBattlegroupName.Text
        If selectedBattleGroup Is _BaseBattleGroup Then
            lblEffective.Text = "'" & txtBattlegroupName.Text & "' Values"
        End If
    End Sub

    Private Sub picOwner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOwner.Click
        If selectedBattleGroup Is Nothing Then
            Exit Sub
        End If
        SetNewIcon(sender)
    End Sub
    ''' <summary>
    ''' A cancelled dialog or an unreadable file makes FromFile throw, and the catch leaves the
    ''' group icon unchanged. The stored icon is always read from picOwner.
    ''' </summary>
    Private Sub SetNewIcon(ByRef pic As PictureBox)
        Try
            Dim dlg As New System.Windows.Forms.OpenFileDialog
            dlg.Filter = "Picture Files | *.bmp; *.jpg; *.png"
            dlg.ShowDialog()
            pic.Image = Image.FromFile(dlg.FileName)
            If selectedBattleGroup Is Nothing Then
                Exit Sub
            Else
                selectedBattleGroup.icon = CType(picOwner.Image, Bitmap)
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub tvwBattlegroupView_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwBattlegroupView.BeforeSelect
        If tvwBattlegroupView.SelectedNode Is Nothing Then
            Exit Sub
        End If
        tvwBattlegroupView.SelectedNode.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Builds one submenu per element class holding that class's types, labelled "name [points]",
    ''' for example "Rifle [3]". Each item is tagged with its ElementType for ClickElementMenu. The
    ''' three fixed commands are appended after a separator.
    ''' </summary>
    Private Sub BuildPopup()
        '== Add headers for each class of ele
        '== Add each ele in that class as a submember of the header
        Dim eleClass As cmplib01.ElementClass
        Dim eletype As cmplib01.ElementType

        For Each eleClass In ptrGame.ElementMan.DefinedElementClasses
            '== Un grouped items will be alone w/o submenus
            Dim newClass As New ToolStripMenuItem(eleClass.ElementClassName)
            For Each eletype In ptrGame.ElementMan.DefinedElementTypes
                If eletype.ElementClassName = eleClass.ElementClassName Then
                    Dim newBaseElement As New ToolStripMenuItem(eletype.ElementTypeName & " [" & eletype.ElementPointValue() & "]")
                    newBaseElement.Tag = eletype
                    newClass.DropDownItems.Add(newBaseElement)
                    AddHandler newBaseElement.Click, AddressOf ClickElementMenu
                End If
            Next eletype
            ctxMenu.Items.Add(newClass)
        Next eleClass

        ctxMenu.Items.Add("-")
        editMultipleEle = ctxMenu.Items.Add("Element Manager", Nothing, AddressOf ClickEditMultipleEle)
        clearAllele = ctxMenu.Items.Add("Remove all elements", Nothing, AddressOf ClickElementClear)
        ctxMenu.Items.Add("Remove element", Nothing, AddressOf ClickRemoveElement)
    End Sub
    ''' <summary>
    ''' Opens the element picker for the selected unit, or for the unit above a selected element,
    ''' then rebuilds that unit node's children from its elements.
    ''' </summary>
    Private Sub ClickEditMultipleEle(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If selectedUnit Is Nothing Then
                Exit Sub
            End If
            Dim cn As cmplib01.CampaignerItemTreeNode = Nothing
            Dim unitChoice As cmplib01.ChitUnitTypeMember = Nothing
            Select Case CType(tvwBattlegroupView.SelectedNode, cmplib01.CampaignerItemTreeNode).ItemType
                Case cmplib01.CampaignerItem_cgd.Battlegroup
                    Exit Sub

                Case cmplib01.CampaignerItem_cgd.Unit
                    Dim elf As New cmplib01.frmElementPicker(ptrGame, selectedUnit)
                    elf.ShowDialog()
                    cn = CType(tvwBattlegroupView.SelectedNode, cmplib01.CampaignerItemTreeNode)
                    unitChoice = selectedUnit
                Case cmplib01.CampaignerItem_cgd.Element
                    Dim unitItem As cmplib01.ChitUnitTypeMember = CType(CType(tvwBattlegroupView.SelectedNode.Parent, cmplib01.CampaignerItemTreeNode).Item, cmplib01.ChitUnitTypeMember)
                    Dim elf As New cmplib01.frmElementPicker(ptrGame, unitItem)
                    elf.ShowDialog()
                    cn = CType(tvwBattlegroupView.SelectedNode.Parent, cmplib01.CampaignerItemTreeNode)
                    unitChoice = unitItem
            End Select
            If Not cn Is Nothing Then
                cn.Nodes.Clear()
                Dim cn1 As cmplib01.CampaignerItemTreeNode
                For Each ele As cmplib01.GroupableElement In unitChoice.elements
                    cn1 = New cmplib01.CampaignerItemTreeNode
                    ' A single element is shown without a count, for example "Rifle"; three show
                    ' as "3x Rifle".
                    If ele.Count = 1 Then
                        cn1.Text = ele.ElementTypeName
                    Else
                        cn1.Text = ele.Count & "x " & ele.ElementTypeName
                    End If
                    cn1.SelectedImageIndex = c_SELECTEDTREEITEM
                    cn1.ImageIndex = c_ELEMENTITEM
                    cn1.ItemType = cmplib01.CampaignerItem_cgd.Element
                    cn1.Item = ele
                    cn.Nodes.Add(cn1)
                Next

            End If

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Adds one element of the clicked type to selectedUnit and a node under the selected node. The
    ''' menu item's Tag must hold the ElementType set in BuildPopup.
    ''' </summary>
    Private Sub ClickElementMenu(ByVal sender As Object, ByVal e As System.EventArgs)
        '== One element has been clicked - we add it
        '== FIX: cmmand not add elements if no units are in a treeview
        Try

            If selectedUnit Is Nothing Then
                Exit Sub
            End If
            '== Set the clear menuitem to be disabled if it's on an element
            Select Case CType(tvwBattlegroupView.SelectedNode, cmplib01.CampaignerItemTreeNode).ItemType
                Case cmplib01.CampaignerItem_cgd.Battlegroup
                    Exit Sub

                Case cmplib01.CampaignerItem_cgd.Unit
                    clearAllele.Enabled = True
                Case cmplib01.CampaignerItem_cgd.Element
                    clearAllele.Enabled = False
            End Select
            If selectedUnit.UnitType = GroundChitClass_cgd.Battlegroup Then
                Exit Sub
            End If




            Dim eleCN As New cmplib01.CampaignerItemTreeNode
            Dim elt As cmplib01.ElementType = CType(sender, ToolStripMenuItem).Tag
            eleCN.ItemType = cmplib01.CampaignerItem_cgd.Element
            eleCN.Text = elt.ElementTypeName
            eleCN.ImageIndex = c_ELEMENTITEM
            eleCN.SelectedImageIndex = c_SELECTEDTREEITEM

            ' Each click adds a separate element with count 1 rather than raising an existing
            ' count.
            Dim ele As New cmplib01.GroupableElement(elt, 1)
            eleCN.Item = ele
            selectedUnit.elements.Add(ele)
            tvwBattlegroupView.SelectedNode.Nodes.Add(eleCN)

            Me.CalculateProperties(selectedBattleGroup)
            Me.SetCurrentPV()
            Me.ListProperties()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("frmOOBG.ClickElementMenu", ex)
        End Try


    End Sub
    ''' <summary>
    ''' Clears every element of selectedUnit and every child of the selected node, then refreshes
    ''' point values.
    ''' </summary>
    Private Sub ClickElementClear(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If selectedUnit Is Nothing Then
                Exit Sub
            End If
            '== Remove all elements from the unit
            selectedUnit.elements.Clear()
            Me.CalculateProperties(selectedBattleGroup)
            tvwBattlegroupView.SelectedNode.Nodes.Clear()
            Me.SetCurrentPV()
            Me.ListProperties()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("frmOOBG.ClickClearElements", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Expects an element node sitting directly under a unit node.
    ''' </summary>
    Private Sub ClickRemoveElement(ByVal sender As Object, ByVal e As System.EventArgs)
        '== remove the element represented by the currently selected node from the treeview, and the unit as well
        Try

            Dim cn As cmplib01.CampaignerItemTreeNode
            cn = tvwBattlegroupView.SelectedNode.Parent
            CType(cn.Item, cmplib01.ChitUnitTypeMember).elements.Remove(CType(tvwBattlegroupView.SelectedNode, cmplib01.CampaignerItemTreeNode).Item)
            tvwBattlegroupView.SelectedNode.Remove()
            Me.SetCurrentPV()
            Me.ListProperties()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("frmOOBG.ClickRemoveElement", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Right-click only opens the menu and does not change the selection, so menu actions apply to
    ''' the node selected before the click.
    ''' </summary>
    Private Sub tvwBattlegroupView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwBattlegroupView.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ctxMenu.Show(tvwBattlegroupView, e.X, e.Y)
        End If
    End Sub
End Class
