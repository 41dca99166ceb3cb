''' <summary>
''' Edits one ground chit type in place in a modal dialog, in one of three layouts chosen by
''' OpenMode: objective, unit or token. The constructor stores the caller's item and game data and
''' calls Populate, which fills the shared base fields and then the fields for that mode. Token mode
''' reuses the unit setup and then applies its own size and panel. On Add or Close,
''' SaveBaseProperties writes every field back to the same item object, and SaveUnitProperties does
''' the same for the unit fields in the other two modes. Rule and resource add/remove buttons change
''' the item's collections at once, so those changes stay on the item even when the dialog is later
''' cancelled.
''' </summary>
Public Class frmChitProperties
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chooses which layout Populate builds and whether SaveBaseProperties also calls
    ''' SaveUnitProperties.
    ''' </summary>
    Public Enum OpenMode As Integer
        ObjectiveType = 1
        UnitType = 2
        TokenType = 3
    End Enum

    Private Enum ItemListIndex As Integer
        Description = 0
        Name = 1
        TypeName = 2
        LOS = 3
        LOSPower = 4
        Size = 5
        UsesZOC = 6
        ZOCRange = 7
        Icons = 8
        ObjectiveRules = 9
        MovementClass = 9
        MoveSpeed = 10
        TokenRule = 11
    End Enum

    Const OBJECTIVE_RULEINDEX = 9
    Const FORM_OBJECTIVEWIDTH = 526
    Const FORM_OBJECTIVEHEIGHT = 392
    Const FORM_UNITWIDTH = 272
    Const FORM_UNITHEIGHT = 504
    Const FORM_TOKENHEIGHT = 464
    Const FORM_TOKENWIDTH = 266

    ''' <summary>
    ''' Positions of btnC2 for each layout; btnC1 is always placed just to its left.
    ''' </summary>
    Const CLOSE_TOKENLEFT = 176
    Const CLOSE_TOKENTOP = 400
    Const CLOSE_UNITTOP = 336
    Const CLOSE_OBJECTIVELEFT = 432
    Const CLOSE_OBJECTIVETOP = 328

    'default values for groundchit properties
    Const DEFAULT_LOS = 5
    Const DEFAULT_LOSPOWER = 100
    Const DEFAULT_SIZE = 100
    Const DEFAULT_ZOC = 2
    Const DEFAULT_MOVEMENTSPEED = 8

    Private ptrItem As cmplib01.GroundChitType
    Private ptrCGD As cmplib01.CampaignerGameData
    Private mMode As OpenMode = OpenMode.ObjectiveType

    Private objectiveItemIndex As Object = OBJECTIVE_RULEINDEX

    ''' <summary>
    ''' Names of the movement classes, indexed by the unit's MovementClassID; they fill
    ''' cboMovementType in the same order, so the combo index and the ID match.
    ''' </summary>
    Private moveTypes() As String

    Private sizeValues() As Integer = New Integer() {5, 10, 25, 50, 100, 200, 400, 600, 1000, 15000}

    Dim mvarMapUnitName As String
    ''' <summary>
    ''' Starts True, so any close that does not pass through Close_Click, such as the window's close
    ''' box, reports the action as cancelled.
    ''' </summary>
    Dim mvarCancelled As Boolean = True


    ''' <summary>
    ''' Item is kept by reference and edited directly, so the caller's object holds the saved values
    ''' after the dialog closes. edit chooses between a single Close button and an Add/Cancel pair.
    ''' </summary>
    Public Sub New(ByVal openM As OpenMode, ByRef CGD As cmplib01.CampaignerGameData, ByRef Item As cmplib01.GroundChitType, ByVal MovementTypes() As String, ByVal mapUnitName As String, Optional ByVal edit As Boolean = False)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        ' ButtonPush_click dispatches on these exact captions, so the Text values set here decide
        ' which handler each button runs.
        If edit Then
            btnC2.Text = "Close"
            btnC1.Visible = False
        Else
            btnC2.Text = "Cancel"
            btnC1.Text = "Add"
            btnC1.Visible = True
        End If

        'Add any initialization after the InitializeComponent() call

        moveTypes = MovementTypes
        ptrCGD = CGD
        ptrItem = Item
        mMode = openM
        Me.lblLOSMiles.Text = mapUnitName
        Me.lblZOCmiles.Text = mapUnitName
        ' A TurnLength of 5 or more labels the speed "Per Day"; for example, 4 gives "Per Hour".
        If ptrCGD.TurnLength >= 5 Then
            lblMovementRate.Text = "Per Day"
        Else
            lblMovementRate.Text = "Per Hour"
        End If
        Call Populate()
    End Sub

    Public Property actionCancelled() As Boolean
        Get
            actionCancelled = mvarCancelled
        End Get
        Set(ByVal Value As Boolean)
            mvarCancelled = Value
        End Set
    End Property

    ''' <summary>
    ''' Base fields are filled first, and then the layout for mMode, which resizes the form and
    ''' moves the buttons.
    ''' </summary>
    Sub Populate()
        objectiveItemIndex = OBJECTIVE_RULEINDEX

        Call PopulateBaseProperties()

        Select Case mMode
            Case OpenMode.ObjectiveType
                PopulateObjectiveType()

            Case OpenMode.UnitType
                PopulateUnitType()

            Case OpenMode.TokenType
                PopulateTokenType()
        End Select

    End Sub

    ''' <summary>
    ''' Any failure, such as a NumericUpDown value outside its Minimum/Maximum, jumps to the
    ''' handler, and the fields after the failing line stay unfilled.
    ''' </summary>
    Sub PopulateBaseProperties()
        Try
            With ptrItem
                Me.txtTypeName.Text = .TypeName
                Me.numLOSRange.Value = CDec(.LOS)
                ' The stored numbers are turned into combo captions with LOSPowerText and
                ' SizeText; saving maps them back with LOSPowerValue and SizeValue.
                Me.cboLOSPower.Text = Me.LOSPowerText(.LOSPower)
                Me.cboSize.Text = Me.SizeText(ptrItem.Size)
                Me.numZOCRange.Value = CDec(.ZOCRange)
                Me.txtDescription.Text = .Description
                If .UsesZOC Then
                    Me.cboUsesZOC.Text = "Yes"
                Else
                    Me.cboUsesZOC.Text = "No"
                End If
                ' The "Owner" icon is the picture Close_Click requires before it will save.
                Me.picOwner.Image = CType(.Icon("Owner"), System.Drawing.Image)
            End With
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the first band whose upper bound holds the size, so 75 gives "Average" and 150 gives
    ''' "Big". A size above 10000 matches no case and the function returns Nothing.
    ''' </summary>
    Private Function SizeText(ByVal size As Single) As String
        Select Case size
            Case Is <= 5
                SizeText = "Tiny"
            Case Is <= 10
                SizeText = "Very Small"
            Case Is <= 25
                SizeText = "Slight"
            Case Is <= 50
                SizeText = "Small"
            Case Is <= 100
                SizeText = "Average"
            Case Is <= 200
                SizeText = "Big"
            Case Is <= 400
                SizeText = "Large"
            Case Is <= 600
                SizeText = "Immense"
            Case Is <= 1000
                SizeText = "Huge"
            Case Is <= 1500
                SizeText = "Massive"
            Case Is <= 10000
                SizeText = "Titanic"
        End Select
    End Function

    ''' <summary>
    ''' Inverse of SizeText for its captions; for example, "Large" gives 400. Any other text gives
    ''' DEFAULT_SIZE.
    ''' </summary>
    Private Function SizeValue(ByVal size As String) As Single
        Select Case size
            Case Is = "Tiny"
                SizeValue = 5
            Case Is = "Very Small"
                SizeValue = 10
            Case Is = "Slight"
                SizeValue = 25
            Case Is = "Small"
                SizeValue = 50
            Case Is = "Average"
                SizeValue = 100
            Case Is = "Big"
                SizeValue = 200
            Case Is = "Large"
                SizeValue = 400
            Case Is = "Immense"
                SizeValue = 600
            Case Is = "Huge"
                SizeValue = 1000
            Case Is = "Massive"
                SizeValue = 1500
            Case Is = "Titanic"
                SizeValue = 10000
            Case Else
                SizeValue = DEFAULT_SIZE
        End Select
    End Function


    ''' <summary>
    ''' A lower power number means a stronger sight line, so the bands are tested from the highest
    ''' down: 130 gives "Low" and 90 gives "Good". Anything under 30 falls back to "Average".
    ''' </summary>
    Private Function LOSPowerText(ByVal power As Single) As String
        Select Case power
            Case Is >= 150
                LOSPowerText = "Weak"
            Case Is >= 120
                LOSPowerText = "Low"
            Case Is >= 100
                LOSPowerText = "Average"
            Case Is >= 80
                LOSPowerText = "Good"
            Case Is >= 60
                LOSPowerText = "Strong"
            Case Is >= 50
                LOSPowerText = "Powerful"
            Case Is >= 30
                LOSPowerText = "Very Powerful"
            Case Else
                LOSPowerText = "Average"
        End Select
    End Function

    ''' <summary>
    ''' Inverse of LOSPowerText for its captions, such as "Strong" giving 60.
    ''' </summary>
    Private Function LOSPowerValue(ByVal power As String) As Single
        Select Case power
            Case Is = "Weak"
                LOSPowerValue = 150
            Case Is = "Low"
                LOSPowerValue = 120
            Case Is = "Average"
                LOSPowerValue = 100
            Case Is = "Good"
                LOSPowerValue = 80
            Case Is = "Strong"
                LOSPowerValue = 60
            Case Is = "Powerful"
                LOSPowerValue = 50
            Case Is = "Very Powerful"
                LOSPowerValue = 30
            ' Text that matches no caption, including an empty combo, saves as 1.
            Case Else
                LOSPowerValue = 1
        End Select
    End Function


    ''' <summary>
    ''' This method has no Try, so a failed cast to ObjectiveType ends up in the constructor's
    ''' caller rather than in HandleException.
    ''' </summary>
    Sub PopulateObjectiveType()
        Dim curItem As System.Collections.DictionaryEntry
        Dim curKey As String
        Dim objResource As cmplib01.Resource
        Dim curRule As cmplib01.RuleType

        With CType(ptrItem, cmplib01.ObjectiveType)
            Me.lbSugPV.Visible = False
            Me.numSuggestedPV.Visible = False
            Me.lblReinforcementRange.Visible = False
            Me.numReinforcementRange.Visible = False

            ' The rule list holds the rule objects themselves, which lets btnRemoveRule_Click
            ' remove them by object.
            For Each curRule In ptrItem.GCRules
                Me.lstChitRules.Items.Add(curRule)
            Next


            ' Load objective specific properties.
            For Each curItem In .ObjectiveResources.HT
                ' Each resource is looked up again by its key, and that object goes into the list,
                ' which is the same object btnRemoveResource_Click later removes by key.
                curKey = CType(curItem.Key, String)
                objResource = .ObjectiveResources.Item(curKey)
                lstObjectiveResources.Items.Add(objResource)
            Next curItem

            ' Only the rules/resources panel is shown, and it is made tall because the objective
            ' layout has no unit controls under it.
            pnlUnitProperties.Visible = False
            pnlRulesResources.Visible = True
            pnlTokenProperties.Visible = False
            Me.Width = FORM_OBJECTIVEWIDTH
            Me.Height = FORM_OBJECTIVEHEIGHT
            Me.pnlRulesResources.Height = 312
            Me.btnAddResource.Visible = True
            Me.btnRemoveResource.Visible = True
            btnC2.Left = CLOSE_OBJECTIVELEFT
            btnC2.Top = CLOSE_OBJECTIVETOP
            ' Places btnC1 5 pixels left of btnC2; for example, with btnC1 75 wide it lands at 432
            ' - 75 - 5 = 352.
            btnC1.Left = btnC2.Left - btnC1.Width - 5
            btnC1.Top = btnC2.Top
        End With

    End Sub

    ''' <summary>
    ''' Used by both unit and token modes, so in token mode the item must also convert to UnitType;
    ''' otherwise the cast fails and goes to HandleException.
    ''' </summary>
    Sub PopulateUnitType()
        Dim curMoveType As String
        Dim curRule As cmplib01.RuleType
        Dim i As Short
        Dim ut As cmplib01.UnitType

        Try
            Me.Width = FORM_OBJECTIVEWIDTH
            Me.Height = FORM_OBJECTIVEHEIGHT
            pnlTokenProperties.Visible = False
            pnlRulesResources.Visible = True
            pnlRulesResources.Height = 152

            lbSugPV.Visible = True
            numSuggestedPV.Visible = True
            lblReinforcementRange.Visible = True
            numReinforcementRange.Visible = True
            btnAddResource.Visible = False
            btnRemoveResource.Visible = False


            ' The unit panel stays visible from the designer; only the token and resource parts
            ' are toggled here.
            ut = CType(ptrItem, cmplib01.UnitType)

            btnC2.Top = CLOSE_OBJECTIVETOP
            btnC2.Left = CLOSE_OBJECTIVELEFT
            btnC1.Left = btnC2.Left - btnC1.Width - 5
            btnC1.Top = btnC2.Top
            btnC2.Visible = True

            ' -1 is not a valid index into moveTypes or the combo, so it becomes 0, and this is
            ' written to the item straight away, before any save.
            If ut.MovementClassID = -1 Then
                ut.MovementClassID = 0
            End If

            With ut
                numSuggestedPV.Value = CDec(.SuggestedPointValue)
                numReinforcementRange.Value = CDec(.ReinforcementRange)
                ' An ID past the end of moveTypes throws here and stops the rest of the unit
                ' fields from loading.
                curMoveType = moveTypes(.MovementClassID)

                For Each curRule In ut.GCRules
                    Me.lstChitRules.Items.Add(curRule)
                Next

                For i = 0 To UBound(moveTypes)
                    Me.cboMovementType.Items.Add(moveTypes(i).ToString)
                Next

                ' This works only after the combo has been filled by the loop above, because the
                ' index must already exist.
                cboMovementType.SelectedIndex = .MovementClassID
                numMovementSpeed.Value = CDec(.MovementSpeed)
                chkCanBeTransported.Checked = ut.CanBeTransported
                chkCanTransport.Checked = ut.CanTransport
                numTransportCost.Value = ut.TransportCost
                numTransportCapacity.Value = ut.TransportCapacity
                ' Shows or hides the cost and capacity fields to match the checkboxes just loaded.
                updateTransportVisibilty()
            End With
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the full unit layout first, then shrinks the form to the token size and moves the
    ''' buttons, with a 6 pixel gap, before revealing the token panel.
    ''' </summary>
    Sub PopulateTokenType()
        Dim tt As cmplib01.TokenType

        Call PopulateUnitType()

        Me.Height = FORM_TOKENHEIGHT
        Me.Width = FORM_TOKENWIDTH
        btnC2.Top = CLOSE_TOKENTOP
        btnC2.Left = CLOSE_TOKENLEFT
        btnC1.Top = btnC2.Top
        btnC1.Left = btnC2.Left - btnC1.Width - 6
        pnlTokenProperties.Visible = True

        tt = CType(ptrItem, cmplib01.TokenType)
    End Sub


    ''' <summary>
    ''' frmAssignRules works on ptrItem directly, so after the dialog the list is rebuilt from the
    ''' item's GCRules rather than being changed item by item.
    ''' </summary>
    Private Sub btnAddRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnAddRule.Click

        Dim fAssignRules As frmAssignRules
        Try
            fAssignRules = New frmAssignRules(ptrItem, ptrCGD)

            fAssignRules.ShowDialog()
            listExitingRules()

        Catch excep As Exception
            HandleException("modCampaignerCommon", excep)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and reloads the list so that it mirrors GCRules exactly, with no leftover or
    ''' duplicate entries.
    ''' </summary>
    Private Sub listExitingRules()
        Dim rule As cmplib01.RuleType

        Try

            Me.lstChitRules.Items.Clear()
            For Each rule In ptrItem.GCRules
                Me.lstChitRules.Items.Add(rule)
            Next

        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when no rule is selected. The rule is taken from the item first and then from
    ''' the list, and any exception is ignored.
    ''' </summary>
    Private Sub btnRemoveRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveRule.Click
        Dim keyVal As String

        If Me.lstChitRules.SelectedItem Is Nothing Then
            Exit Sub
        End If

        keyVal = CStr(Me.lstChitRules.SelectedItem.key)

        Try
            'use rule object--not string
            ptrItem.GCRules.Remove(Me.lstChitRules.SelectedItem)
            ' This runs only if the removal from GCRules above did not throw, so the list never
            ' loses an entry that the item still holds.
            lstChitRules.Items.Remove(lstChitRules.SelectedItem)
        Catch ex As Exception
            ' ignore--already removed.
        End Try

    End Sub

    ''' <summary>
    ''' Adds the chosen resource to the objective under the resource's own Key, then lists the
    ''' stored object.
    ''' </summary>
    Private Sub btnAddResource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddResource.Click

        Dim objResource As New cmplib01.Resource
        Dim resourcePicker As frmResourcePicker
        Dim key As String
        Dim objectiveType As cmplib01.ObjectiveType

        resourcePicker = New frmResourcePicker(ptrCGD, objResource)
        ' The picker can report cancel before it is shown; in that case it is never displayed and
        ' the method leaves at the check below.
        If Not resourcePicker.CancelPressed Then
            resourcePicker.ShowDialog()
        End If

        If resourcePicker.CancelPressed Then
            Exit Sub
        End If

        key = objResource.Key
        objectiveType = CType(ptrItem, cmplib01.ObjectiveType)
        objectiveType.ObjectiveResources.Add(objResource, key)
        lstObjectiveResources.Items.Add(objectiveType.ObjectiveResources.Item(key))

    End Sub

    ''' <summary>
    ''' Both the list entry and the table entry are found by the selected resource's key. If the
    ''' lookup throws, neither is removed.
    ''' </summary>
    Private Sub btnRemoveResource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveResource.Click
        Dim keyVal As String
        Dim objType As cmplib01.ObjectiveType

        If Me.lstObjectiveResources.SelectedItem Is Nothing Then
            Exit Sub
        End If

        keyVal = CStr(Me.lstObjectiveResources.SelectedItem.key)
        objType = CType(ptrItem, cmplib01.ObjectiveType)

        Try
            lstObjectiveResources.Items.Remove(objType.ObjectiveResources.Item(keyVal))
            objType.ObjectiveResources.HT.Remove(keyVal)

        Catch ex As Exception
            ' ignore--already removed.
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Dispatches on the button caption set in the constructor. "Add" and "Close" both save; any
    ''' other caption throws into HandleException.
    ''' </summary>
    Private Sub ButtonPush_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC1.Click, btnC2.Click
        Try
            Select Case CType(sender, System.Windows.Forms.Button).Text
                Case Is = "Close"
                    Call Close_Click()
                Case Is = "Add"
                    Call Close_Click()
                Case Is = "Cancel"
                    Call Cancel_Click()
                Case Else
                    Throw New InvalidOperationException
            End Select
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub


    ''' <summary>
    ''' The flag is cleared first, and the form stays open when no Owner icon is set, so the user
    ''' can pick one and try again.
    ''' </summary>
    Private Sub Close_Click()
        mvarCancelled = False

        'Preliminary Validation
        If CType(ptrItem, cmplib01.ChitType).Icon("Owner") Is Nothing Then
            MessageBox.Show("You must select and image to represent this item. Please set the item's image before continuing.", "Set Image")
            Exit Sub
        End If

        ' The save still goes ahead when it returns False; the message only warns that some fields
        ' were replaced by defaults.
        If Not SaveBaseProperties() Then
            MsgBox("There was a problem with some of the data in this chit. All properties may not have been saved.", MsgBoxStyle.Exclamation, "Data Error")
        End If


        Select Case ptrItem.GroundChitClass
            Case cmplib01.GroundChitClass_cgd.Objective

            Case Else
                Me.Close()
        End Select
        Me.Close()
    End Sub

    Private Sub Cancel_Click()
        mvarCancelled = True
        ' Closing ends ShowDialog and leaves the undisposed form readable for
        ' actionCancelled.
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Returns False if any conversion fell back to a default. Fields are written one at a time, so
    ''' earlier ones stay saved even when a later one fails.
    ''' </summary>
    Private Function SaveBaseProperties() As Boolean
        SaveBaseProperties = True

        'language specific item names. 
        CType(ptrItem, cmplib01.ChitType).Description = Me.txtDescription.Text.ToString
        ' Name is copied from TypeName further down, so the two always match after a save.
        ptrItem.TypeName = Me.txtTypeName.Text

        CType(ptrItem, cmplib01.ChitType).Icon("Owner") = CType(picOwner.Image, System.Drawing.Bitmap)


        Try
            ptrItem.LOS = Convert.ToSingle(Me.numLOSRange.Value)
        Catch
            ptrItem.LOS = DEFAULT_LOS
            SaveBaseProperties = False
        End Try

        Try
            ptrItem.LOSPower = CShort(LOSPowerValue(Me.cboLOSPower.Text))
        Catch
            ptrItem.LOSPower = DEFAULT_LOSPOWER
            SaveBaseProperties = False
        End Try

        ' The combo caption becomes a number, for example "Huge" gives 1000, and unknown text
        ' gives DEFAULT_SIZE.
        ptrItem.Size = CShort(SizeValue(Me.cboSize.Text))

        ' Any caption other than "No", including empty text, turns ZOC on.
        If Me.cboUsesZOC.Text = "No" Then
            ptrItem.UsesZOC = False
        Else
            ptrItem.UsesZOC = True
        End If


        Try
            ptrItem.ZOCRange = Convert.ToSingle(Me.numZOCRange.Value)

        Catch ex As Exception
            MsgBox(ex.Message)
            ptrItem.ZOCRange = DEFAULT_ZOC
            SaveBaseProperties = False
        End Try

        CType(ptrItem, cmplib01.ChitType).Name = ptrItem.TypeName

        ' This is tested by type instead of by mode, so it runs for any item that is a UnitType.
        If TypeOf (ptrItem) Is cmplib01.UnitType Then
            CType(ptrItem, cmplib01.UnitType).SuggestedPointValue = Convert.ToSingle(Me.numSuggestedPV.Value)
        End If

        ' Objective items have no unit fields, so only the unit and token modes save them.
        If mMode <> OpenMode.ObjectiveType Then
            If Not SaveUnitProperties() Then
                SaveBaseProperties = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns False only when the movement speed cannot be converted; the other unit fields are
    ''' always written.
    ''' </summary>
    Private Function SaveUnitProperties() As Boolean
        Dim aUT As cmplib01.UnitType

        SaveUnitProperties = True

        aUT = CType(ptrItem, cmplib01.UnitType)
        ' The combo index becomes the class ID directly, because the combo was filled from
        ' moveTypes in order.
        aUT.MovementClassID = CShort(Me.cboMovementType.SelectedIndex)

        Try
            aUT.MovementSpeed = Convert.ToSingle(Me.numMovementSpeed.Value)
        Catch
            aUT.MovementSpeed = DEFAULT_MOVEMENTSPEED
            SaveUnitProperties = False
        End Try

        aUT.CanBeTransported = Me.chkCanBeTransported.Checked
        aUT.CanTransport = Me.chkCanTransport.Checked
        ' Convert.ToInt32 rounds the decimal values from the NumericUpDown controls to whole
        ' numbers.
        aUT.TransportCapacity = Convert.ToInt32(Me.numTransportCapacity.Value)
        aUT.TransportCost = Convert.ToInt32(Me.numTransportCost.Value)
        aUT.ReinforcementRange = Convert.ToSingle(Me.numReinforcementRange.Value)
    End Function

    ''' <summary>
    ''' The Icon property is passed ByRef, so VB copies the new bitmap back into
    ''' ptrItem.Icon("Owner") after SetIcon returns; the picture is then reloaded from the item.
    ''' </summary>
    Private Sub picOwner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles picOwner.Click

        SetIcon(ptrItem.Icon("Owner"))
        Me.picOwner.Image = CType(CType(ptrItem, cmplib01.ChitType).Icon("Owner"), System.Drawing.Image)
    End Sub

    ''' <summary>
    ''' Leaves ico as it was when the dialog returns no file name or the file cannot be loaded as an
    ''' image.
    ''' </summary>
    Private Sub SetIcon(ByRef ico As System.Drawing.Bitmap)

        Dim fd As OpenFileDialog
        Dim strPath As String


        fd = New OpenFileDialog()

        fd.Filter = "Image Files(*.BMP;*.JPG;*.GIF;*.PNG)|*.BMP;*.JPG;*.GIF; *.PNG"
        fd.ShowDialog()
        strPath = fd.FileName
        ' Cancelling the file dialog gives an empty FileName, which keeps the existing icon.
        If strPath = "" Then Exit Sub

        Try
            ico = CType(System.Drawing.Bitmap.FromFile(strPath), System.Drawing.Bitmap)
        Catch ex As Exception
            'Error loading image
            MsgBox("Could not load image. Please check to make sure you have a valid image file.", MsgBoxStyle.Critical, "Could Not Load Image")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The item's TokenRule is handed to the picker, and the text box is refreshed from it only
    ''' when the picker was not cancelled.
    ''' </summary>
    Private Sub btnNewTokenRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewTokenRule.Click
        Dim RulePicker As frmRulePicker
        Dim cTT As cmplib01.TokenType

        cTT = CType(ptrItem, cmplib01.TokenType)

        RulePicker = New frmRulePicker(ptrCGD, cTT.TokenRule, "unit", False)
        RulePicker.ShowDialog()
        If Not RulePicker.CancelPressed Then
            txtTokenRule.Text = cTT.TokenRule.ToString
        End If

    End Sub


    ''' <summary>
    ''' Turns the ZOC range off while "No" is selected; SaveBaseProperties still saves the range
    ''' value either way.
    ''' </summary>
    Private Sub cboUsesZOC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cboUsesZOC.SelectedIndexChanged

        If Me.cboUsesZOC.Text = "No" Then
            Me.numZOCRange.Enabled = False
        Else
            Me.numZOCRange.Enabled = True
        End If

    End Sub

    Private Sub chkCanBeTransported_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCanBeTransported.CheckedChanged
        updateTransportVisibilty()
    End Sub
    Private Sub chkCanTransport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCanTransport.CheckedChanged
        updateTransportVisibilty()
    End Sub
    ''' <summary>
    ''' Transport cost is shown only for units that can be carried, and capacity only for units that
    ''' can carry others.
    ''' </summary>
    Private Sub updateTransportVisibilty()
        numTransportCost.Visible = chkCanBeTransported.Checked
        lbltransportcost.Visible = chkCanBeTransported.Checked

        numTransportCapacity.Visible = chkCanTransport.Checked
        lbltransportcapacity.Visible = chkCanTransport.Checked
    End Sub
End Class
