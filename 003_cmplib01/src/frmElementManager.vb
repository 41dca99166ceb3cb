''' <summary>
''' Lets the user maintain the element classes, element types and option types held in a shared
''' CampaignerGameData, changing its ElementMan collections in place. The constructor that takes the
''' data stores it and fills every list; each add, edit or remove then changes a collection directly
''' and refreshes the lists, so nothing is saved as a separate step. A class combo filters the lower
''' lists by class name, with "(All Classes)" meaning no filter. A show mode chooses whether the
''' lower panel and its add, edit and remove buttons work on element types or option types, and each
''' edit dialog is modal and changes the object it is given.
''' </summary>
Public Class frmElementManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The game data whose ElementMan collections this form reads and changes; only the
    ''' parameterized constructor sets it, so every list and button method depends on that
    ''' constructor having been used.
    ''' </summary>
    Private ptrCGD As CampaignerGameData
    Private c_Module As String = "frmElementManager"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills the class list before the lower lists, because ListClasses also builds the combo that
    ''' later filtering reads from.
    ''' </summary>
    Sub New(ByRef CGD As CampaignerGameData)
        Me.New()

        'Add any initialization after the InitializeComponent() call

        ptrCGD = CGD
        ListClasses()
        ListTypes()
    End Sub

    ''' <summary>
    ''' Rebuilds the class list and the filter combo from DefinedElementClasses, putting "(All
    ''' Classes)" first in the combo and then the same ElementClass objects that the list box holds.
    ''' </summary>
    Private Sub ListClasses()
        Try
            lstExistingElementClasses.Items.Clear()
            cboElementClass.Items.Clear()
            cboElementClass.Items.Add("(All Classes)")
            For Each EC As ElementClass In ptrCGD.ElementMan.DefinedElementClasses
                lstExistingElementClasses.Items.Add(EC)
                cboElementClass.Items.Add(EC)
            Next
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Refills both lower lists, not just the visible one. For example, "Armor" keeps only entries
    ''' whose ElementClassName equals "Armor", while the default "(All Classes)" keeps every entry;
    ''' a NullReferenceException ends the refill without a report.
    ''' </summary>
    Private Sub ListTypes(Optional ByVal forClassName As String = "(All Classes)")
        Try
            lstElementTypes.Items.Clear()
            For Each ET As ElementType In ptrCGD.ElementMan.DefinedElementTypes
                If forClassName <> "(All Classes)" Then
                    If ET.ElementClassName = forClassName Then
                        lstElementTypes.Items.Add(ET)
                    End If
                Else
                    lstElementTypes.Items.Add(ET)
                End If
            Next

            lstOptionTypes.Items.Clear()
            For Each EO As ElementOptionType In ptrCGD.ElementMan.DefinedElementOptions
                If forClassName <> "(All Classes)" Then
                    If EO.ElementClassName = forClassName Then
                        lstOptionTypes.Items.Add(EO)
                    End If
                Else
                    lstOptionTypes.Items.Add(EO)
                End If
            Next
        Catch NE As NullReferenceException
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same filter rule as ListTypes, but only the option list is refilled.
    ''' </summary>
    Private Sub ListOptions(Optional ByVal forClassName As String = "(All Classes)")
        Try
            lstOptionTypes.Items.Clear()
            For Each EO As ElementOptionType In ptrCGD.ElementMan.DefinedElementOptions
                If forClassName <> "(All Classes)" Then
                    If EO.ElementClassName = forClassName Then
                        lstOptionTypes.Items.Add(EO)
                    End If
                Else
                    lstOptionTypes.Items.Add(EO)
                End If
            Next
        Catch NE As NullReferenceException
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try

    End Sub

    ''' <summary>
    ''' The new class gets placeholder text and is edited in place by the dialog. It is added to the
    ''' collection once the dialog closes, whatever the dialog returned, and the class list is
    ''' rebuilt even if an exception occurred.
    ''' </summary>
    Private Sub btnAddClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddClass.Click
        Dim EC As New ElementClass
        Try
            EC.ElementClassDescription = "New Element Class Description"
            EC.ElementClassName = "New Element Class"
            Dim frmAEC As New frmAddElementClass(EC)
            frmAEC.ShowDialog()
            frmAEC.Dispose()
            ptrCGD.ElementMan.DefinedElementClasses.Add(EC)
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
        ListClasses()
    End Sub

    ''' <summary>
    ''' Removes only the class object. Element types and option types that name it keep that name.
    ''' </summary>
    Private Sub btnRemoveClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveClass.Click
        Try
            If Not lstExistingElementClasses.SelectedItem Is Nothing Then
                Dim EC As ElementClass = CType(lstExistingElementClasses.SelectedItem, ElementClass)
                If MessageBox.Show("Do you wish to delete this class: " & EC.ToString & "?", "Delete Class", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    ptrCGD.ElementMan.DefinedElementClasses.Remove(EC)
                    ListClasses()
                End If
            End If
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog edits the selected object directly, so the old name is captured before it is
    ''' shown, letting a rename be detected afterwards.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not lstExistingElementClasses.SelectedItem Is Nothing Then
                Dim EC As ElementClass = CType(lstExistingElementClasses.SelectedItem, ElementClass)
                Dim frmAEC As New frmAddElementClass(EC)
                Dim OriginalName As String = EC.ElementClassName
                frmAEC.ShowDialog()
                frmAEC.Dispose()
                ' Types and options refer to a class by name, not by object. For example, renaming
                ' "Armor" to "Armour" rewrites every entry whose ElementClassName is "Armor", so
                ' the filter and class links still match.
                If OriginalName <> EC.ElementClassName Then
                    ' fix up any old references
                    For Each ET As ElementType In ptrCGD.ElementMan.DefinedElementTypes
                        If ET.ElementClassName = OriginalName Then
                            ET.ElementClassName = EC.ElementClassName
                        End If
                    Next
                    For Each EO As ElementOptionType In ptrCGD.ElementMan.DefinedElementOptions
                        If EO.ElementClassName = OriginalName Then
                            EO.ElementClassName = EC.ElementClassName
                        End If
                    Next
                End If
                ' Only the class list and combo are rebuilt here; the lower lists keep their
                ' current contents.
                ListClasses()
            End If
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    Private Sub btnRemoveElement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveElement.Click
        ' LowerPanelShowMode decides which collection the shared button works on.
        If LowerPanelShowMode = ShowMode.ElementTypes Then
            RemoveElementType()
        Else
            RemoveOptionType()
        End If
    End Sub

    Private Sub btnEditElement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditElement.Click
        If LowerPanelShowMode = ShowMode.ElementTypes Then
            EditElementType()
        Else
            EditOptionType()
        End If
    End Sub

    Private Sub btnAddElement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddElement.Click
        ' Both element types and option types take a class name, so adding either is refused until
        ' at least one class exists.
        If ptrCGD.ElementMan.DefinedElementClasses.Count = 0 Then
            MessageBox.Show("There are no Element Classes defined. You must have at least one Element Class defined.", "No Element Classes")
            Exit Sub
        End If
        If LowerPanelShowMode = ShowMode.ElementTypes Then
            AddElementType()
        Else
            AddOptionType()
        End If
    End Sub

    Private Sub RemoveElementType()
        Try
            If Not lstElementTypes.SelectedItem Is Nothing Then
                Dim ET As ElementType = CType(lstElementTypes.SelectedItem, ElementType)
                If MessageBox.Show("Are you sure you want to delete this Element Type: " & ET.ElementTypeName & "?", "Delete Element Type", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ptrCGD.ElementMan.DefinedElementTypes.Remove(ET)
                    ' Refills with the current combo text so the active filter is kept.
                    ListTypes(cboElementClass.Text)
                End If
            End If
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    Private Sub AddElementType()
        Dim ET As New ElementType()
        Try
            ' The new type starts in the class shown in the filter combo, or "(None Selected)"
            ' when all classes are shown; the dialog receives the class collection so the choice
            ' can be changed there.
            If cboElementClass.Text <> "(All Classes)" Then
                ET.ElementClassName = cboElementClass.Text
            Else
                ET.ElementClassName = "(None Selected)"
            End If
            ET.ElementDescription = "New Element Type Description"
            ET.ElementTypeName = "New Element Type"
            Dim frmET As New frmAddElementType(ET, ptrCGD.ElementMan.DefinedElementClasses)
            frmET.ShowDialog()
            frmET.Dispose()
            ' Added after the dialog closes, regardless of how it was closed.
            ptrCGD.ElementMan.DefinedElementTypes.Add(ET)
            ListTypes(cboElementClass.Text)
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    Private Sub EditElementType()
        Try
            If Not lstElementTypes.SelectedItem Is Nothing Then
                Dim ET As ElementType = CType(lstElementTypes.SelectedItem, ElementType)
                Dim frmET As New frmAddElementType(ET, ptrCGD.ElementMan.DefinedElementClasses)
                frmET.ShowDialog()
                frmET.Dispose()
                ' A refresh is needed because the dialog may change the name or class, and a
                ' changed class can drop the entry out of the current filter.
                ListTypes(cboElementClass.Text)
            End If
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    Private Sub RemoveOptionType()
        Try
            If Not lstOptionTypes.SelectedItem Is Nothing Then
                Dim EO As ElementOptionType = CType(lstOptionTypes.SelectedItem, ElementOptionType)
                If MessageBox.Show("Are you sure you want to delete this Option Type: " & EO.ElementOptionTypeName & "?", "Delete Option Type", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    ptrCGD.ElementMan.DefinedElementOptions.remove(EO)
                    ' Only the option list changed, so ListOptions is enough here.
                    ListOptions(cboElementClass.Text)
                End If
            End If
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    Private Sub AddOptionType()
        Dim EO As New ElementOptionType()
        Try
            ' Uses the same default-class rule as AddElementType.
            If cboElementClass.Text <> "(All Classes)" Then
                EO.ElementClassName = cboElementClass.Text
            Else
                EO.ElementClassName = "(None Selected)"
            End If

            EO.ElementOptionTypeName = "New Option Type"
            ' A new option type starts with zero points until the dialog sets a value.
            EO.ElementPointCost = 0
            Dim frmOT As New frmEditOptionType(EO, ptrCGD.ElementMan.DefinedElementClasses)
            frmOT.ShowDialog()
            frmOT.Dispose()
            ptrCGD.ElementMan.DefinedElementOptions.Add(EO)
            ' ListTypes refreshes both lists, which includes the option list.
            ListTypes(cboElementClass.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EditOptionType()

        Try
            If Not lstOptionTypes.SelectedItem Is Nothing Then
                Dim EO As ElementOptionType = CType(lstOptionTypes.SelectedItem, ElementOptionType)
                Dim frmOT As New frmEditOptionType(EO, ptrCGD.ElementMan.DefinedElementClasses)
                frmOT.ShowDialog()
                frmOT.Dispose()
                ' A refresh is needed because the edited option may now belong to a class outside
                ' the current filter.
                ListTypes(cboElementClass.Text)
            End If
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing a modal form keeps this instance so it can be shown again; all edits are
        ' already applied to the data.
        Me.Close()
    End Sub

    Private Sub cboElementClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboElementClass.SelectedIndexChanged
        ' Selecting "(All Classes)" passes that exact text, which ListTypes treats as showing
        ' every entry.
        ListTypes(cboElementClass.Text)
    End Sub

    ''' <summary>
    ''' Picks which of the two lower lists is shown and which collection the shared add, edit and
    ''' remove buttons act on.
    ''' </summary>
    Private Enum ShowMode
        ElementTypes = 1
        Options = 2
    End Enum

    ''' <summary>
    ''' Starts as ElementTypes, so the shared buttons target element types until the Options button
    ''' is pressed.
    ''' </summary>
    Private currentShowMode As ShowMode = ShowMode.ElementTypes
    ''' <summary>
    ''' The setter keeps the visible list, the label and the stored mode in step, and the getter
    ''' drives the button dispatch. Assigning through the property rather than the field is what
    ''' switches the display.
    ''' </summary>
    Private Property LowerPanelShowMode() As ShowMode
        Get
            Return currentShowMode
        End Get
        Set(ByVal Value As ShowMode)
            currentShowMode = Value
            If currentShowMode = ShowMode.ElementTypes Then
                lstOptionTypes.Visible = False
                lstElementTypes.Visible = True
                lblListName.Text = "Element Types"
            Else
                lstOptionTypes.Visible = True
                lstElementTypes.Visible = False
                lblListName.Text = "Option Types"
            End If
        End Set
    End Property


    Private Sub btnTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTypes.Click
        ' Shows element types in the lower panel and makes the shared buttons act on them.
        LowerPanelShowMode = ShowMode.ElementTypes
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        ' Shows option types in the lower panel and makes the shared buttons act on them.
        LowerPanelShowMode = ShowMode.Options
    End Sub
End Class
