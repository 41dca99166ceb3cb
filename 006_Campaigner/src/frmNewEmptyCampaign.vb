' Edits the settings and type definitions of a campaign held in the CampaignerGameData object
' passed to the constructor. The constructor copies that object's fields into the controls; if a
' theater map is named, OpenFMP loads it, draws a thumbnail and keeps the map and its move-type
' list for the chit editors. Toolbar buttons reach tlbAddItems_ButtonClick, which adds, loads,
' saves or edits types directly on the shared object and usually refreshes the dspDefined list
' afterwards. The Properties and Delete buttons act on the list's displayed item, and deletion
' first checks that nothing refers to it. OK writes the general settings back through
' SaveGameProperties and closes the form.
Option Explicit On 

Imports System.IO
Imports cmplib01
Imports FMPLib01.MapDataStructs
Imports FMPLib01

Public Class frmNewEmptyCampaign

    ''' <summary>
    ''' The campaign data being edited. Type additions, edits and deletions change it at once, and
    ''' so does the turn-length combo; the other general settings reach it only through
    ''' SaveGameProperties when OK is pressed.
    ''' </summary>
    Private ptrCGD As cmplib01.CampaignerGameData

    ' Dynamic list of type names
    Private mClassTypes() As String

    ' Did the user press the Cancel button on this form
    Private mCancelPressed As Boolean

    ''' <summary>
    ''' The map opened by OpenFMP. It stays Nothing until a map has been opened, and the spreadsheet
    ''' view checks for that before using it.
    ''' </summary>
    Private _fmpDisp As FlexMapData

    Public Sub New(ByVal CGD As cmplib01.CampaignerGameData)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        ptrCGD = CGD
        ' The list control needs the data object before ListItems can fill it.
        dspDefined.campaignerGameData = ptrCGD
        dspDefined.ListItems()
        txtNewCampaign.Text = ptrCGD.GameName
        ' TurnLength is used directly as the combo index, so the combo's items must be in the same
        ' order as the codes updateTurnLength assigns (0 for Five Minutes through 7 for One
        ' Month). Setting the index also raises cboTurnLength_SelectedIndexChanged, which writes
        ' the same code back.
        cboTurnLength.SelectedIndex = CInt(CStr(ptrCGD.TurnLength))
        txtMaxTurns.Text = ptrCGD.MaxTurns.ToString
        txtCampaignDescription.Text = ptrCGD.CampaignDescription
        chkOOBOnly.Checked = ptrCGD.ForceOOB
        chkAllowPlayerManageChits.Checked = ptrCGD.AllowPlayerManageChits
        chkAllowReinforcements.Checked = ptrCGD.AllowReinforcements

        numMaxBGPV.Value = ptrCGD.BattlegroupMaxPointValue

        chkUseZOC.Checked = ptrCGD.UsesZOC
        chkHaltOnNewDetection.Checked = ptrCGD.haltOnNewDetection


        chkOOBOnly.Enabled = True
        ' A NumericUpDown throws when given a value outside its Minimum..Maximum, so a stored
        ' range the control can't hold is replaced by 16.
        Try
            numCombatRange.Value = ptrCGD.combatEngagementRange
        Catch ex As Exception
            numCombatRange.Value = 16
        End Try
        ' The demo option is always hidden, disabled and cleared on this form.
        chkDemo.Enabled = False
        chkDemo.Visible = False
        chkDemo.Checked = False

        ' "none" is the marker for "no theater map". OpenFMP also restores it when a load fails,
        ' and the add-type methods refuse to run while it is set.
        If ptrCGD.TheaterMapFilename <> "none" Then
            Dim mappath As String
            mappath = System.AppDomain.CurrentDomain.BaseDirectory + "\Campaigns\Maps\"
            OpenFMP(mappath & ptrCGD.TheaterMapFilename)
        End If
    End Sub

    ''' <summary>
    ''' Loads a map file, renders it at full pixel size, shrinks that image into pnlMap and shows
    ''' the map size in map units. Any failure resets the theater map name to "none" and reports the
    ''' error, leaving the previous thumbnail and labels in place.
    ''' </summary>
    Private Sub OpenFMP(ByVal filePath As String)
        Dim bmp As Bitmap
        Dim oCallBack As Image.GetThumbnailImageAbort
        Dim g As Graphics = Nothing

        Try

            ' The name is stored before the load is attempted; the Catch below undoes it if
            ' anything after this fails.
            ptrCGD.TheaterMapFilename = FMPNameFromFile(filePath)
            _fmpDisp = New FlexMapData()
            ' OpenMap returns the loaded map, which replaces the empty instance created on the
            ' line above.
            _fmpDisp = _fmpDisp.OpenMap(filePath, True)

            ' The bitmap matches the map's pixel size, and Render fills its whole visible clip
            ' area.
            Dim img As Image = New Bitmap(CType(_fmpDisp.Width, Integer), CType(_fmpDisp.Height, Integer))
            g = Graphics.FromImage(img)
            _fmpDisp.Render(g, g.VisibleClipBounds, False, False, -1, -1, 0, 0, True, True, False)
            bmp = CType(img, Bitmap)
            ' No abort callback is assigned, so the thumbnail is made in one pass and scaled to
            ' the panel's current size.
            pnlMap.BackgroundImage = bmp.GetThumbnailImage(pnlMap.Width, pnlMap.Height, oCallBack, System.IntPtr.Zero)

            ' mClassTypes is handed to every frmChitProperties opened by the add and edit methods,
            ' so those editors get the move types of the most recently loaded map.
            mClassTypes = _fmpDisp.MoveTypeLookup
            ' Free up resources
            g.Dispose()
            GC.Collect()

            Dim w As Integer
            Dim h As Integer

            ' Converts pixels to map units using the scale's ratio. For example, 1000 pixels with
            ' PixelCount 50 and MilesPerPixelCount 2 gives 1000 / 50 * 2 = 40. The division is
            ' floating point, and CInt rounds the result to the nearest whole number.
            w = CInt(_fmpDisp.Width / _fmpDisp.MapScale.PixelCount * _fmpDisp.MapScale.MilesPerPixelCount)

            h = CInt(_fmpDisp.Height / _fmpDisp.MapScale.PixelCount * _fmpDisp.MapScale.MilesPerPixelCount)

            lblMapWidth.Text = "Width: " & w & " " & _fmpDisp.unitName
            lblMapheight.Text = "Height: " & h & " " & _fmpDisp.unitName
        Catch ex As Exception
            ptrCGD.TheaterMapFilename = "none"
            MsgBox("Could not open to render into map. Please check the mapfile, error '" & ex.Message & "'", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the text from the last backslash or slash on, keeping it. With "C:\maps\a.fmp"
    ''' the last slash is at 7, giving "\a.fmp". With no slash, lastslashpos stays 0 and the
    ''' whole path is returned.
    ''' </summary>
    Private Function FMPNameFromFile(ByVal filepath As String) As String
        ' lastcharpos starts at -1 so that the first increment gives the zero-based index of the
        ' first character.
        Dim lastcharpos As Integer = -1, lastslashpos As Integer
        Dim chr As Char, fmpname As String

        For Each chr In filepath
            lastcharpos = lastcharpos + 1
            If chr = "\"c OrElse chr = "/"c Then
                ' Indexes only grow as the loop runs, so each slash found replaces the previous
                ' one and the last slash wins.
                If lastcharpos > lastslashpos Then
                    lastslashpos = lastcharpos
                End If
            End If
        Next
        fmpname = filepath.Substring(lastslashpos)
        Return fmpname
    End Function

    Private Sub btnOpenMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenMap.Click
        Dim openFD As OpenFileDialog
        openFD = New OpenFileDialog()
        Dim FMPPath As String
        openFD.Filter = "FlexMaps *.fmp | *.fmp"
        openFD.ShowDialog()
        FMPPath = openFD.FileName
        ' Cancelling the dialog leaves FileName empty, and the current map then stays loaded.
        If FMPPath = "" Then
            Exit Sub
        End If

        OpenFMP(FMPPath)
    End Sub
    Private Function VerifyAll() As Boolean

    End Function

    ''' <summary>
    ''' Dispatches on the lowercased Tag of the clicked button, so tag matching ignores case. Most
    ''' branches fall through to the list refresh at the end. The spreadsheet and fast-editor
    ''' branches exit first, and an unknown tag only refreshes the list.
    ''' </summary>
    Private Sub tlbAddItems_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbAddItems.ButtonClick
        Dim tag As String
        tag = e.Button.Tag.ToString.ToLower

        If tag = "btnsavetemplate" Then
            SaveTemplate()
        ElseIf tag = "btnopentemplate" Then
            LoadTemplate()
        ElseIf tag = "btnaddobjectivetype" Then
            AddObjectiveType()
        ElseIf tag = "btnaddunittype" Then
            AddUnitType()
        ElseIf tag = "btnaddtokentype" Then
            AddTokenType()
        ElseIf tag = "btnaddrule" Then
            AddRule()
        ElseIf tag = "btnaddresource" Then
            AddResource()
        ElseIf tag = "btnaddorder" Then
            AddOrder()
        ElseIf tag = "btneditfactions" Then
            EditFactions()
        ElseIf tag = "btnelementmanager" Then
            EditElements()
        ElseIf tag = "btnadddeploymentzone" Then
            AddDeploymentZone()
        ElseIf tag = "btnview" Then

            ' The spreadsheet needs the move-type list from a loaded map, so it can't open without
            ' one.
            If _fmpDisp Is Nothing Then
                MessageBox.Show("You must select a map before choosing this option.", "Select Map", MessageBoxButtons.OK)
                Exit Sub
            End If
            Dim f As New frmChitSpreadsheet
            f.ShowDialog(ptrCGD, _fmpDisp.MoveTypeLookup)
            Exit Sub
        ElseIf tag = "btnfedit" Then
            Dim f As New frmFastEditor(ptrCGD)
            f.ShowDialog()
            Exit Sub
        End If
        dspDefined.ListItems()
    End Sub

    ''' <summary>
    ''' Puts the current objective, resource, rule, unit and element collections into a template and
    ''' writes it to a user-chosen .ctemplate file. Errors while saving are shown in a message box.
    ''' Errors before that, such as while building the template, go to the common exception handler.
    ''' </summary>
    Private Sub SaveTemplate()
        Try
            Dim save As New CampaignerTemplate
            save.installations = ptrCGD.ObjectiveTypes
            save.Resources = ptrCGD.ResourceTypes_g
            save.rules = ptrCGD.RuleTypes_g
            save.Units = ptrCGD.UnitTypes
            save.elements = ptrCGD.ElementMan

            Dim sFD As New SaveFileDialog
            sFD.Filter = "Campaigner Template | *.ctemplate"
            sFD.ShowDialog()
            Try
                ' Cancelling the dialog leaves FileName empty, and nothing is written.
                If sFD.FileName = "" Then
                    Return
                End If
                save.Save(sFD.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "no")
            End Try

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Merges a template file into the current campaign data rather than replacing it. Resources
    ''' and rules are added only when their key is not already present. Units, objective types and
    ''' element data are appended without any check. An exception at any step ends the merge there;
    ''' items added before it stay, and the list is not refreshed.
    ''' </summary>
    Private Sub LoadTemplate()
        Try
            Dim CT As New CampaignerTemplate
            Dim sFD As New OpenFileDialog
            Dim sKey As String

            Dim colConfl As New Collection
            sFD.Filter = "Campaigner Template | *.ctemplate"
            sFD.ShowDialog()
            If sFD.FileName = "" Then
                Return
            End If
            CT = CT.Load(sFD.FileName)
            For Each sKey In CT.Resources.HT.Keys
                ' Template entries under these two keys are never copied into the campaign.
                If sKey <> "Deployment Point" AndAlso sKey <> "REST1" Then
                    Dim res As ResourceType
                    res = ptrCGD.ResourceTypes_g.Item(sKey)
                    ' A lookup that returns Nothing means the key is new, and only then is the
                    ' template's resource added, keyed by its ResourceName.
                    If res Is Nothing Then
                        ptrCGD.ResourceTypes_g.Add(CT.Resources.Item(sKey), CT.Resources.Item(sKey).ResourceName)
                    End If

                End If
            Next
            For Each sKey In CT.rules.HT.Keys
                Dim ru As RuleType
                ru = ptrCGD.RuleTypes_g.Item(sKey)
                If ru Is Nothing Then

                    ptrCGD.RuleTypes_g.Add(CT.rules.Item(sKey), CT.rules.Item(sKey).RuleName)
                End If
            Next
            Dim unit As cmplib01.UnitType
            For Each unit In CT.Units
                ptrCGD.UnitTypes.add(unit)
            Next
            Dim inst As cmplib01.ObjectiveType
            For Each inst In CT.installations
                ptrCGD.ObjectiveTypes.add(inst)
            Next
            ' A template may carry no element data, and in that case element classes and types are
            ' left untouched.
            If Not CT.elements Is Nothing Then
                Dim el As cmplib01.ElementClass
                With CT.elements
                    For Each el In .DefinedElementClasses
                        ptrCGD.ElementMan.DefinedElementClasses.Add(el)
                    Next
                    Dim eltype As ElementType
                    For Each eltype In .DefinedElementTypes
                        ptrCGD.ElementMan.DefinedElementTypes.Add(eltype)
                    Next
                End With
            End If
            dspDefined.ListItems()

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' A failed conversion in SaveGameProperties is reported here and keeps the form open.
            SaveGameProperties()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
            Exit Sub
        End Try

        ' Create new campaign
        mCancelPressed = False
        ' mCancelPressed is cleared before the form closes so the caller reads OK; the caller
        ' disposes it.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the controls into the campaign data in order. The Catch only rethrows, so the
    ''' exception reaches btnOK_Click; fields assigned before the failure have already changed.
    ''' </summary>
    Private Sub SaveGameProperties()
        Try
            ptrCGD.GameName = txtNewCampaign.Text
            ' CInt throws on non-numeric text. The handler below passes it to btnOK_Click, and every
            ' field after this line keeps its old value until OK succeeds.
            ptrCGD.MaxTurns = CInt(txtMaxTurns.Text)
            ptrCGD.AllowPlayerManageChits = chkAllowPlayerManageChits.Checked
            ptrCGD.ForceOOB = chkOOBOnly.Checked
            ptrCGD.AllowReinforcements = chkAllowReinforcements.Checked
            ptrCGD.CampaignDescription = txtCampaignDescription.Text
            ' Convert.ToInt32 rounds a Decimal to the nearest integer, with halves going to the
            ' even number, so 2.5 gives 2.
            ptrCGD.BattlegroupMaxPointValue = Convert.ToInt32(numMaxBGPV.Value)

            ptrCGD.UsesZOC = chkUseZOC.Checked
            ptrCGD.haltOnNewDetection = chkHaltOnNewDetection.Checked
            ptrCGD.combatEngagementRange = Convert.ToInt32(numCombatRange.Value)

            updateTurnLength()

            ' The 256-byte array is only a placeholder; both branches below replace it with the
            ' stored "datamap" value.
            Dim mapInfoArr(255) As Byte
            Dim DataMapObj As Object = ptrCGD.SystemValue("datamap")
            ' A "datamap" value that is still a String means mapping has not been set up yet.
            ' SetUpDataMapping runs first so that the value read back can be cast to a byte array.
            If TypeOf DataMapObj Is String Then
                ptrCGD.SetUpDataMapping()
                mapInfoArr = CType(ptrCGD.SystemValue("datamap"), Byte())
            Else
                mapInfoArr = CType(ptrCGD.SystemValue("datamap"), Byte())
            End If
            ' Only element 221 is cleared before the array is stored back. A stored array shorter
            ' than 222 bytes throws here, and the error reaches btnOK_Click.
            mapInfoArr(221) = 0
            ptrCGD.SystemValue("datamap") = mapInfoArr


        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Maps the combo text to turn-length codes 0 to 7. Text that matches no case leaves TurnLength
    ''' as it was. The combo's change handler already applies the same mapping, so this repeats it
    ''' when OK is pressed.
    ''' </summary>
    Private Sub updateTurnLength()

        Try
            Select Case cboTurnLength.Text
                Case "Five Minutes"
                    ptrCGD.TurnLength = 0
                Case "Fifteen Minutes"
                    ptrCGD.TurnLength = 1
                Case "Half Hour"
                    ptrCGD.TurnLength = 2
                Case "One Hour"
                    ptrCGD.TurnLength = 3
                Case "Half Day"
                    ptrCGD.TurnLength = 4
                Case "One Day"
                    ptrCGD.TurnLength = 5
                Case "One Week"
                    ptrCGD.TurnLength = 6
                Case "One Month"
                    ptrCGD.TurnLength = 7
            End Select
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds a new objective type with default icons and names, lets the user edit it in
    ''' frmChitProperties, and adds it to the campaign unless the dialog was cancelled. Because it
    ''' needs a theater map, it stops early while none is set.
    ''' </summary>
    Private Sub AddObjectiveType()
        Try
            If ptrCGD.TheaterMapFilename = "none" Then
                MsgBox("You must select a theater map before adding ground chits.", _
                    MsgBoxStyle.Information, "Add Theater Map")
                Exit Sub
            End If

            Dim objt As New cmplib01.ObjectiveType
            Dim loc As String = System.Reflection.Assembly.GetExecutingAssembly.Location
            ' The icons folder sits beside the executable: for example, C:\App\Campaigner.exe
            ' becomes C:\App\icons/. The path stays unchanged if the executable has another file
            ' name.
            loc = loc.Replace("Campaigner.exe", "icons/")
            Dim path As String
            Try
                path = loc & "basicobjective.bmp"
                objt.Icon("Owner") = Bitmap.FromFile(path)
                path = loc & "basicobjectiveenemy.bmp"
                objt.Icon("Enemy") = Bitmap.FromFile(path)
                path = loc & "basicobjectivesamefaction.bmp"
                objt.Icon("SameFaction") = Bitmap.FromFile(path)
            Catch ex As Exception
                ' If any icon fails to load, all three are cleared, so the type never keeps a
                ' partial icon set.
                objt.Icon("Owner") = Nothing
                objt.Icon("Enemy") = Nothing
                objt.Icon("SameFaction") = Nothing
            End Try

            objt.Description = "New Installation Type"
            objt.TypeName = "New Installation Type"
            objt.Name = "New Installation Type"
            objt.GroundChitClass = cmplib01.GroundChitClass_cgd.Objective

            Dim frmcp As New frmChitProperties(frmChitProperties.OpenMode.ObjectiveType, ptrCGD, objt, mClassTypes, "units", False)

            frmcp.ShowDialog()
            If frmcp.actionCancelled Then
                Exit Sub
            End If

            Dim validname As Boolean = False
            ' Adding is retried after each rename until it succeeds. Here the prompt sets Name,
            ' whereas AddUnitType's prompt sets TypeName.
            While Not validname
                Try
                    ptrCGD.ObjectiveTypes.add(objt)
                    validname = True
                Catch ex As Exception
                    objt.Name = InputBox("You must enter a unique name.", "Invalid Name")
                    validname = False
                End Try
            End While
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds, edits and adds a unit type the same way AddObjectiveType builds an objective type.
    ''' It has no outer handler, so errors outside the naming loop reach tlbAddItems_ButtonClick.
    ''' </summary>
    Private Sub AddUnitType()
        If ptrCGD.TheaterMapFilename = "none" Then
            MsgBox("You must select a theater map before adding ground chits.", _
                MsgBoxStyle.Information, "Add Theater Map")
            Exit Sub
        End If

        Dim objt As New cmplib01.UnitType
        Dim loc As String = System.Reflection.Assembly.GetExecutingAssembly.Location
        loc = loc.Replace("Campaigner.exe", "icons/")
        Dim path As String
        Try
            path = loc & "basicunit.bmp"
            objt.Icon("Owner") = Bitmap.FromFile(path)
            path = loc & "basicunitenemy.bmp"
            objt.Icon("Enemy") = Bitmap.FromFile(path)
            path = loc & "basicunitsamefaction.bmp"
            objt.Icon("SameFaction") = Bitmap.FromFile(path)
        Catch ex As Exception
            objt.Icon("Owner") = Nothing
            objt.Icon("Enemy") = Nothing
            objt.Icon("SameFaction") = Nothing
        End Try

        objt.Description = "New Unit Type"
        objt.TypeName = "New Unit Type"
        objt.Name = "New Unit Type"
        objt.GroundChitClass = cmplib01.GroundChitClass_cgd.Unit

        Dim frmcp As New frmChitProperties(frmChitProperties.OpenMode.UnitType, ptrCGD, objt, mClassTypes, "units", False)

        frmcp.ShowDialog()
        If frmcp.actionCancelled Then
            Exit Sub
        End If

        Dim validname As Boolean = False
        While Not validname
            Try
                ptrCGD.UnitTypes.add(objt)
                validname = True
            Catch ex As Exception
                objt.TypeName = InputBox("Unit types must have unique names, please enter a different name.", "Invalid Name")
                validname = False
            End Try
        End While
    End Sub

    Private Sub AddTokenType()

    End Sub

    ''' <summary>
    ''' Creates a resource-consuming rule, edits it in frmRulePicker and, unless that was cancelled,
    ''' adds it keyed by RuleName. If adding fails, the user is asked for a new name until adding
    ''' succeeds.
    ''' </summary>
    Private Sub AddRule()
        Dim objt As New cmplib01.ResourceConsumingRuleType
        Dim frmAR As New frmRulePicker(ptrCGD, objt, "unit", False)
        Dim validname As Boolean = False
        frmAR.ShowDialog()
        If Not frmAR.CancelPressed Then
            While Not validname
                Try
                    ptrCGD.RuleTypes_g.Add(objt, objt.RuleName)
                    validname = True
                Catch ex As Exception
                    objt.RuleName = InputBox("Rule Type names must have unique names, please enter a different name.", "Invalid Name")
                    validname = False
                End Try
            End While
        End If
    End Sub

    ''' <summary>
    ''' Creates a resource type, edits it in frmAddNewResourceType and, unless that was cancelled,
    ''' adds it with AddNew. If adding fails, the user is asked for a new ResourceName until adding
    ''' succeeds.
    ''' </summary>
    Private Sub AddResource()
        Try

            Dim objt As New cmplib01.ResourceType
            Dim frmAR As New frmAddNewResourceType(objt, False)
            Dim validname As Boolean = False
            frmAR.ShowDialog()
            If Not frmAR.CancelPressed Then
                While Not validname
                    Try
                        ptrCGD.ResourceTypes_g.AddNew(objt)
                        validname = True
                    Catch ex As Exception
                        objt.ResourceName = InputBox("Resource Type names must be unique, please enter a different name.", "Invalid Name")
                        validname = False
                    End Try
                End While
            End If
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub

    Private Sub AddOrder()

    End Sub

    ''' <summary>
    ''' Opens the element manager on the shared campaign data; tlbAddItems_ButtonClick refreshes the
    ''' list after it closes.
    ''' </summary>
    Private Sub EditElements()
        Dim fEM As New cmplib01.frmElementManager(ptrCGD)
        fEM.ShowDialog()
    End Sub
    Private Sub EditFactions()
        Dim frmFacts As New frmEditFactions(ptrCGD.Faction_g)
        frmFacts.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens the existing objective type in frmChitProperties with the final argument True, where
    ''' AddObjectiveType passes False; it adds nothing to the collection.
    ''' </summary>
    Private Sub EditObjectiveType(ByRef objt As GroundChitType)
        Dim frmcp As New frmChitProperties(frmChitProperties.OpenMode.ObjectiveType, ptrCGD, objt, mClassTypes, "units", True)
        frmcp.ShowDialog()
    End Sub

    Private Sub EditUnitType(ByRef objt As GroundChitType)
        Dim frmcp As New frmChitProperties(frmChitProperties.OpenMode.UnitType, ptrCGD, objt, mClassTypes, "units", True)
        frmcp.ShowDialog()
    End Sub

    Private Sub EditTokenType(ByVal sKey As String)
        Dim objt As GroundChitType
        objt = CType(ptrCGD.TokenTypes(sKey), GroundChitType)
        Dim frmcp As New frmChitProperties(frmChitProperties.OpenMode.TokenType, ptrCGD, objt, mClassTypes, "units", True)
        frmcp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Looks up the rule by name and opens it in frmRulePicker as a ResourceConsumingRuleType, the
    ''' only rule class AddRule creates.
    ''' </summary>
    Private Sub EditRuleType(ByVal sKey As String)
        Dim objt As ResourceConsumingRuleType
        objt = CType(ptrCGD.RuleTypes_g.Item(sKey), cmplib01.ResourceConsumingRuleType)
        Dim frmEditR As New frmRulePicker(ptrCGD, objt, "units", True)
        frmEditR.ShowDialog()
    End Sub

    ''' <summary>
    ''' Looks up the stored resource type by name and opens that instance in the same dialog
    ''' AddResource uses.
    ''' </summary>
    Private Sub EditResourceType(ByVal sKey As String)
        Dim objt As cmplib01.ResourceType
        objt = ptrCGD.ResourceTypes_g.Item(sKey)

        Dim frmAR As New frmAddNewResourceType(objt, False)

        frmAR.ShowDialog()

    End Sub

    Private Sub EditOrderType(ByVal sKey As String)
        Dim objt As cmplib01.OrderType
        objt = ptrCGD.Orders_g.Item(sKey)

        Dim frmO As New frmOrderType(objt)
        frmO.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the edit dialog that matches the kind of item displayed in dspDefined, then refreshes
    ''' the list. Rules and resources are opened by their name. Factions exit without a refresh.
    ''' Other kinds open nothing but still refresh.
    ''' </summary>
    Private Sub ShowSelectedItemProperties()
        Try
            Dim type As cmplib01.CampaignerObjectType_cot = dspDefined.DisplayedObject.CampaignerObjectType

            Select Case type
                Case cmplib01.CampaignerObjectType_cot.faction
                    Exit Sub ' Not implemented

                Case cmplib01.CampaignerObjectType_cot.objective
                    EditObjectiveType(CType(dspDefined.DisplayedObject.obj, cmplib01.ObjectiveType))

                Case cmplib01.CampaignerObjectType_cot.unit
                    EditUnitType(CType(dspDefined.DisplayedObject.obj, cmplib01.UnitType))

                Case cmplib01.CampaignerObjectType_cot.rule
                    EditRuleType(CType(dspDefined.DisplayedObject.obj, cmplib01.RuleType).RuleName)

                Case cmplib01.CampaignerObjectType_cot.resource
                    EditResourceType(CType(dspDefined.DisplayedObject.obj, cmplib01.ResourceType).ResourceName)
            End Select
            dspDefined.ListItems()

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try

    End Sub

    Private Sub AddDeploymentZone()

    End Sub

    ''' <summary>
    ''' Sets the flag that a caller reads to tell a cancelled form from an OK.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mCancelPressed = True
    End Sub

    Private Sub dspDefined_ItemSelected(ByRef obj As Object, ByRef objectType As cmplib01.CampaignerObjectType_cot) Handles dspDefined.ItemSelected

    End Sub

    Private Sub btnProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProperties.Click
        ShowSelectedItemProperties()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteSelectedItem(dspDefined.DisplayedObject)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, refuses if another object depends on the item, and then removes it
    ''' from the collection for its kind. Rules and resources are removed from their hash tables by
    ''' the list item's Text, so that text must equal the key they are stored under. The list
    ''' refreshes afterwards even if an error occurred, but not for factions.
    ''' </summary>
    Private Sub DeleteSelectedItem(ByRef citem As CampaignerListViewItem)
        Dim msgret = MsgBox("Are you sure you wish to delete the selected item?", MsgBoxStyle.YesNo, "Delete Selected?")

        If msgret = MsgBoxResult.Yes Then
            Try
                If Not IsValidToDeleteObject(citem) Then
                    MessageBox.Show("There are other objects that rely on the one you are trying to delete. ", "Cannot Delete")
                    Exit Sub
                End If
                Select Case citem.CampaignerObjectType
                    Case cmplib01.CampaignerObjectType_cot.faction
                        Exit Sub ' Not implemented

                    Case cmplib01.CampaignerObjectType_cot.objective
                        ptrCGD.ObjectiveTypes.remove(CType(citem.obj, cmplib01.ObjectiveType))

                    Case cmplib01.CampaignerObjectType_cot.unit
                        ptrCGD.UnitTypes.remove(citem.obj)

                    Case cmplib01.CampaignerObjectType_cot.rule

                        ptrCGD.RuleTypes_g.HT.Remove(citem.Text)
                    Case cmplib01.CampaignerObjectType_cot.resource
                        ptrCGD.ResourceTypes_g.HT.Remove(citem.Text)
                End Select
            Catch ex As Exception
                modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
            End Try
            dspDefined.ListItems()
        End If
    End Sub

    ''' <summary>
    ''' Dispatches to the dependency check for the item's kind. Units are always deletable. Tokens,
    ''' factions, other kinds and any exception reach the end of the function without a Return, so
    ''' they get the default False and are refused.
    ''' </summary>
    Private Function IsValidToDeleteObject(ByRef citem As CampaignerListViewItem) As Boolean
        Try
            Select Case citem.CampaignerObjectType
                Case cmplib01.CampaignerObjectType_cot.resource
                    Return IsResourceValidToDelete(CType(citem.obj, cmplib01.ResourceType))
                Case cmplib01.CampaignerObjectType_cot.rule
                    Return IsRuleValidToDelete(CType(citem.obj, cmplib01.RuleType))

                Case cmplib01.CampaignerObjectType_cot.objective
                    Return IsInstallationValidToDelete(CType(citem.obj, cmplib01.ObjectiveType))

                Case cmplib01.CampaignerObjectType_cot.unit
                    Return True
                Case cmplib01.CampaignerObjectType_cot.token

                Case cmplib01.CampaignerObjectType_cot.faction
                    ' this cant be deleted
            End Select
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Function

    ''' <summary>
    ''' A rule listed in the GCRules of any objective type or unit type blocks deletion.
    ''' </summary>
    Private Function IsRuleValidToDelete(ByRef ru As cmplib01.RuleType) As Boolean
        Try
            For Each inst As cmplib01.ObjectiveType In ptrCGD.ObjectiveTypes
                For Each rulet As cmplib01.RuleType In inst.GCRules
                    If rulet.Equals(ru) Then
                        Return False
                    End If
                Next
            Next
            For Each u As cmplib01.UnitType In ptrCGD.UnitTypes
                For Each rulet As cmplib01.RuleType In u.GCRules
                    If rulet.Equals(ru) Then
                        Return False
                    End If
                Next
            Next
            Return True

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Function

    ''' <summary>
    ''' A resource is refused in three cases: it is referenced by ResourceTypeID in an objective's
    ''' resources, by ResourceName in a rule's costs, or through Equals in a faction's resource
    ''' victory condition. The three checks therefore match in different ways.
    ''' </summary>
    Private Function IsResourceValidToDelete(ByRef res As cmplib01.ResourceType) As Boolean
        Try
            For Each inst As cmplib01.ObjectiveType In ptrCGD.ObjectiveTypes
                Dim sKey As String
                For Each sKey In inst.ObjectiveResources.HT.Keys
                    Dim r As cmplib01.Resource
                    r = inst.ObjectiveResources.Item(sKey)
                    If r.ResourceTypeID = res.ResourceTypeID Then
                        Return False
                    End If
                Next
            Next
            For Each ru As cmplib01.RuleType In ptrCGD.RuleTypes_g.HT.Values
                If TypeOf ru Is cmplib01.ResourceConsumingRuleType Then
                    For Each rc As cmplib01.ResourceCost In CType(ru, cmplib01.ResourceConsumingRuleType).Costs
                        If rc.ResourceTypeName = res.ResourceName Then
                            Return False
                        End If
                    Next
                End If
            Next
            Dim sKey2 As String
            For Each sKey2 In ptrCGD.Faction_g.HT.Keys
                Dim f As Faction

                f = ptrCGD.Faction_g.Item(sKey2)
                For Each vc As cmplib01.IVictoryCondition In f.FactionVictoryConditions
                    If vc.VCType = VictoryConditionClass_cgd.Resource Then
                        With CType(vc, ResourceVictoryCondition)
                            If .TargetResourceType.Equals(res) Then
                                Return False
                            End If
                        End With
                    End If
                Next
            Next
            Return True

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Function

    ''' <summary>
    ''' An objective type can't be deleted while any placed objective chit points to it through
    ''' ptrInstallation.
    ''' </summary>
    Private Function IsInstallationValidToDelete(ByRef inst As cmplib01.ObjectiveType) As Boolean
        Try
            For Each ch As ChitMember In ptrCGD.Chits
                If ch.UnitType = GroundChitClass_cgd.Objective Then
                    ' Chits whose UnitType is Objective are treated as InstallationChit so that
                    ' their installation pointer can be read.
                    If CType(ch, InstallationChit).ptrInstallation.Equals(inst) Then
                        Return False
                    End If

                End If
            Next
            Return True
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Function

    ''' <summary>
    ''' Writes the turn-length code to the campaign data as soon as the selection changes, using the
    ''' same mapping as updateTurnLength. The change is therefore kept even if the form is later
    ''' closed without OK.
    ''' </summary>
    Private Sub cboTurnLength_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTurnLength.SelectedIndexChanged
        Try
            Select Case cboTurnLength.Text
                Case "Five Minutes"
                    ptrCGD.TurnLength = 0
                Case "Fifteen Minutes"
                    ptrCGD.TurnLength = 1
                Case "Half Hour"
                    ptrCGD.TurnLength = 2
                Case "One Hour"
                    ptrCGD.TurnLength = 3
                Case "Half Day"
                    ptrCGD.TurnLength = 4
                Case "One Day"
                    ptrCGD.TurnLength = 5
                Case "One Week"
                    ptrCGD.TurnLength = 6
                Case "One Month"
                    ptrCGD.TurnLength = 7
            End Select
        Catch ex As Exception

        End Try
    End Sub
End Class
