''' <summary>
''' Dialog with two modes over a campaign's game data. Built with a rule type, it edits that
''' ResourceConsumingRuleType: its fields fill the controls, resource costs are added or removed
''' through a nested cost picker, and OK writes the controls back into it. Built with a Rule, it
''' lists the game data's rule types read-only, shows the chosen one's attributes, and OK stores
''' that type in the Rule with its uses reset. The caller shows it modally, then reads
''' CancelPressed, which turns False only after a completed OK.
''' </summary>
Public Class frmRulePicker

    ''' <summary>
    ''' The select-mode width leaves room for the rule type list; add mode hides the list, narrows
    ''' the form and slides the properties panel left into the freed space.
    ''' </summary>
    Private Const FORMSELECT_WIDTH As Integer = 440
    Private Const FORMADD_WIDTH As Integer = 288
    Private Const PANELADD_LEFT As Integer = 8
    Private Const PANELSELECT_LEFT As Integer = 160

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Add mode: selectMode becomes False so OK writes the controls back into rultype. forEdit only
    ''' disables the name box, keeping an existing type's name fixed; MapUnitName labels the range
    ''' units.
    ''' </summary>
    Public Sub New(ByRef cgd As cmplib01.CampaignerGameData, ByRef rultype As cmplib01.ResourceConsumingRuleType, ByVal MapUnitName As String, Optional ByVal forEdit As Boolean = False)

        Me.New()

        Me.pnlProperties.Left = PANELADD_LEFT
        Me.lstRuleTypes.Visible = False
        Me.Width = FORMADD_WIDTH

        PopulateCoreRuleBox()
        Me.lblMiles.Text = MapUnitName

        Me.ptrNewRuleType = rultype

        If forEdit Then
            Me.txtRuleTypeName.Enabled = False
        End If

        Me.NumRange.ReadOnly = False
        Me.txtRuleTypeName.ReadOnly = False
        Me.cboCoreRule.AllowDrop = True
        Me.cboAppliesDuring.AllowDrop = True
        Me.txtRuleText.ReadOnly = False

        Me.ptrCGD = cgd
        Me.selectMode = False

        PopulateAttributes(Me.ptrNewRuleType)

    End Sub

    ''' <summary>
    ''' Select mode: rul receives the chosen type on OK. ptrNewRuleType is left unassigned here.
    ''' </summary>
    Public Sub New(ByRef cgd As cmplib01.CampaignerGameData, ByRef rul As cmplib01.Rule, ByVal MapUnitName As String, Optional ByVal forEdit As Boolean = False)

        Me.New()

        Me.ptrRule = rul

        Me.ptrCGD = cgd

        Dim v As DictionaryEntry
        Dim s As String
        ' One list item per entry in RuleTypes_g.HT, fetched back by its key, so the list order
        ' follows the table's enumeration order.
        For Each v In Me.ptrCGD.RuleTypes_g.HT
            s = CStr(v.Key)
            Me.lstRuleTypes.Items.Add(Me.ptrCGD.RuleTypes_g.Item(CStr(s)))
        Next v

        Me.pnlProperties.Left = PANELSELECT_LEFT
        Me.lstRuleTypes.Visible = True
        Me.pnlProperties.Visible = True
        Me.Width = FORMSELECT_WIDTH

        If forEdit Then
            Me.txtRuleTypeName.Enabled = False
        End If

        ' Here the panel only displays the selected type, so its fields are read-only and cost
        ' editing is switched off.
        Me.NumRange.ReadOnly = True
        Me.txtRuleTypeName.ReadOnly = True
        Me.cboCoreRule.AllowDrop = False
        Me.cboAppliesDuring.AllowDrop = False
        Me.txtRuleText.ReadOnly = True
        Me.lstResources.Enabled = False
        Me.btnAdd.Enabled = False
        Me.btnRemove.Enabled = False

        PopulateCoreRuleBox()

        ' This check comes before SelectedIndex is set to 0, which would throw on an empty list.
        ' The caller sees CancelPressed as True, and the form closes itself on load.
        If Me.ptrCGD.RuleTypes_g.Count = 0 Then
            mCancelPressed = True
            MsgBox("There are no defined rule types. You must define rule types before you assign them.", MsgBoxStyle.Information, "No Rule Types Defined")
            Return
        End If

        Me.selectMode = True

        ' Populate dialog
        Me.lstRuleTypes.SelectedIndex = 0
        ' Moving SelectedIndex from -1 to 0 already raises SelectedIndexChanged, which calls
        ' PopulateAttributes; this call loads the same item a second time.
        Me.PopulateAttributes(CType(Me.lstRuleTypes.SelectedItem, cmplib01.ResourceConsumingRuleType))

    End Sub

    ''' <summary>
    ''' Items are the enum names in GetNames order, and PopulateAddMode casts an item's index
    ''' straight back to the enum.
    ''' </summary>
    Private Sub PopulateCoreRuleBox()

        ' Populate Core Rule combo box
        Dim tmps() As String = [Enum].GetNames(GetType(cmplib01.CoreRules_cgd))
        Dim ln As Integer

        Me.cboCoreRule.Items.Clear()
        For ln = 0 To tmps.Length - 1
            Me.cboCoreRule.Items.Add(tmps(ln))
        Next ln

    End Sub

    ''' <summary>
    ''' Any failure, such as a BasicRange outside NumRange's Minimum and Maximum, goes to
    ''' HandleException and leaves the later controls as they were. Enum values are shown by name so
    ''' they match the combo box items.
    ''' </summary>
    Private Sub PopulateAttributes(ByVal rult As cmplib01.ResourceConsumingRuleType)

        Try

            Me.txtRuleTypeName.Text = rult.RuleName
            Me.txtRuleText.Text = rult.RuleText
            Me.NumRange.Value = CDec(rult.BasicRange)

            ' Core Rule type
            Me.cboCoreRule.Text = CType(rult.CoreRule, cmplib01.CoreRules_cgd).ToString

            ' Consumption types
            Me.cboAppliesDuring.Text = CType(rult.AppliesDuring, cmplib01.RuleApplies_cgd).ToString

            Me.ListResources()

        Catch ex As Exception

            HandleException(c_Module, ex)

        End Try

    End Sub

    Private Sub ListResources()

        ' In select mode ptrNewRuleType is never assigned, so this exits there. Costs are appended
        ' without clearing lstResources first.
        If Not TypeOf Me.ptrNewRuleType Is cmplib01.ResourceConsumingRuleType Then Exit Sub

        With CType(Me.ptrNewRuleType, cmplib01.ResourceConsumingRuleType)

            Dim rc As cmplib01.ResourceCost

            For Each rc In .Costs
                Me.lstResources.Items.Add(rc)
            Next rc

        End With

    End Sub

    ''' <summary>
    ''' Writes the selection into the Rule given to the select-mode constructor; usesRemaining
    ''' restarts at the type's MaxUses. With no selection only a warning is shown and ptrRule is
    ''' untouched.
    ''' </summary>
    Private Sub PopulateSelectMode()

        If Me.lstRuleTypes.SelectedItem Is Nothing Then
            MsgBox("You must select a resource consuming rule type from the list on the left.", MsgBoxStyle.Exclamation, "Select a resource consuming rule type")
            Return
        End If

        ' Store selected rule type
        Dim rult As cmplib01.ResourceConsumingRuleType = CType(Me.lstRuleTypes.SelectedItem, cmplib01.ResourceConsumingRuleType)
        Me.ptrRule.ptrRule = rult
        Me.ptrRule.usesRemaining = rult.MaxUses

    End Sub

    Private Sub PopulateAddMode()

        Dim rc As cmplib01.ResourceCost

        ' Resources
        If Me.lstResources.Items.Count > 0 Then
            ' The list replaces Costs wholesale; both branches clear, so an empty list leaves the
            ' type with no costs.
            Me.ptrNewRuleType.Costs.Clear()
            For Each rc In Me.lstResources.Items
                Me.ptrNewRuleType.Costs.Add(rc)
            Next rc
        Else
            Me.ptrNewRuleType.Costs.Clear()
        End If

        ' Consumption type
        Try
            ' The index is cast directly to the enum, which assumes its values run 0, 1, 2 in item
            ' order: the third item, index 2, becomes value 2. With nothing selected SelectedIndex
            ' is -1.
            Me.ptrNewRuleType.AppliesDuring = CType(Me.cboAppliesDuring.SelectedIndex, cmplib01.RuleApplies_cgd)
        Catch ex As Exception
            Me.ptrNewRuleType.AppliesDuring = cmplib01.RuleApplies_cgd.Constant
        End Try

        ' Core rule
        Try
            Me.ptrNewRuleType.CoreRule = CType(Me.cboCoreRule.SelectedIndex, cmplib01.CoreRules_cgd)
        Catch ex As Exception
            Me.ptrNewRuleType.CoreRule = cmplib01.CoreRules_cgd.None
        End Try

        ' General attributes
        Me.ptrNewRuleType.BasicRange = CSng(Me.NumRange.Value)
        ' Rule types saved here always allow exactly one use, which PopulateSelectMode later
        ' copies into usesRemaining.
        Me.ptrNewRuleType.MaxUses = 1
        Me.ptrNewRuleType.RuleName = Me.txtRuleTypeName.Text
        Me.ptrNewRuleType.RuleText = Me.txtRuleText.Text

    End Sub

    Public ReadOnly Property CancelPressed() As Boolean
        Get
            Return mCancelPressed
        End Get
    End Property

    Private Const c_Module As String = "frmRulePicker"
    Private mSelectedRuleType As cmplib01.ResourceConsumingRuleType
    Private ptrRule As cmplib01.Rule
    Private ptrNewRuleType As cmplib01.ResourceConsumingRuleType
    Private ptrCGD As cmplib01.CampaignerGameData
    ''' <summary>
    ''' Only the add-mode constructor sets this False.
    ''' </summary>
    Private selectMode As Boolean = True
    ''' <summary>
    ''' Starts True so any close other than a completed OK, including the window's close box,
    ''' reports a cancel.
    ''' </summary>
    Private mCancelPressed As Boolean = True

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If Me.selectMode Then
            Me.PopulateSelectMode()
            ' Without a selected type the message has been shown, and the dialog stays open.
            If Me.lstRuleTypes.SelectedItem Is Nothing Then Return
        Else
            Me.PopulateAddMode()
        End If

        ' Reached only after the current mode's write-back has run.
        mCancelPressed = False

        ' Closing a modal form keeps it alive for the caller to read CancelPressed.
        Me.Close()

    End Sub

    Private Sub frmRulePicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pairs with the empty-list check in the select-mode constructor: the form closes as soon
        ' as it loads, with CancelPressed already True.
        If selectMode AndAlso Me.ptrCGD.RuleTypes_g.Count = 0 Then Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        mCancelPressed = True
        Me.Close()

    End Sub

    Private Sub lstRuleTypes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRuleTypes.SelectedIndexChanged

        ' Fills the controls with useful information about selected rule type.
        Try

            ' Each selection change reloads the panel from the newly selected type.
            Me.PopulateAttributes(CType(Me.lstRuleTypes.SelectedItem, cmplib01.ResourceConsumingRuleType))

        Catch ex As Exception

            HandleException(c_Module, ex)

        End Try

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Me.AddResource()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Me.RemoveResource()
    End Sub

    ''' <summary>
    ''' The cost picker gets the game data so it can offer resource types; on OK its cost and type
    ''' become a new ResourceCost in lstResources. Nothing reaches the rule type until
    ''' PopulateAddMode copies the list on this form's OK.
    ''' </summary>
    Private Sub AddResource()

        Try

            Dim res As New cmplib01.Resource
            Dim frm As New frmResourceCostPicker
            Dim rc As New cmplib01.ResourceCost

            frm.CGD = Me.ptrCGD

            frm.ShowDialog()

            If Not frm.CancelPressed Then

                rc.ResourceCost = frm.Cost
                rc.ResourceTypeID = CInt(frm.SelectedResourceType.ResourceTypeID)
                rc.ResourceTypeName = frm.SelectedResourceType.ResourceName
                Me.lstResources.Items.Add(rc)

            End If

            frm.Dispose()

        Catch ex As Exception

            HandleException(c_Module, ex)

        End Try

    End Sub

    Private Sub RemoveResource()

        If Me.lstResources.SelectedItem Is Nothing Then Return
        ' Does nothing when no cost is selected, so the button can be pressed at any time.
        Me.lstResources.Items.Remove(Me.lstResources.SelectedItem)

    End Sub

End Class
