' Edits a battlegroup's order of battle in a modal dialog: the tree lists each unit-type member as
' a top-level node with its elements as children, and a context menu built from the game's element
' classes and types adds elements to the selected unit. Element additions and deletions change the
' members' element lists at once, while the battlegroup's member list, name and override point
' value are written only by btnOK. Populate snapshots each member's elements, and ShowDialog puts
' them back when the dialog ends cancelled. CalculatePV reruns after every tree change to refresh
' the shown point value.
Imports cmplib01

Public Class frmOOBBG
    Private ptrBG As BattlegroupChit
    Private ptrGame As CampaignerGameData
    Private _actionCancelled As Boolean
    ''' <summary>
    ''' Snapshot of each listed member's element collection, keyed by the member object, taken in
    ''' Populate before any edit so a cancel can reassign it.
    ''' </summary>
    Private _elementsAtStart As New Dictionary(Of ChitUnitTypeMember, GroupableElements)


    ''' <summary>
    ''' Shows the dialog modally. Unit types must be listed before Populate, because tree icons are
    ''' looked up by position in lstUnitTypes and imlIcons. The form closes undisposed from ShowDialog,
    ''' so the caller can read ActionCancelled afterwards. A cancel gives each member back the
    ''' elements it had when the dialog opened.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByRef _bg As BattlegroupChit, ByRef game As CampaignerGameData)

        ptrBG = _bg
        ptrGame = game
        Call ListUnitTypes()
        Call Populate()
        Call BuildPopup()

        ' Preset to cancelled so that closing by any route other than a successful OK, such as the
        ' title-bar close box, counts as a cancel.
        _actionCancelled = True
        Me.ShowDialog()
        If _actionCancelled Then
            ' Only members that were in the battlegroup when the dialog opened are in the
            ' snapshot; units added with btnAdd never reach ptrBG on a cancel, so they need no
            ' restore.
            For Each kept In _elementsAtStart
                kept.Key.elements = kept.Value
            Next
        End If
    End Sub
    Private Sub Populate()

        Dim mbr As ChitMember
        Dim node As CampaignerItemTreeNode
        Try

            tvwBG.Nodes.Clear()
            ' get a list of members and stick them in the tvw
            For Each mbr In ptrBG.members
                ' Members of any other UnitType get no node, and since btnOK rebuilds the member
                ' list from the tree nodes, they are not carried over on OK.
                If mbr.UnitType = GroundChitClass_cgd.Unit Then
                    ' The clone is stored before the tree is built, so later edits to the live
                    ' elements list leave this copy as it was.
                    _elementsAtStart(CType(mbr, ChitUnitTypeMember)) = CType(mbr, ChitUnitTypeMember).elements.Clone()
                    node = New CampaignerItemTreeNode
                    node.Item = mbr
                    node.ItemType = CampaignerItem_cgd.ElementGroup
                    node.Text = CType(CType(mbr, ChitUnitTypeMember).ptrUnitType, GroundChitType).TypeName
                    node.ImageIndex = imageIndexByTypeName(CType(CType(mbr, ChitUnitTypeMember).ptrUnitType, GroundChitType).TypeName)
                    node.SelectedImageIndex = node.ImageIndex
                    For Each element As Element In CType(mbr, ChitUnitTypeMember).elements
                        Dim grpnode As New CampaignerItemTreeNode
                        grpnode.Item = element
                        grpnode.ItemType = CampaignerItem_cgd.Element
                        grpnode.Text = element.ElementTypeName
                        ' A count above one adds a prefix, so three elements of cost 4 show as "3x
                        ' Name [4]" and a single one as "Name [4]".
                        If element.Count > 1 Then
                            grpnode.Text = CStr(element.Count) & "x " & element.ElementTypeName & " [" & element.ElementBaseCost & "]"
                        Else
                            grpnode.Text = element.ElementTypeName & " [" & element.ElementBaseCost & "]"
                        End If
                        node.Nodes.Add(grpnode)
                    Next
                    tvwBG.Nodes.Add(node)
                End If
            Next
            picIcon.Image = ptrBG.icon
            txtBGName.Text = ptrBG.Name
            ' Zero stands for no override; then the label shows the computed total, otherwise the
            ' checkbox and spinner are loaded and CalculatePV is not run here.
            If ptrBG.overridePointValue = 0 Then
                Call CalculatePV()
            Else
                chkUseOverride.Checked = True
                numOverridePV.Value = CDec(ptrBG.overridePointValue)
            End If
        Catch ex As Exception
            HandleException("frmOOBG.Populate", ex)
        End Try


    End Sub

    ''' <summary>
    ''' Returns the 1-based position of the first unit type in lstUnitTypes with a matching
    ''' TypeName, e.g. the third entry gives 3, matching btnAdd's SelectedIndex + 1 and leaving
    ''' image slot 0 to element nodes; no match gives 0.
    ''' </summary>
    Private Function imageIndexByTypeName(ByVal name As String) As Integer
        Dim index As Integer

        Try
            For Each UT As UnitType In lstUnitTypes.Items
                index += 1
                If CType(UT, GroundChitType).TypeName = name Then
                    Return index
                End If
            Next
            Return 0
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
            Return 0
        End Try

    End Function

    Public ReadOnly Property ActionCancelled() As Boolean
        Get
            Return _actionCancelled
        End Get
    End Property
    ''' <summary>
    ''' Adds each unit type to the list and its icon to imlIcons in the same order, which is what
    ''' lets a list position be turned into an image index; it must run before Populate.
    ''' </summary>
    Private Sub ListUnitTypes()
        Dim UT As UnitType

        Try
            For Each UT In ptrGame.UnitTypes
                lstUnitTypes.Items.Add(UT)
                imlIcons.Images.Add(UT.Icon("Owner"))
            Next
        Catch ex As Exception
            HandleException("frmOOBBG.ListUnitTypes", ex)
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Cleared first so the paths below can set it back; an exception caught below still closes
        ' with it False.
        _actionCancelled = False

        Try
            ' Without an icon the method returns before Me.Close, so the dialog stays open for the
            ' user to pick one.
            If picIcon.Image Is Nothing Then
                MessageBox.Show("You must set an icon for the Battlegroup before closing this window.", "Select Icon")
                _actionCancelled = True
                Return
            End If

            ' An empty tree still clears the members and saves the name and override, but reports
            ' the dialog as cancelled to the caller.
            If tvwBG.Nodes.Count = 0 Then
                _actionCancelled = True
            End If
            ' The member list is rebuilt from the top-level nodes in tree order, so deleted groups
            ' drop out and added groups join only here.
            ptrBG.members.Clear()
            For Each node As CampaignerItemTreeNode In tvwBG.Nodes
                If node.ItemType = CampaignerItem_cgd.ElementGroup Then
                    ptrBG.members.add(node.Item)
                End If
            Next
            ptrBG.Name = txtBGName.Text
            If chkUseOverride.Checked Then
                ptrBG.overridePointValue = CSng(numOverridePV.Value)
            Else
                ptrBG.overridePointValue = 0
            End If
            ' Run after members and override are set, so the battlegroup's derived properties
            ' reflect the new contents.
            ptrBG.calculateProperties()

        Catch ex As Exception
            HandleException("frmOOBBG.OK", ex)
        End Try
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        _actionCancelled = True
        Me.Close()

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If lstUnitTypes.SelectedItem Is Nothing Then Exit Sub
        Try
            ' The new member exists only in the tree until OK; it starts with no elements and
            ' takes the game's currently selected faction.
            Dim newtype As New ChitUnitTypeMember
            newtype.ptrUnitType = lstUnitTypes.SelectedItem
            newtype.Name = CType(newtype.ptrUnitType, GroundChitType).TypeName
            newtype.OwningFaction = ptrGame.selectedFaction
            Dim newrule As Rule
            Dim rule As RuleType
            For Each rule In CType(newtype.ptrUnitType, GroundChitType).GCRules
                ' note - no rule overrides for subunits allowed!
                newrule = New Rule
                newrule.ptrRule = rule
                ' Each rule of the unit type is attached with one use left.
                newrule.usesRemaining = 1
                newtype.chitRules.add(newrule)
            Next

            Dim newnode As New CampaignerItemTreeNode
            newnode.Text = newtype.Name
            newnode.Item = newtype
            newnode.ItemType = CampaignerItem_cgd.ElementGroup
            tvwBG.Nodes.Add(newnode)
            ' Same 1-based list-to-image mapping that imageIndexByTypeName uses for members loaded
            ' in Populate.
            newnode.ImageIndex = lstUnitTypes.SelectedIndex + 1
            newnode.SelectedImageIndex = lstUnitTypes.SelectedIndex + 1
            Call CalculatePV()

        Catch ex As Exception
            HandleException("frmOOBG.Add", ex)
        End Try

    End Sub

    Private Sub lstUnitTypes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUnitTypes.SelectedIndexChanged
        If lstUnitTypes.SelectedItem Is Nothing Then Exit Sub
        ' Picking a unit type preloads the override spinner with that type's suggested point
        ' value, whether or not the override is checked.
        numOverridePV.Value = CDec(CType(lstUnitTypes.SelectedItem, UnitType).SuggestedPointValue)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If tvwBG.SelectedNode Is Nothing Then Exit Sub
        ' delete comes from either a right-click menu or a hotkey
        Call DeleteSelectedItem()
    End Sub
    ''' <summary>
    ''' An element node is also taken out of its parent member's element list, while a group node
    ''' only leaves the tree and so leaves the battlegroup when OK rebuilds the members.
    ''' </summary>
    Private Sub DeleteSelectedItem()

        If CType(tvwBG.SelectedNode, CampaignerItemTreeNode).ItemType = CampaignerItem_cgd.Element Then
            Dim node As TreeNode = tvwBG.SelectedNode.Parent
            With CType(node, CampaignerItemTreeNode)
                CType(.Item, ChitUnitTypeMember).elements.Remove( _
                    CType(tvwBG.SelectedNode, CampaignerItemTreeNode).Item)
            End With
        End If
        tvwBG.SelectedNode.Remove()
        Call CalculatePV()

    End Sub
    ''' <summary>
    ''' Total is each group's suggested unit-type value plus Count times ElementBaseCost of every
    ''' element, e.g. 50 plus 3x4 plus 1x10 gives 72; callers use only the label update, not the
    ''' return value.
    ''' </summary>
    Private Function CalculatePV() As Integer

        Dim node As CampaignerItemTreeNode
        Dim member As GroupableElement
        Dim points As Integer = 0
        Dim unit As ChitUnitTypeMember

        Try

            For Each node In tvwBG.Nodes
                If node.ItemType = CampaignerItem_cgd.ElementGroup Then
                    unit = CType(node.Item, ChitUnitTypeMember)
                    points += CType(unit.ptrUnitType, UnitType).SuggestedPointValue
                    For Each member In unit.elements
                        points += (member.Count * member.ElementBaseCost)
                    Next
                End If
            Next node

            lblBGPointValue.Text = "BG Point Value: " & CStr(points)
            CalculatePV = points

        Catch ex As Exception
            HandleException("frmOOBG.CalculatePV", ex)
        End Try

    End Function

    Private Sub picIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picIcon.Click
        ' The icon is written to the battlegroup right away, not at OK, and the cancel restore in
        ' ShowDialog does not cover it.
        SetIcon(ptrBG.icon)
        picIcon.Image = ptrBG.icon
    End Sub
    Private Sub SetIcon(ByRef ico As Bitmap)

        Dim [of] As New OpenFileDialog

        [of].Filter = "Image Files(*.BMP;*.JPG;*.GIF;*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG"
        [of].ShowDialog()
        Dim iPath As String = [of].FileName

        ' A dismissed file dialog leaves FileName empty, so the current icon is kept.
        If iPath = "" Then Exit Sub

        Try
            ico = CType(Bitmap.FromFile(iPath), Bitmap)
        Catch ex As Exception
            MsgBox("Could not load image. Please check to make sure you have a valid image file.", MsgBoxStyle.Critical, "Could Not Load Image")
        End Try

    End Sub

    ''' <summary>
    ''' Builds one submenu per element class holding every element type whose class name matches,
    ''' with the ElementType kept in Tag for ClickElementMenu; a class with no matching types still
    ''' gets an empty submenu.
    ''' </summary>
    Private Sub BuildPopup()

        Try
            Dim eTypeMenu As ToolStripMenuItem
            Dim eMenuItem As ToolStripMenuItem
            Dim eClass As ElementClass
            Dim eType As ElementType
            For Each eClass In ptrGame.ElementMan.DefinedElementClasses
                eMenuItem = New ToolStripMenuItem(eClass.ElementClassName)
                For Each eType In ptrGame.ElementMan.DefinedElementTypes
                    If eType.ElementClassName = eClass.ElementClassName Then
                        eTypeMenu = New ToolStripMenuItem(eType.ElementTypeName & " [" & eType.ElementPointValue & "]")
                        eTypeMenu.Tag = eType
                        eMenuItem.DropDownItems.Add(eTypeMenu)
                        AddHandler eTypeMenu.Click, AddressOf ClickElementMenu
                    End If
                Next eType
                ctxMenu.Items.Add(eMenuItem)
            Next eClass
            ' The string "-" adds a separator before the bulk-add entry.
            ctxMenu.Items.Add("-")
            Dim massAdder As New ToolStripMenuItem("Add Multiple Elements")
            AddHandler massAdder.Click, AddressOf ClickMassEditElementMenu
            ctxMenu.Items.Add(massAdder)

        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try

    End Sub

    Private Sub ClickMassEditElementMenu(ByVal sender As System.Object, ByVal e As EventArgs)
        Dim selecteditem As CampaignerItemTreeNode
        Try
            ' A selected element resolves to its parent unit and a selected unit to itself; any
            ' other node type leaves selecteditem Nothing and the handler exits.
            Select Case CType(tvwBG.SelectedNode, CampaignerItemTreeNode).ItemType
                Case CampaignerItem_cgd.Element
                    selecteditem = tvwBG.SelectedNode.Parent
                Case CampaignerItem_cgd.ElementGroup
                    selecteditem = tvwBG.SelectedNode
            End Select
            If selecteditem Is Nothing Then Exit Sub

            ' The picker receives the member itself, so any element changes it makes are seen on
            ' the member after it returns.
            Dim picker As New frmElementPicker(ptrGame, CType(selecteditem.Item, ChitUnitTypeMember))
            picker.ShowDialog()

            Dim unitt As ChitUnitTypeMember = selecteditem.Item
            ' Child nodes are rebuilt from the unit's element list as it stands after the picker
            ' returns.
            selecteditem.Nodes.Clear()
            For Each element As GroupableElement In unitt.elements
                Dim newele As New CampaignerItemTreeNode
                newele.Item = element
                newele.ItemType = CampaignerItem_cgd.Element
                If element.Count > 1 Then
                    newele.Text = CStr(element.Count) & "x " & element.ElementTypeName & " [" & element.ElementBaseCost & "]"
                Else
                    newele.Text = element.ElementTypeName & " [" & element.ElementBaseCost & "]"
                End If
                newele.ImageIndex = 0
                newele.SelectedImageIndex = 0
                selecteditem.Nodes.Add(newele)
            Next
            Call CalculatePV()

        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub

    Private Sub ClickElementMenu(ByVal sender As System.Object, ByVal e As EventArgs)
        Dim selecteditem As CampaignerItemTreeNode
        Try

            Select Case CType(tvwBG.SelectedNode, CampaignerItemTreeNode).ItemType
                Case CampaignerItem_cgd.Element
                    selecteditem = tvwBG.SelectedNode.Parent
                Case CampaignerItem_cgd.ElementGroup
                    selecteditem = tvwBG.SelectedNode
            End Select
            If selecteditem Is Nothing Then Exit Sub

            ' A new element always starts with a count of 1, so choosing the same type again adds
            ' a second entry rather than raising a count.
            Dim ele As New GroupableElement(CType(CType(sender, ToolStripMenuItem).Tag, ElementType), 1)
            Dim newele As New CampaignerItemTreeNode
            newele.Item = ele
            newele.ItemType = CampaignerItem_cgd.Element
            newele.Text = ele.ElementTypeName & " [" & ele.ElementBaseCost & "]"
            newele.ImageIndex = 0
            newele.SelectedImageIndex = 0
            ' The element goes into both the member's list and the tree so CalculatePV, which
            ' reads the member's list, and the displayed nodes agree.
            CType(selecteditem.Item, ChitUnitTypeMember).elements.add(ele)
            selecteditem.Nodes.Add(newele)
            Call CalculatePV()

        Catch ex As Exception
            HandleException("frmOOBG.ClickElementMenu", ex)
        End Try
    End Sub

    Private Sub tvwBG_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvwBG.KeyUp
        If tvwBG.SelectedNode Is Nothing Then Exit Sub
        Try
            ' The Delete key takes the same path as btnDelete; any exception from it is swallowed.
            If e.KeyCode = Keys.Delete Then
                Call DeleteSelectedItem()
            End If
        Catch ex As Exception
            ' do nuttin
        End Try

    End Sub

    Private Sub tvwBG_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwBG.NodeMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If tvwBG.SelectedNode Is Nothing Then Exit Sub
            ' The menu opens at the click point within the tree, and its handlers act on
            ' tvwBG.SelectedNode, not on e.Node.
            ctxMenu.Show(tvwBG, e.X, e.Y)
        End If

    End Sub

    Private Sub chkUseOverride_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseOverride.CheckedChanged
        ' The spinner is editable only while the override is checked, and btnOK reads its value
        ' only in that case.
        If chkUseOverride.Checked Then
            numOverridePV.Enabled = True
        Else
            numOverridePV.Enabled = False
        End If
    End Sub
End Class
