''' <summary>
''' A dialog that edits, in place, the element list of one chit unit member, using the element
''' classes, element types and option types held in the game data. The two-argument constructor
''' stores both references and fills the class filter, the type list, the option tree and the
''' member's current elements. Adding builds a new grouped element from the chosen type, attaches
''' one option for each checked tree node and appends it to the member's list. Removing lowers a
''' count or drops the entry. The list view rows follow the member's elements list by index, and the
''' removal and option paths depend on that.
''' </summary>
Public Class frmElementPicker

    ''' <summary>
    ''' Shared references that only the two-argument constructor sets; every populate and edit
    ''' method reads through them.
    ''' </summary>
    Dim ptrGameData As CampaignerGameData
    Dim ptrChitmem As ChitUnitTypeMember

    ''' <summary>
    ''' Module name passed to the unexpected-exception handler.
    ''' </summary>
    Dim c_module As String = "cmplib01"

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Me.New must run first so the controls exist, and the references must be stored before the
    ''' populate calls, which read both of them.
    ''' </summary>
    Public Sub New(ByRef GameData As CampaignerGameData, ByRef Chit As ChitUnitTypeMember)
        Me.New()
        ptrGameData = GameData
        ptrChitmem = Chit

        PopulateAddPanel()
        PopulateChitsElements()
        PopulateExistingOptionTypes()

    End Sub
    Private Sub PopulateAddPanel()
        cboElementClass.Items.Clear()
        cboElementClass.Items.Add("(All Classes)")
        ' "(All Classes)" is a sentinel compared in both populate methods, so setting it here
        ' makes the following call list every element type.
        cboElementClass.Text = "(All Classes)"
        Dim eleClass As ElementClass
        For Each eleClass In ptrGameData.ElementMan.DefinedElementClasses
            cboElementClass.Items.Add(eleClass)
        Next eleClass
        PopulateExistingElementTypes(cboElementClass.Text)
    End Sub
    Private Sub PopulateExistingElementTypes(Optional ByVal ofType As String = "(All Classes)")
        lstElements.Items.Clear()
        Dim eleTypo As ElementType
        For Each eleTypo In ptrGameData.ElementMan.DefinedElementTypes
            ' Filtering compares the type's ElementClassName with the combo text, so a class shows
            ' its types only when the displayed text equals that name.
            If ofType = "(All Classes)" Then
                lstElements.Items.Add(eleTypo)
            Else
                If eleTypo.ElementClassName = ofType Then
                    lstElements.Items.Add(eleTypo)
                End If
            End If
        Next eleTypo
    End Sub
    Private Sub PopulateExistingOptionTypes(Optional ByVal ofType As String = "(All Classes)")
        Try
            tvwElementOptionTypes.Nodes.Clear()
        Catch

        End Try

        Dim eleOTypo As ElementOptionType
        For Each eleOTypo In ptrGameData.ElementMan.DefinedElementOptions
            If ofType = "(All Classes)" Then
                Dim nod As New TreeNode(eleOTypo.ElementOptionTypeName)
                tvwElementOptionTypes.Nodes.Add(nod)
            Else
                If eleOTypo.ElementClassName = ofType Then
                    Dim nod As New TreeNode(eleOTypo.ElementOptionTypeName)
                    tvwElementOptionTypes.Nodes.Add(nod)
                End If
            End If
        Next eleOTypo
    End Sub

    ''' <summary>
    ''' Both lists are rebuilt on a class change, so option check marks set before the change are
    ''' lost.
    ''' </summary>
    Private Sub cboElementClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboElementClass.SelectedIndexChanged
        PopulateExistingElementTypes(cboElementClass.Text)
        PopulateExistingOptionTypes(cboElementClass.Text)
    End Sub

    Private Sub btnAddElement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddElement.Click

        If Not lstElements.SelectedItem Is Nothing Then
            ' The Decimal spinner value is converted to Integer for the count.
            AddElement(lstElements.SelectedItem, numAddCount.Value)
        Else
            MessageBox.Show("Select an element type from the list above.", "Select Element Type", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub btnRemoveElement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveElement.Click
        Try
            ' With nothing selected, SelectedItems(0) throws and the empty Catch swallows it, so
            ' the click does nothing.
            If Not lvwExistingElements.SelectedItems(0) Is Nothing Then
                Dim lvi As ListViewItem = lvwExistingElements.SelectedItems(0)
                ' This row index doubles as an index into ptrChitmem.elements, because
                ' PopulateChitsElements adds one row per element in list order.
                Dim index As Integer = lvwExistingElements.SelectedIndices(0)
                ReduceCountOfElement(index)
                PopulateChitsElements()
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub ReduceCountOfElement(ByVal index As Integer)
        Dim el As Element = ptrChitmem.elements.Item(index)
        ' Example: a count of 5 minus 2 leaves 3 and the entry stays, while 5 minus 5 gives 0,
        ' which is below 1, so the entry is removed.
        el.Count = el.Count - Me.numRemoveCount.Value
        If el.Count < 1 Then
            ptrChitmem.elements.Remove(el)
        End If

    End Sub
    Private Sub PopulateChitsElements()
        lvwExistingElements.Items.Clear()
        Dim eleType As Element
        For Each eleType In ptrChitmem.elements
            ' Column 0 shows the count, and SubItems(1) holds the type name that option removal
            ' later reads.
            Dim lvi As New ListViewItem(eleType.Count)
            lvi.SubItems.Add(eleType.ElementTypeName)
            lvwExistingElements.Items.Add(lvi)
        Next eleType

    End Sub
    Private Sub AddElement(ByVal elTypo As ElementType, ByVal count As Integer)
        Try
            Dim newEle As New GroupableElement
            newEle.Count = count
            ' New entries start in the "<Ungrouped>" group and copy the description, name and
            ' point value from the chosen type.
            newEle.GroupName = "<Ungrouped>"
            newEle.Description = elTypo.ElementDescription
            newEle.ElementTypeName = elTypo.ElementTypeName
            newEle.ElementBaseCost = elTypo.ElementPointValue

            ' Options are attached before the element joins the member's list, so the refreshed
            ' view shows a complete entry.
            ApplyOptionsToElement(newEle)

            ptrChitmem.elements.Add(newEle)
            PopulateChitsElements()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(c_module, ex)
        End Try

    End Sub
    ''' <summary>
    ''' For each checked node, the first option type whose name equals the node text becomes one
    ''' option with count 1. Exit For stops duplicate names from adding twice.
    ''' </summary>
    Private Sub ApplyOptionsToElement(ByRef newEle As Element)
        Dim nod As TreeNode
        For Each nod In tvwElementOptionTypes.Nodes
            If nod.Checked = True Then
                Dim optTypo As ElementOptionType
                For Each optTypo In ptrGameData.ElementMan.DefinedElementOptions
                    If optTypo.ElementOptionTypeName = nod.Text Then
                        Dim newOpt As New ElementOption
                        With newOpt
                            .ElementOptionClassName = optTypo.ElementClassName
                            .ElementOptionCount = 1
                            .ElementOptionPointCost = optTypo.ElementPointCost
                            .ElementOptionTypeName = optTypo.ElementOptionTypeName
                        End With

                        newEle.Options.Add(newOpt)
                        Exit For
                    End If
                Next optTypo

            End If
        Next nod
    End Sub
    ''' <summary>
    ''' Subtracts from the first entry whose type name matches and removes it at zero or below. Exit
    ''' For ends the enumeration right after the list may have changed.
    ''' </summary>
    Private Sub RemoveElement(ByVal elTypo As ElementType, ByVal count As Integer)
        Try

            Dim ele As Element
            For Each ele In ptrChitmem.elements
                If ele.ElementTypeName = elTypo.ElementTypeName Then
                    ele.Count = ele.Count - count
                    If ele.Count <= 0 Then
                        ptrChitmem.elements.Remove(ele)
                    End If
                    PopulateChitsElements()
                    Exit For
                End If
            Next ele


        Catch ex As Exception

        End Try

    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing a modal form keeps it alive; changes were already made on the shared
        ' member object.
        Me.Close()
    End Sub

    Private Sub lvwExistingElements_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwExistingElements.SelectedIndexChanged
        SelectElement()
    End Sub
    ''' <summary>
    ''' SelectedItems is a collection, not Nothing, so an empty selection makes SelectedIndices(0)
    ''' throw. The ArgumentOutOfRangeException handler then clears the options list.
    ''' </summary>
    Private Sub SelectElement()
        Try
            If Not lvwExistingElements.SelectedItems Is Nothing Then
                Dim ele As Element
                Dim index As Integer
                index = lvwExistingElements.SelectedIndices(0)

                ' The list-view index maps directly to the elements list, as PopulateChitsElements
                ' keeps them aligned.
                ele = ptrChitmem.elements.Item(index)

                PopulateElementsOptions(ele)
            Else
                lstOptionsForSelectedElement.Items.Clear()
            End If
        Catch ex As ArgumentOutOfRangeException
            lstOptionsForSelectedElement.Items.Clear()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(c_module, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Each option's display text is what btnRemoveElementOption later compares against
    ''' ElementOptionTypeName.
    ''' </summary>
    Private Sub PopulateElementsOptions(ByRef ele As Element)
        lstOptionsForSelectedElement.Items.Clear()

        Dim elop As ElementOption
        For Each elop In ele.Options
            lstOptionsForSelectedElement.Items.Add(elop)
        Next elop
    End Sub

    Private Sub btnRemoveElementOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveElementOption.Click
        If Not lstOptionsForSelectedElement.SelectedItem Is Nothing Then
            Try
                ' The element is identified by its type name, so when several entries share that
                ' name, the first in the list is searched.
                Dim element_name As String = lvwExistingElements.SelectedItems(0).SubItems(1).Text
                Dim option_name As String = lstOptionsForSelectedElement.SelectedItem.ToString()
                RemoveSelectedOptionFromElement(element_name, option_name)
            Catch ex As Exception
                modUnexpectedExceptionHandler.HandleException(c_module, ex)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Exit Sub right after Remove leaves both loops before either enumeration continues, and
    ''' SelectElement refreshes the options shown for the current selection.
    ''' </summary>
    Private Sub RemoveSelectedOptionFromElement(ByVal elementName As String, ByVal optionName As String)
        Try
            Dim ele As Element
            For Each ele In ptrChitmem.elements
                If ele.ElementTypeName = elementName Then
                    Dim el_op As ElementOption
                    For Each el_op In ele.Options
                        If el_op.ElementOptionTypeName = optionName Then
                            ele.Options.Remove(el_op)
                            Call SelectElement()
                            Exit Sub

                        End If
                    Next el_op
                End If

            Next ele

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(c_module, ex)
        End Try
    End Sub

End Class
