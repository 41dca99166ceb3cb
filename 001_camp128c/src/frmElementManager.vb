Imports System.Windows.Forms
Imports cmplib01

Public Class frmElementManager

    Private ptrGameData As CampaignerGameData
    Private ptrGroundChit As ChitUnitTypeMember

    Private InitialPV As Boolean

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub New(ByRef GameData As CampaignerGameData, ByRef Chit As ChitMember, Optional ByVal InitialPointValue As Boolean = False)
        Me.New()

        'This form is to be invoked only from a ground or air unit chit.
        'A ground unit chit is the default elements to be added if they key used is a ground key.
        '(NOTE: It should however be possible to add any type of element to 
        '       make various combinations...)
        InitialPV = InitialPointValue
        ptrGameData = GameData

        ' Throws InvalidCastException unless the chit passed in is a ChitUnitTypeMember; every
        ' element read and edit below goes through ptrGroundChit.
        ptrGroundChit = CType(Chit, ChitUnitTypeMember)

        ' Fill order matters: the element list reads the selected group from lstGroups, whose
        ' first entry is "<Ungrouped>".
        PopulateAddPanel()
        PopulateChitsElements()
        PopulateExistingOptionTypes()
        ListGroups()
        lstGroups.SelectedIndex = 0
    End Sub

    Private Sub PopulateAddPanel()
        'Put all existing element classes into cboElementClass.
        cboElementClass.Items.Clear()
        cboElementClass.Items.Add("(All Classes)")
        cboElementClass.Text = "(All Classes)"

        Dim ano As ElementClass
        For Each ano In ptrGameData.ElementMan.DefinedElementClasses
            cboElementClass.Items.Add(ano)
        Next

        PopulateExistingElementTypes(cboElementClass.Text)
        'Put all element types of selected class into lstElements.
    End Sub

    ''' <summary>
    ''' "(All Classes)" must be the same literal that PopulateAddPanel adds to the combo. Any other
    ''' text keeps only types whose ElementClassName equals the combo's displayed text, so an
    ''' ElementClass entry matches only if it displays as its class name.
    ''' </summary>
    Private Sub PopulateExistingElementTypes(Optional ByVal ofType As String = "(All Classes)")

        lstElements.Items.Clear()

        Dim an_eltype As ElementType

        For Each an_eltype In ptrGameData.ElementMan.DefinedElementTypes
            If ofType = "(All Classes)" Then
                lstElements.Items.Add(an_eltype)
            Else
                If an_eltype.ElementClassName = ofType Then
                    lstElements.Items.Add(an_eltype)
                End If
            End If
        Next

    End Sub

    Private Sub PopulateExistingOptionTypes(Optional ByVal ofType As String = "(All Classes)")
        'We can list all of the option types for everyone to select...

        'Clear all old options from the treeview (this may cause an error if the tvwElementOptionTypes
        '   is empty. Thus, enclose it in an unprotected code block in which errors are OK.
        Dim an_option As ElementOptionType

        Try
            tvwElementOptionTypes.Nodes.Clear()
        Catch
        End Try

        Dim tnode As TreeNode
        Dim new_tvnode As TreeNode

        For Each an_option In ptrGameData.ElementMan.DefinedElementOptions

            ' Option types are filtered by class the same way as element types, so changing the
            ' class filters both lists.
            If ofType = "(All Classes)" Then
                new_tvnode = New TreeNode(an_option.ElementOptionTypeName)
                tvwElementOptionTypes.Nodes.Add(new_tvnode)
            Else
                If an_option.ElementClassName = ofType Then
                    tnode = New TreeNode(an_option.ElementOptionTypeName)
                    tvwElementOptionTypes.Nodes.Add(tnode)
                End If
            End If

        Next
    End Sub

    Private Sub cboElementClass_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboElementClass.SelectedIndexChanged
        PopulateExistingElementTypes(cboElementClass.Text)
        PopulateExistingOptionTypes(cboElementClass.Text)
    End Sub

    Private Sub btnAddElement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddElement.Click
        'If chkAddOptions is checked we add the selected options also.
        If lstElements.SelectedItem IsNot Nothing Then
            AddElement(CType(lstElements.SelectedItem, ElementType), CInt(numAddCount.Value))
        Else
            MessageBox.Show("Select an element type from the list above.", "Select Element Type", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub btnRemoveElement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveElement.Click

        Try

            ' With nothing selected, SelectedItems(0) throws ArgumentOutOfRangeException and the
            ' empty Catch swallows it, so the click does nothing.
            If lvwExistingElements.SelectedItems(0) IsNot Nothing Then
                Dim an_item As ListViewItem = lvwExistingElements.SelectedItems(0)
                Dim an_ele As Element = CType(lvwExistingElements.SelectedItems(0).Tag, Element)
                ReduceCountOfElement(an_ele, CInt(numRemoveCount.Value))
                PopulateChitsElements()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ReduceCountOfElement(ByVal Ele As Element, ByVal reduceCount As Integer)
        ' Subtracts without checking the current count. numRemoveCount limits each step to 1
        ' through 5250.
        Ele.Count -= reduceCount
    End Sub

    Private Sub PopulateChitsElements()

        Try

            lvwExistingElements.Items.Clear()

            If lstGroups.SelectedItem Is Nothing Then
                lstGroups.SelectedItem = lstGroups.Items(0)
            End If

            Dim a_grouped_ele As GroupableElement
            For Each a_grouped_ele In ptrGroundChit.elements
                ' Only elements whose GroupName equals the selected group's display text are
                ' listed, so one group is shown at a time.
                If a_grouped_ele.GroupName = lstGroups.SelectedItem.ToString Then
                    ' Columns are Count, Element Name, PVe and PVt in that order.
                    ' btnRemoveElementOption_Click reads the name from SubItems(1), so the name
                    ' must stay in the second column.
                    Dim listViewItem As ListViewItem = New ListViewItem(CStr(a_grouped_ele.Count))
                    ' The Tag holds the element itself; remove, select and option edits act on
                    ' that object, not on the row text.
                    listViewItem.Tag = a_grouped_ele
                    listViewItem.SubItems.Add(a_grouped_ele.ElementTypeName)
                    listViewItem.SubItems.Add(CStr(a_grouped_ele.ElementBaseCost))
                    listViewItem.SubItems.Add(CStr(a_grouped_ele.TotalCost))
                    listViewItem.Tag = a_grouped_ele

                    lvwExistingElements.Items.Add(listViewItem)
                End If
            Next
        Catch ex As Exception
            HandleException("frmElementManager.PopulateChitsElements", ex)
        End Try
    End Sub

    Private Sub AddElement(ByVal elTypo As ElementType, ByVal count As Integer)

        'This should now automatically add an empty group if none exists.
        Dim newele As GroupableElement 'Maintaining backward compatibility
        newele = New GroupableElement

        If lstGroups.SelectedItem Is Nothing Then
            lstGroups.SelectedItem = lstGroups.Items(0)
        End If
        Dim group As ElementGroup = CType(lstGroups.SelectedItem, ElementGroup)
        newele.GroupName = group.GroupName

        newele.Count = count
        newele.Description = elTypo.ElementDescription
        newele.ElementTypeName = elTypo.ElementTypeName
        newele.ElementBaseCost = elTypo.ElementPointValue

        'Now, do we add the options?
        If chkAddOptions.Checked Then ApplyOptionsToElement(newele)
        ptrGroundChit.elements.Add(newele)

        PopulateChitsElements()

    End Sub

    Private Sub ApplyOptionsToElement(ByRef newEle As Element)
        'Add all options from tvwElementOptionsAdded to the new element.
        'So, start from the treeview and work our way ito the element...
        Dim a_node As TreeNode
        ' Checked nodes are matched to option types by their text. The first option type with that
        ' name is used, and each one added gets a count of 1.
        For Each a_node In tvwElementOptionTypes.Nodes
            If a_node.Checked = True Then
                'Now we look for an option type which has the same name:
                Dim an_opt As ElementOptionType
                For Each an_opt In ptrGameData.ElementMan.DefinedElementOptions
                    If an_opt.ElementOptionTypeName = a_node.Text Then
                        Dim new_eleopt As New ElementOption
                        new_eleopt.ElementOptionClassName = an_opt.ElementClassName
                        new_eleopt.ElementOptionCount = 1
                        new_eleopt.ElementOptionPointCost = an_opt.ElementPointCost
                        new_eleopt.ElementOptionTypeName = an_opt.ElementOptionTypeName
                        newEle.Options.Add(new_eleopt)
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub RemoveElement(ByVal elTypo As ElementType, ByVal count As Integer)
        Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'If this is the first time that we have been arrived, and no cancel button exists,
        'we must change the PV to a nonzero default (N_PV) because the PV code scans
        'for a zero PV in order to prvent manipulations that reduce the PV. Thus:
        If Not InitialPV Then SetCurrentPointValue()

        Me.Close()
    End Sub

    Private Sub SetCurrentPointValue()
        'Kludge to set to current PV (= TotalCost of elements).
        'Note: There is also code to permit someone to, say, change their elements without
        '      loading a nw chit by reducing the PV to n_pv.
        Dim a_ele As Element
        Dim myPV As Integer
        For Each a_ele In ptrGroundChit.elements
            ' Sums TotalCost over every element in the chit, across all groups. For example, rows
            ' with totals 90 and 40 give 130.
            myPV += a_ele.TotalCost
        Next
    End Sub

    Private Sub lvwExistingElements_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwExistingElements.SelectedIndexChanged
        SelectElement()
    End Sub

    Private Sub SelectElement()

        Try
            ' An empty selection reaches Item(0) and raises ArgumentOutOfRangeException, which the
            ' first Catch handles by clearing the options list.
            If lvwExistingElements.SelectedItems IsNot Nothing Then

                Dim which_element As Element = CType(lvwExistingElements.SelectedItems.Item(0).Tag, Element)
                PopulateElementsOptions(which_element)

            Else
                lstOptionsForSelectedElement.Items.Clear()
            End If
        Catch ex As ArgumentOutOfRangeException
            lstOptionsForSelectedElement.Items.Clear()
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try

    End Sub

    Private Sub PopulateElementsOptions(ByRef ele As Element)
        lstOptionsForSelectedElement.Items.Clear()

        'Display the selected elements options in the lstOptionsForSelectedElmenent.

        Dim an_option As ElementOption

        For Each an_option In ele.Options
            lstOptionsForSelectedElement.Items.Add(an_option)
        Next

    End Sub

    Private Sub btnRemoveElementOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveElementOption.Click

        If lstOptionsForSelectedElement.SelectedItem IsNot Nothing Then
            Try
                ' element_name is only read here. The option is removed from the element in the
                ' row's Tag.
                Dim element_name As String = lvwExistingElements.SelectedItems.Item(0).SubItems(1).Text
                Dim option_name As String = lstOptionsForSelectedElement.SelectedItem.ToString

                RemoveSelectedOptionFromElement(element_name, option_name)
            Catch ex As Exception
                HandleException("modCampaignerCommon", ex)
            End Try
        End If

    End Sub


    Private Sub RemoveSelectedOptionFromElement(ByVal elementName As String, ByVal optionName As String)
        'We remove the selected element on the right
        'from the element highlighted on the left.

        If lvwExistingElements.SelectedItems.Count = 0 Then Exit Sub

        Try
            Dim selected_element As Element = CType(lvwExistingElements.SelectedItems(0).Tag, Element)

            Dim an_option As ElementOption
            For Each an_option In selected_element.Options
                ' Matches by the list text, so this works only while an ElementOption displays as
                ' its ElementOptionTypeName. Only the first match is removed.
                If an_option.ElementOptionTypeName = optionName Then
                    selected_element.Options.Remove(an_option)
                    SelectElement()
                    ' Leaves the loop straight after the removal, so the changed collection is
                    ' never enumerated again.
                    Exit For
                End If
            Next

        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try

    End Sub

    Private Sub btnAddGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddGroup.Click
        Dim frmBasic As New frmBasicEntry("Enter Group Name", "[a-zA-Z_0-9]")
        frmBasic.ShowDialog()
        ' A cancelled entry adds no group.
        If frmBasic.Cancelled Then Exit Sub
        AddElementGroup(frmBasic.Data)
    End Sub

    Private Sub AddElementGroup(ByVal GroupName As String)
        Try
            Dim group As New ElementGroup
            group.GroupName = GroupName
            ptrGroundChit.elements.Groups.Add(group)
            ListGroups()
            lstGroups.SelectedItem = group
        Catch ex As Exception
            HandleException("frmElementManager.AddElementGroup", ex)
        End Try
    End Sub

    Private Sub ConvertToGroupable()
        Try


        Catch ex As Exception
            HandleException("frmElementManager.ConverToGroupable", ex)
        End Try
    End Sub

    Private Sub ListGroups()
        Try
            ' The first entry stands for the elements in no group, under the name they carry.
            lstGroups.Items.Clear()
            Dim ungrouped As New ElementGroup
            ungrouped.GroupName = "<Ungrouped>"
            lstGroups.Items.Add(ungrouped)
            For Each group As ElementGroup In ptrGroundChit.elements.Groups
                lstGroups.Items.Add(group)
            Next
        Catch ex As Exception
            HandleException("frmElementManager.ListGroups", ex)
        End Try
    End Sub

    Private Sub lstGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstGroups.SelectedIndexChanged
        If lstGroups.SelectedItem Is Nothing Then Exit Sub

        Try
            pgdElementGroupProperties.SelectedObject = lstGroups.SelectedItem
            PopulateChitsElements()
        Catch ex As Exception
            HandleException("lstGroups.SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub btnViewAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewAll.Click
        Dim frmView As New frmChitTreeHierarchy()
        frmView.ShowDialog(ptrGroundChit)
    End Sub

    Private Sub btnDeleteGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteGroup.Click

        If lstGroups.SelectedItem Is Nothing Then Exit Sub
        ' "<Ungrouped>" must match the first lstGroups entry and the name DeleteGroup
        ' moves elements into. That group cannot be deleted.
        If lstGroups.SelectedItem.ToString.Equals("<Ungrouped>") Then Exit Sub

        DeleteGroup(CType(lstGroups.SelectedItem, ElementGroup))
    End Sub

    Private Sub DeleteGroup(ByRef Group As ElementGroup)

        Try
            Dim str As String = Group.GroupName

            'Move the contents in this group to <Ungrouped>
            Dim a_grouped_ele As GroupableElement
            ' Elements are moved, not removed, so the chit's total cost does not change when a
            ' group is deleted.
            For Each a_grouped_ele In ptrGroundChit.elements
                If a_grouped_ele.GroupName = str Then
                    a_grouped_ele.GroupName = "<Ungrouped>"
                End If
            Next
            ptrGroundChit.elements.Groups.Remove(Group)
            ListGroups()
            ' Selecting the first entry, "<Ungrouped>", shows where the moved elements went.
            lstGroups.SelectedItem = lstGroups.Items(0)
        Catch ex As Exception
            HandleException("frmElementManager.DeleteGroup", ex)
        End Try
    End Sub

    Private Sub lstElements_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstElements.SelectedIndexChanged
        CalculateCost()
    End Sub

    Private Sub CalculateCost()

        Try
            ' The label shows type cost times the count to add. For example, a point value of 12
            ' with numAddCount at 5 shows "Cost: 60".
            Dim cost As Integer
            Dim element As ElementType = CType(lstElements.SelectedItem, ElementType)
            cost = element.ElementPointValue
            cost = CInt(cost * numAddCount.Value)

            lblElementCost.Text = "Cost: " & cost
        Catch ex As Exception

        End Try

    End Sub

    Private Sub numAddCount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numAddCount.ValueChanged
        ' Recomputed on count changes as well as on type selection, so the label follows both
        ' inputs.
        CalculateCost()
    End Sub
End Class
