' A Windows Forms editor for building a campaign: it creates or opens a game, binds it to the map
' viewer fmvMap and the outline view obdDefined, and saves it again. The toolbar sets
' PlacementMode or SelectionMode, and MapClick reads those modes to decide what each left click on
' the map does. Clicks can place installations, add labels, select chits, or draw a polygon that
' becomes a deployment zone, boundary or area objective when the viewer reports Enter. The drawing
' state lives in three fields: deploymentZonePath, zonePathComplete and zoneLastpoint.
' BeginNewPath, ContinuePath and ClosePath share those fields. Every edit goes into currentGame,
' and the code then redraws the viewer and rebuilds whichever list boxes show the changed
' collection.
#Region " Imports "
Imports cmplib01
#End Region

Public Class CBuilder

#Region " Class Level declarations "

    ''' <summary>
    ''' Passed as the source name to modUnexpectedExceptionHandler by most catch blocks in this
    ''' class.
    ''' </summary>
    Private Const c_Module As String = "CBuilder"
    ''' <summary>
    ''' The constants from here to c_OOB are toolbar button indexes. The property setters use
    ''' c_SelectChit (10), c_SelectDeployment (11) and c_TemporaryLabel (15) by name, but write the
    ''' bare numbers 4 to 8 elsewhere, which are the values of c_PlaceButton through c_Objective.
    ''' Index 14 has no constant.
    ''' </summary>
    Private Const c_NewGame As Integer = 0
    Private Const c_OpenGame As Integer = 1
    Private Const c_SaveButton As Integer = 2
    Private Const c_seperator As Integer = 3
    Private Const c_PlaceButton As Integer = 4
    Private Const c_FreeDeployment As Integer = 5
    Private Const c_LocalDeployment As Integer = 6
    Private Const c_Boundary As Integer = 7
    Private Const c_Objective As Integer = 8
    Private Const c_selseperator As Integer = 9
    Private Const c_SelectChit As Integer = 10
    Private Const c_SelectDeployment As Integer = 11
    Private Const c_RemoveButton As Integer = 12
    Private Const c_VictoryConditions As Integer = 13
    Private Const c_TemporaryLabel As Integer = 15
    Private Const c_OOB As Integer = 16
    ''' <summary>
    ''' The single game being edited. NewGame and OpenExistingGame replace it with a new object, so
    ''' fmvMap.CurrentGameData and obdDefined.campaignerGameData have to be pointed at it again
    ''' afterwards. Both of those methods do this.
    ''' </summary>
    Private currentGame As New CampaignerGameData
    Private bFreeDeploymentZoneStarted As Boolean = False
    ''' <summary>
    ''' Holds the polygon being drawn. BeginNewPath creates a fresh path, and the Close methods copy
    ''' its PathData into the new zone, boundary or objective.
    ''' </summary>
    Private deploymentZonePath As System.Drawing.Drawing2D.GraphicsPath
    ''' <summary>
    ''' True means the next path-mode click starts a new path, and False means it adds a segment.
    ''' The toolbar sets it to True whenever a drawing tool is pushed, so a half-drawn path left
    ''' from another tool is not extended.
    ''' </summary>
    Private zonePathComplete As Boolean = True
    ''' <summary>
    ''' End point of the last segment added, used as the start of the next segment in ContinuePath.
    ''' </summary>
    Private zoneLastpoint As System.Drawing.Point
    Private iconWidth As Int16 = 16
    Private iconHeight As Int16 = 16
    Private m_iconSize As IconSize = IconSize.SmallIcon
    ''' <summary>
    ''' Read only by SetTitle, which appends " *" to the caption when it is True.
    ''' </summary>
    Private m_GameDirty As Boolean = False
    Private m_GameLoaded As Boolean = False
    Private m_MapValidated As Boolean = False
    ''' <summary>
    ''' Starting mode: clicks are handled by SelectionMode until a placement tool is pushed.
    ''' </summary>
    Private m_placementMode As PlaceMode = PlaceMode.SelectItem
    Private m_selectionMode As SelectMode = SelectMode.SelectAny
    ''' <summary>
    ''' Set by obdDefined_ItemSelected to the chosen GroundChitType, or Nothing for any other kind
    ''' of item. Place clicks do nothing while it is Nothing.
    ''' </summary>
    Private _selectedItem As GroundChitType
    Private m_showZOC As Boolean = True
    Private m_showRuleRange As Boolean = False
    Private m_showLOSRange As Boolean = False
    ''' <summary>
    ''' Supplies the three-digit suffix of default installation names in PlaceObjective.
    ''' </summary>
    Private randy As New System.Random

#End Region

    Private Enum IconSize
        TinyIcon = 1
        SmallIcon = 2
        StandardIcon = 3
        LargeIcon = 4
    End Enum
    ''' <summary>
    ''' The SelectionMode setter acts only on NoAction, SelectChit and SelectDeployment. MapClick
    ''' does work only for SelectChit, and only while PlacementMode is SelectItem.
    ''' </summary>
    Private Enum SelectMode
        NoAction = 0
        SelectAny = 1
        SelectChit = 2
        SelectDeployment = 3
        SelectMapFeature = 4
        SelectBoundary = 5
        SelectAreaObjective = 6
    End Enum
    ''' <summary>
    ''' The PlacementMode setter has a case for every value except SelectItem. Setting SelectItem
    ''' therefore leaves the toolbar buttons as they are, and the toolbar click itself has already
    ''' unpushed the button.
    ''' </summary>
    Private Enum PlaceMode
        NoAction = 0
        Place = 1
        FreeDeploy = 2
        LocalDeploy = 3
        SelectItem = 4
        GenericBoundary = 5
        AreaObjective = 6
        TemporaryMapLabel = 7
    End Enum
#Region " Constructor "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        mnuResourceConsumption.Visible = True
        ' Hiding this menu item means mnuImportTemplate_Click cannot be reached from the menu.
        mnuImportTemplate.Visible = False

    End Sub

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Disposing the form closes the editor window; no check is made for unsaved changes.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Dispatches on the string in each button's Tag. For toggle buttons, e.Button.Pushed already
    ''' holds the new state, so pushing enters a mode and unpushing returns to SelectItem. The label
    ''' tool is the exception and returns to NoAction. The map is redrawn after every button,
    ''' whichever branch ran.
    ''' </summary>
    Private Sub tlbMain_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMain.ButtonClick
        Dim tagdesc As Object = e.Button.Tag
        Select Case tagdesc
            Case "btnnew"
                NewGame()
            Case "btnopen"
                OpenGame()
            Case "btnsave"
                SaveExistingGame()
            Case "btnplace"
                If e.Button.Pushed = True Then
                    ' The PlacementMode setter also unpushes the other tool buttons, so only one
                    ' placement tool stays pressed.
                    Me.PlacementMode = PlaceMode.Place
                Else
                    Me.PlacementMode = PlaceMode.SelectItem
                End If
            Case "btnfreedeployment"
                If e.Button.Pushed = True Then
                    Me.PlacementMode = PlaceMode.FreeDeploy
                    ' Forces the first click in this mode to begin a new path in MapClick rather
                    ' than continue an old one.
                    Me.zonePathComplete = True
                Else
                    Me.PlacementMode = PlaceMode.SelectItem
                End If
            Case "btnlocaldeployment"
                If e.Button.Pushed = True Then
                    Me.PlacementMode = PlaceMode.LocalDeploy
                Else
                    Me.PlacementMode = PlaceMode.SelectItem
                End If
            Case "btnselectchit"
                If e.Button.Pushed = True Then
                    ' The SelectionMode setter also forces PlacementMode to SelectItem. This is
                    ' needed because MapClick only looks at SelectionMode in that placement mode.
                    Me.SelectionMode = SelectMode.SelectChit
                Else
                    Me.SelectionMode = SelectMode.NoAction
                End If
            Case "btnselectdeploymentzone"
                If e.Button.Pushed = True Then
                    Me.SelectionMode = SelectMode.SelectDeployment
                Else
                    Me.SelectionMode = SelectMode.NoAction
                End If
            Case "btnboundary"
                If e.Button.Pushed = True Then
                    Me.PlacementMode = PlaceMode.GenericBoundary
                    Me.zonePathComplete = True
                Else
                    Me.PlacementMode = PlaceMode.SelectItem
                End If
            Case "btnareaobjective"
                If e.Button.Pushed = True Then
                    Me.PlacementMode = PlaceMode.AreaObjective
                    Me.zonePathComplete = True
                Else
                    Me.PlacementMode = PlaceMode.SelectItem
                End If
            Case "btnremove"
                DeleteSelectedObjective()
            Case "btnvictoryconditions"
                ShowVictoryConditions()
            Case "btnlabel"
                If e.Button.Pushed = True Then
                    Me.PlacementMode = PlaceMode.TemporaryMapLabel
                Else
                    Me.PlacementMode = PlaceMode.NoAction
                End If
            Case "btnorderofbattle"
                ' The order of battle editor receives the live game object; the only refresh
                ' afterwards is the redraw at the end of this handler.
                Dim oob As New Campaigner.frmOOBEditor(Me.currentGame)
                oob.ShowDialog()
        End Select
        Me.fmvMap.RedrawMap()
    End Sub

    ''' <summary>
    ''' Always asks for a file name, like Save As, and writes the whole game with
    ''' CampaignerGameData.Save. Closing the dialog without a name skips the save. Any exception is
    ''' shown to the user and then passed to the shared handler.
    ''' </summary>
    Private Function SaveExistingGame() As Boolean
        Dim sfd As New System.Windows.Forms.SaveFileDialog
        Try
            ' Without a created or opened game there is nothing meaningful to write.
            If m_GameLoaded = False Then
                MsgBox("There is no current game data. You must create a new game before you save.", MsgBoxStyle.OkOnly, "No Data")
                Return False
            End If
            sfd.Filter = "Campaigner *.cgd|*.cgd"
            sfd.ShowDialog()
            If sfd.FileName <> "" Then
                Me.currentGame.Save(sfd.FileName)
            End If
        Catch ex As Exception
            MsgBox("Save not successful.", MsgBoxStyle.OkOnly, "Not Saved")
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
        End Try
    End Function

    ''' <summary>
    ''' Opens a game in a fixed sequence. It confirms abandoning the current game, loads the file
    ''' and its map, and checks the moderator password. Only after that does it bind the game to the
    ''' viewer and rebuild every list. Each catch block sets GameLoaded to False, which disables the
    ''' editing buttons.
    ''' </summary>
    Private Sub OpenGame()
        Try
            If Me.GameLoaded = True Then
                If MessageBox.Show("You already have a game loaded, would you like to abandon the current game and load a new one?", _
                        "Load New Game", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' OpenExistingGame reports its own failures and returns False, and it also returns
            ' False when the user cancels; in both cases nothing more is done here.
            If Me.OpenExistingGame = False Then
                Exit Sub
            End If
            Dim bOK As Boolean = False
            Do While bOK = False
                ' Asks again until the password matches or the user presses Cancel. The file and
                ' its map are already loaded at this point, so a cancel must clear them as well.
                If Me.OkModeratorPassword(currentGame) = True Then
                    bOK = True
                Else
                    If MessageBox.Show("You have entered the incorrect password.", _
                            "Incorrect Password", MessageBoxButtons.RetryCancel) = Windows.Forms.DialogResult.Cancel Then
                        ' A cancel swaps in an empty game and an empty FlexMapData so the viewer
                        ' stops showing the map that was just opened.
                        Me.currentGame = New CampaignerGameData
                        Me.fmvMap.CurrentGameData = Me.currentGame
                        Me.fmvMap.FMPData = New FMPLib01.FlexMapData
                        Me.fmvMap.RedrawMap()
                        Exit Sub
                    End If
                End If
            Loop
            ' The viewer has to draw the opened game rather than the object it held before.
            Me.fmvMap.CurrentGameData = Me.currentGame
            Me.ReleaseMenuLock()
            ' The GameLoaded setter enables the toolbar buttons and obdDefined; MapValidated is
            ' only stored.
            Me.GameLoaded = True
            Me.MapValidated = True
            Me.PopulateGameData()
            ' This must run before RefreshPlacedItemsTree. Setting SelectedIndex to 0 fires
            ' lstFactions_SelectedIndexChanged, which sets currentGame.selectedFaction, and the
            ' tree colouring and zone filter read that value.
            Me.PopulateFactionList()
            Me.RefreshPlacedItemsTree()
            Me.ListBoundaries()
            Me.ListAreaObjectives()
            ' ListTempLabels clears lstMapLabels and fills it from cLabels. It has to run before
            ' HandleGenericPropertiesForOpen, which adds the LabelType1 labels to the same list,
            ' or those labels would be wiped.
            Me.ListTempLabels()
            Me.SetTitle()
            ' Index 16 is c_OOB. The GameLoaded setter does not touch it, so it is enabled here
            ' and in NewGame.
            Me.tlbMain.Buttons.Item(16).Enabled = True
            ' Rebuilds viewer labels stored as LabelType1 entries in the game's extended
            ' properties.
            Me.HandleGenericPropertiesForOpen()
            ' The designer starts the viewer in map-only mode, and a loaded game turns that off
            ' before the redraw, so the placed items are drawn.
            Me.fmvMap.ShowMapOnly = False
            Me.fmvMap.RedrawMap()
        Catch ex As System.FormatException
            MsgBox("No file has been loaded.", MsgBoxStyle.OkOnly, "No File")
            Me.GameLoaded = False
            Me.MapValidated = False
        Catch ex As System.IO.DirectoryNotFoundException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "File Missing")
            Me.GameLoaded = False
            Me.MapValidated = False
        Catch ex As System.IO.IOException
            MsgBox("An error has occured while trying to load the file. Please check the file.", MsgBoxStyle.OkOnly, "File Not Loaded")
            Me.GameLoaded = False
            Me.MapValidated = False
        Catch ex As System.Data.DataException
            MsgBox("This game contains either no map or the map cannot be found. Please check the cgd file.", MsgBoxStyle.Critical, "Invalid Map")
            Me.GameLoaded = False
            Me.MapValidated = False
        Catch ex As System.Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
            Me.GameLoaded = False
            Me.MapValidated = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns True at once when the game has no moderator password stored. Otherwise it compares
    ''' the text typed into the InputBox with the stored password, and any difference returns False.
    ''' The game argument is only read.
    ''' </summary>
    Private Function OkModeratorPassword(ByRef game As CampaignerGameData) As Boolean
        If game.ModeratorPassword = "" Then
            Return True
        End If
        Dim pwd As String
        pwd = InputBox("This game is protected with a moderator password. Please enter the password to continue.", "Enter Password")
        If pwd = game.ModeratorPassword Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only properties named "LabelType1" are used; any other extended property is ignored here.
    ''' </summary>
    Private Sub HandleGenericPropertiesForOpen()
        Dim gen As cmplib01.GenericProperty
        Dim eachProp As cmplib01.GenericProperty
        For Each eachProp In Me.currentGame.ExtendedProperties
            gen = CType(eachProp, cmplib01.GenericProperty)
            Select Case gen.PropertyName
                Case "LabelType1"
                    Me.AddTemporaryLabelToFMP(gen)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Adds each restored label both to the viewer's TemporaryLabels, which draws it, and to
    ''' lstMapLabels, which lists it.
    ''' </summary>
    Private Sub AddTemporaryLabelToFMP(ByVal gen As cmplib01.GenericProperty)
        Dim lab As New FMPLib01.FlexMapData.MapLabel
        lab.text = "boo" ' it will be replaced with the rest of the string data.
        ' FromString fills the label from the serialized text kept in the property value.
        lab.FromString(gen.PropertyValue)
        Me.fmvMap.FMPData.TemporaryLabels.Add(lab)
        Me.lstMapLabels.Items.Add(lab)
    End Sub

    ''' <summary>
    ''' Returns True only when both the game file and its theater map loaded. The map path is the
    ''' application base directory followed by "\Campaigns\Maps\" and TheaterMapFilename, so
    ''' "north.map" is read from the Campaigns\Maps folder under the program. A missing folder is
    ''' rethrown unchanged, and any other map failure becomes a DataException. The outer catch sends
    ''' either one to the shared handler and returns False.
    ''' </summary>
    Private Function OpenExistingGame() As Boolean
        Dim ofd As New System.Windows.Forms.OpenFileDialog
        Try
            ofd.Filter = "Campaigner *.cgd | *.cgd"
            ofd.Multiselect = False
            ofd.ShowDialog()
            If ofd.FileName <> "" Then
                Try
                    Me.currentGame = Nothing
                    Me.currentGame = New cmplib01.CampaignerGameData
                    Me.currentGame = CType(Me.currentGame.Open(ofd.FileName), CampaignerGameData)
                    Try
                        Dim fileName As String = System.AppDomain.CurrentDomain.BaseDirectory + _
                            "\Campaigns\Maps\" + currentGame.TheaterMapFilename
                        Me.fmvMap.OpenMap(fileName)
                    Catch ex As System.IO.DirectoryNotFoundException
                        Throw ex
                    Catch ex As System.Exception
                        ' DataException is the type OpenGame reports as "no map or the map cannot
                        ' be found".
                        Throw New System.Data.DataException
                    End Try
                Catch ex As System.Exception
                    Throw ex
                End Try
            Else
                Return False
            End If
            ' The outline view gets the newly loaded object and lists its defined types.
            Me.obdDefined.campaignerGameData = Me.currentGame
            Me.obdDefined.ListItems()
            Return True
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a blank game with defaults and lets the new-campaign dialog edit it. It then adds the
    ''' "&lt;Moderator&gt;" player and a DeploymentPointResource, and binds everything to the view.
    ''' A game without a theater map still counts as loaded but not map-validated, so editing can go
    ''' on without a map.
    ''' </summary>
    Private Sub NewGame()
        Me.currentGame = Nothing
        Me.currentGame = New cmplib01.CampaignerGameData
        Me.currentGame.SetUpDataMapping()
        Dim dm As Byte() = CType(Me.currentGame.SystemValue("datamap"), Byte())
        dm(221) = 0 ' don't force a player by default
        ' Defaults of one week per turn, 60 turns and the name "New Game"; the dialog shown next
        ' can change them.
        Me.currentGame.TurnLength = TurnLength_cgd.Week
        Me.currentGame.MaxTurns = 60
        Me.currentGame.GameName = "New Game"
        ' Lets placed items be drawn, not just the bare map.
        Me.fmvMap.ShowMapOnly = False
        Try
            Me.ShowNewCampaignForm()
            Dim mod_player As cmplib01.Player = New cmplib01.Player()
            mod_player.PlayerName = "<Moderator>"
            ' Players are keyed by PlayerName; mnuModeratorPassword_Click finds this player by the
            ' same "<Moderator>" name.
            currentGame.Players.Add(mod_player.PlayerName, mod_player)
            Dim drp As cmplib01.DeploymentPointResource = New cmplib01.DeploymentPointResource()
            ' The resource is keyed by its ResourceName, which is the key PlaceObjective uses when
            ' it looks up resource types.
            currentGame.ResourceTypes_g.Add(drp, drp.ResourceName)
            Me.GameLoaded = True
            Me.MapValidated = True
            Me.PopulateFactionList()
            Me.fmvMap.CurrentGameData = Me.currentGame
            Me.fmvMap.RedrawMap()
            Me.PopulateGameData()
            Me.tlbMain.Buttons.Item(16).Enabled = True
        Catch ex As System.Data.DataException
            MsgBox("This game does not have a Theater Map. You must first select a Theater Map before this game is valid.", MsgBoxStyle.OkOnly, "Invalid Game")
            ' ShowNewCampaignForm throws DataException when no map was chosen; the game stays
            ' usable but is marked as lacking a valid map.
            Me.GameLoaded = True
            Me.MapValidated = False
        Catch ex As System.Exception
            MsgBox("Error: '" + ex.Message + "' encountered while trying to create a new game. No game has been created.", _
                    MsgBoxStyle.OkOnly, "Error Encountered")
            Me.GameLoaded = False
            Me.MapValidated = False
        End Try
        ' The title and menus are refreshed on every path, including the failure paths.
        Me.SetTitle()
        Me.ReleaseMenuLock()
    End Sub

    ''' <summary>
    ''' The dialog edits currentGame in place. A map name of "none" raises DataException, which
    ''' NewGame catches. Otherwise the map is opened from the Campaigns\Maps folder under the base
    ''' directory, and errors from OpenMap reach NewGame's general catch. It returns True only when
    ''' it finishes.
    ''' </summary>
    Private Function ShowNewCampaignForm() As Boolean
        Dim frm As New frmNewEmptyCampaign(Me.currentGame)
        Me.AddOwnedForm(frm)
        frm.ShowDialog()
        frm.Dispose()
        Me.obdDefined.campaignerGameData = Me.currentGame
        Me.obdDefined.ListItems()
        ' "none" is the map name this method treats as no map chosen.
        If Me.currentGame.TheaterMapFilename = "none" Then
            Throw New System.Data.DataException  ' no map specified
        End If
        Dim fileName As String = System.AppDomain.CurrentDomain.BaseDirectory + _
            "\Campaigns\Maps\" + currentGame.TheaterMapFilename
        Me.fmvMap.OpenMap(fileName)
        Return True
    End Function

    ''' <summary>
    ''' Nothing in this class sets these menus back to False once a game has been created or opened.
    ''' </summary>
    Private Sub ReleaseMenuLock()
        Me.mnuView.Enabled = True
        Me.mnuEdit.Enabled = True
        Me.mnuCreate.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebuilds the two-column property list with seven rows. Each row gets a new ListViewItem and
    ''' a new subitem, because an item that has been added stays in the list and reusing it would
    ''' change that row.
    ''' </summary>
    Private Sub PopulateGameData()
        Dim lvi As ListViewItem = New ListViewItem()
        Dim lvsi As ListViewItem.ListViewSubItem = New ListViewItem.ListViewSubItem()
        Me.lstGameProperties.Items.Clear()
        lvi.Text = "Game Name"
        lvsi.Text = Me.currentGame.GameName
        lvi.SubItems.Add(lvsi)
        Me.lstGameProperties.Items.Add(lvi)
        lvi = New ListViewItem()
        lvsi = New ListViewItem.ListViewSubItem()
        lvi.Text = "Theater Map Filename"
        lvsi.Text = Me.currentGame.TheaterMapFilename
        lvi.SubItems.Add(lvsi)
        Me.lstGameProperties.Items.Add(lvi)
        lvi = New ListViewItem()
        lvsi = New ListViewItem.ListViewSubItem()
        lvi.Text = "Turn Length"
        lvsi.Text = Me.currentGame.TurnLength.ToString
        lvi.SubItems.Add(lvsi)
        Me.lstGameProperties.Items.Add(lvi)
        lvi = New ListViewItem()
        lvsi = New ListViewItem.ListViewSubItem()
        lvi.Text = "Maximum Turns"
        lvsi.Text = CStr(Me.currentGame.MaxTurns)
        lvi.SubItems.Add(lvsi)
        Me.lstGameProperties.Items.Add(lvi)
        lvi = New ListViewItem()
        lvsi = New ListViewItem.ListViewSubItem()
        lvi.Text = "Allow Reinforcements"
        lvsi.Text = Me.YesOrNo(Me.currentGame.AllowReinforcements)
        lvi.SubItems.Add(lvsi)
        Me.lstGameProperties.Items.Add(lvi)
        lvi = New ListViewItem()
        lvsi = New ListViewItem.ListViewSubItem()
        lvi.Text = "Using ZOC"
        lvsi.Text = Me.YesOrNo(Me.currentGame.UsesZOC)
        lvi.SubItems.Add(lvsi)
        Me.lstGameProperties.Items.Add(lvi)
        lvi = New ListViewItem()
        lvsi = New ListViewItem.ListViewSubItem()
        lvi.Text = "Battlegroup Point Cap"
        lvsi.Text = CStr(Me.currentGame.BattlegroupMaxPointValue)
        lvi.SubItems.Add(lvsi)
        Me.lstGameProperties.Items.Add(lvi)
    End Sub
    Private Function YesOrNo(ByVal boo As Boolean) As String
        If boo = False Then
            Return "No"
        Else
            Return "Yes"
        End If
    End Function

    ''' <summary>
    ''' Right clicks are ignored. A left click is routed by PlacementMode. In the path modes the
    ''' first click only records a start point, later clicks add segments, and Enter in the viewer
    ''' closes the shape. For example, clicks at (10,10), (50,10) and (50,40) give two segments
    ''' before Enter.
    ''' </summary>
    Private Sub MapClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fmvMap.DisplayClick
        If e.Button = MouseButtons.Right Then
            Exit Sub
        End If
        Select Case PlacementMode
            Case PlaceMode.NoAction
                Exit Sub
            Case PlaceMode.Place
                If Me._selectedItem Is Nothing Then
                    Exit Sub
                End If
                ' Only objective types are placed by PlaceGroundUnit; the other ground chit types
                ' fall through to a plain refresh.
                PlaceGroundUnit(e)
            Case PlaceMode.FreeDeploy
                If zonePathComplete = True Then
                    BeginNewPath(e)
                Else
                    ContinuePath(e)
                End If
                ' Redrawn on every click so the growing path stays visible; free deployment paths
                ' are shown in red on black.
                fmvMap.DrawFeaturePath(deploymentZonePath, Color.Red, Color.Black, 1)
            Case PlaceMode.GenericBoundary
                If Me.zonePathComplete = True Then
                    Me.BeginNewPath(e)
                Else
                    Me.ContinuePath(e)
                End If
                Me.fmvMap.DrawFeaturePath(Me.deploymentZonePath, Color.Blue, Color.Black, 1)
            Case PlaceMode.AreaObjective
                If Me.zonePathComplete = True Then
                    Me.BeginNewPath(e)
                Else
                    Me.ContinuePath(e)
                End If
            Case PlaceMode.LocalDeploy
                ' this is not implemented
            Case PlaceMode.SelectItem
                ' Only chit selection does anything; a click in deployment selection mode has no
                ' effect.
                Select Case SelectionMode
                    Case SelectMode.SelectChit
                        Dim p As System.Drawing.Point
                        p.X = e.X
                        p.Y = e.Y
                        SelectChit(p)
                    Case SelectMode.SelectDeployment
                End Select
            Case PlaceMode.TemporaryMapLabel
                AddLabel(e)
        End Select
    End Sub

    ''' <summary>
    ''' The label dialog fills in cLab. A cancelled dialog discards the label, and an accepted one
    ''' is placed at the click point and added to the game and to lstMapLabels.
    ''' </summary>
    Private Sub AddLabel(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim cLab As New CampaignerLabel
            Dim frm As New frmNewTempLabel(cLab)
            frm.ShowDialog()
            If frm.Cancelled = False Then
                cLab.location = New System.Drawing.Point(e.X, e.Y)
                ' The label collection may be absent, for example in a game where no labels were
                ' added yet, so it is created on first use.
                If Me.currentGame.cLabels Is Nothing Then
                    Me.currentGame.cLabels = New CampaignerLabels()
                End If
                Me.currentGame.cLabels.Add(cLab)
                ' A redraw is only needed when the viewer currently shows labels.
                If Me.fmvMap.ShowLabels = True Then
                    Me.fmvMap.RedrawMap()
                End If
                Me.lstMapLabels.Items.Add(cLab)
            End If
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds lstMapLabels from the game's label collection, creating an empty collection if
    ''' there is none so later Add and Remove calls have a target.
    ''' </summary>
    Private Sub ListTempLabels()
        Try
            Dim cLab As CampaignerLabel
            Me.lstMapLabels.Items.Clear()
            If Me.currentGame.cLabels Is Nothing Then
                Me.currentGame.cLabels = New CampaignerLabels()
            End If
            For Each cLab In Me.currentGame.cLabels
                Me.lstMapLabels.Items.Add(cLab)
            Next
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enter only matters while a path is open; otherwise it is ignored.
    ''' </summary>
    Private Sub MapEnterPressed() Handles fmvMap.EnterPressed
        If zonePathComplete = False Then
            ClosePath()
        End If
    End Sub
    ''' <summary>
    ''' Treats the viewer's selected chit as an InstallationChit and fills the property panes from
    ''' it.
    ''' </summary>
    Private Sub fmvMap_ObjectiveSelected() Handles fmvMap.ObjectiveSelected
        ShowObjectiveProperties(CType(fmvMap.SelectedChit, InstallationChit))
    End Sub

    ''' <summary>
    ''' Lists the Faction objects of the game's faction table. The order is whatever order the
    ''' Hashtable enumerates. Selecting index 0 fires lstFactions_SelectedIndexChanged, which sets
    ''' selectedFaction. With no factions the index 0 assignment throws and the error goes to the
    ''' handler.
    ''' </summary>
    Private Sub PopulateFactionList()
        Me.lstFactions.Items.Clear()
        Dim entry As DictionaryEntry
        Dim fid As String
        Try
            For Each entry In Me.currentGame.Faction_g.HT
                fid = CType(entry.Key.ToString, String)
                Me.lstFactions.Items.Add(Me.currentGame.Faction_g.HT(fid))
            Next
            Me.lstFactions.SelectedIndex = 0
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one node per placed chit, green if the selected faction owns it and red otherwise. Each
    ''' node gets a type line and three fixed "Not Calculated" lines. The method ends by rebuilding
    ''' the deployment zone list for the same faction.
    ''' </summary>
    Private Sub RefreshPlacedItemsTree()
        Me.tvwPlacedItems.Nodes.Clear()
        Dim mem As ChitMember
        Dim nodeMember As TreeNode
        For Each mem In Me.currentGame.Chits
            nodeMember = New TreeNode(mem.Name)
            ' Reads currentGame.selectedFaction, so a faction must have been selected before this
            ' runs.
            If mem.OwningFaction.FactionID = Me.currentGame.selectedFaction.FactionID Then
                nodeMember.ForeColor = Color.DarkGreen
            Else
                nodeMember.ForeColor = Color.DarkRed
            End If
            With nodeMember.Nodes
                .Add("Type: " & mem.UnitType.ToString)
                .Add("LOS: Not Calculated")
                .Add("Size: Not Calculated")
                .Add("ZOC: Not Calculated")
            End With
            Me.tvwPlacedItems.Nodes.Add(nodeMember)
        Next
        Me.RefreshDeploymentZones()
    End Sub

    ''' <summary>
    ''' Lists only the zones whose FactionID equals the faction selected in lstFactions.
    ''' RefreshDeploymentZoneTreeview filters on currentGame.selectedFaction instead, and the two
    ''' agree because the faction list's selection handler keeps selectedFaction in step.
    ''' </summary>
    Private Sub RefreshDeploymentZones()
        Try
            Me.lstDeploymentZones.Items.Clear()
            Dim uid As String
            Dim dz As DeploymentZone
            For Each uid In currentGame.DeploymentZones_g.HT.Keys
                dz = currentGame.DeploymentZones_g.Item(uid)
                ' factionid is read late-bound from the Object in SelectedItem. With no faction
                ' selected this throws, and the catch reports it.
                If dz.FactionID = lstFactions.SelectedItem.factionid Then
                    Me.lstDeploymentZones.Items.Add(dz)
                End If
            Next
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("CBuilder.RefreshDeploymentZones", ex)
        End Try
    End Sub

    Private Sub ListBoundaries()
        Me.lstBoundaries.Items.Clear()
        Dim bound As cmplib01.GenericBoundary
        For Each bound In Me.currentGame.Boundaries
            Me.lstBoundaries.Items.Add(bound)
        Next
    End Sub

    Private Sub ListAreaObjectives()
        Me.lstObjectives.Items.Clear()
        Dim ao As cmplib01.AreaObjective
        For Each ao In Me.currentGame.AreaObjectives
            Me.lstObjectives.Items.Add(ao)
        Next
    End Sub

    ''' <summary>
    ''' Places a chit only when the selected type is an ObjectiveType. The tree and the map are
    ''' refreshed in every case.
    ''' </summary>
    Private Sub PlaceGroundUnit(ByVal e As System.Windows.Forms.MouseEventArgs)
        If TypeOf Me._selectedItem Is cmplib01.ObjectiveType Then
            Me.PlaceObjective(e)
        End If
        Me.RefreshPlacedItemsTree()
        Me.fmvMap.RedrawMap()
    End Sub

    Private Sub PlaceLocalDeploymentZone(ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub
    ''' <summary>
    ''' Builds an InstallationChit for the selected objective type, owned by the faction selected in
    ''' lstFactions, and asks for its name. It copies the objective's resources into the chit's pool
    ''' and the type's rules into the chit's own rule list. The chit joins currentGame.Chits only
    ''' after all of that succeeds; a cancel or an exception adds nothing.
    ''' </summary>
    Private Sub PlaceObjective(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim inst As New cmplib01.InstallationChit()
            inst.ptrInstallation = CType(Me._selectedItem, cmplib01.ObjectiveType)
            inst.OwningFaction = CType(Me.lstFactions.SelectedItem, cmplib01.Faction)
            Dim frm As New Campaigner.frmTextEntry()
            frm.HeaderText = "Enter a name for this installation"
            ' Random.Next(100, 999) excludes its upper bound, so the suffix runs from 100 to 998,
            ' giving names such as "Depot 412".
            frm.InputText = inst.ptrInstallation.Name + " " + CStr(Me.randy.Next(100, 999))
            frm.StartPosition = Windows.Forms.FormStartPosition.CenterParent
            frm.ShowDialog()
            If frm.Cancelled Then
                Return
            End If
            inst.Name = frm.InputText
            inst.Location = New System.Drawing.Point(e.X, e.Y)
            ' Icon is indexed by "Owner" to pick the picture shown for the owning side.
            inst.icon = CType(Me._selectedItem, cmplib01.GroundChitType).Icon("Owner")

            ' Copy the installation's resource pool into the chit:
            For Each resourceName As String In inst.ptrInstallation.ObjectiveResources.HT.Keys
                Dim objectiveResource As cmplib01.Resource = CType(inst.ptrInstallation.ObjectiveResources.HT(resourceName), cmplib01.Resource)
                Dim poolItem As cmplib01.ResourcePoolItem = New ResourcePoolItem()
                ' Links each pool item to the game's resource type of the same name, so every
                ' resource of the objective must exist in ResourceTypes_g under that name.
                poolItem.resourceTypeptr = Me.currentGame.ResourceTypes_g.Item(objectiveResource.ResourceName)
                poolItem.accrueAmount = objectiveResource.AccrueAmount
                poolItem.maxAmount = objectiveResource.MaxAmount
                inst.Resources.add(poolItem)
            Next

            ' Copy the installation's rules into the chit:
            For Each theRuleType As cmplib01.RuleType In CType(inst.ptrInstallation, GroundChitType).GCRules
                Dim copiedrule As New Rule
                copiedrule.ptrRule = theRuleType
                ' Each copied rule starts with its full allowance, for example a rule type with
                ' MaxUses 3 gives usesRemaining 3.
                copiedrule.usesRemaining = theRuleType.MaxUses
                inst.chitRules.add(copiedrule)
            Next

            ' Adding at the end means a failed copy or a cancelled name prompt leaves the game
            ' unchanged.
            Me.currentGame.Chits.add(inst)
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
        End Try
    End Sub
    Private Sub PlaceUnit(ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub
    Private Sub PlaceToken(ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Function SelectAny(ByVal pnt As System.Drawing.Point) As Boolean

    End Function
    ''' <summary>
    ''' The viewer does the hit test at the click point and keeps the selection itself. An
    ''' InvalidCastException from it is reported as units not being selectable.
    ''' </summary>
    Private Function SelectChit(ByVal pnt As System.Drawing.Point) As Boolean
        Try
            Me.fmvMap.SelectChit(pnt)
            Me.fmvMap.RedrawMap()
        Catch ex As System.InvalidCastException
            ' The viewer's selection path raises InvalidCastException when the chit under the
            ' point is not one it can select.
            MessageBox.Show("You can't select Units in this version.", "Sorry.")
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("CBuilder.SelectChit", ex)
        End Try
    End Function
    Private Function SelectDeploymentZone(ByVal pnt As System.Drawing.Point) As Boolean

    End Function
    Private Function SelectMapFeature(ByVal pnt As System.Drawing.Point) As Boolean

    End Function

    ''' <summary>
    ''' Starts an empty path and only records the first point; the first segment is added on the
    ''' next click.
    ''' </summary>
    Private Sub BeginNewPath(ByVal e As System.Windows.Forms.MouseEventArgs)
        deploymentZonePath = New System.Drawing.Drawing2D.GraphicsPath
        zonePathComplete = False
        zoneLastpoint.X = e.X
        zoneLastpoint.Y = e.Y
    End Sub

    ''' <summary>
    ''' Adds a straight segment from the previous point to the click and makes the click the new
    ''' previous point. After BeginNewPath at (10,10), a click at (50,10) adds the segment
    ''' (10,10)-(50,10).
    ''' </summary>
    Private Sub ContinuePath(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim newpoint As System.Drawing.Point
        newpoint.X = e.X
        newpoint.Y = e.Y
        ' The segments are added in turn to the same path, so they are joined end to end as one
        ' open shape until ClosePath.
        deploymentZonePath.AddLine(zoneLastpoint, newpoint)
        zoneLastpoint.X = e.X
        zoneLastpoint.Y = e.Y
        ' The DrawFeaturePath used below differs from the DrawFeaturePath in the viewer. 
        ' The builder wants to see where he is putting the deployment zone as he moves the mouse around
        ' during the creation of the deployment zone. This, the viewer, does not want a real time display,
        ' but only shows the redone feature when asked too.
        fmvMap.DrawFeaturePath(deploymentZonePath, Color.Red, Color.Green, 0)
    End Sub

    ''' <summary>
    ''' Closes the figure and hands the path to the builder for the current PlacementMode. Switching
    ''' tools while a path is open means Enter finishes it as the new tool's kind, and in modes with
    ''' no case here nothing is created.
    ''' </summary>
    Private Sub ClosePath()
        deploymentZonePath.CloseFigure()
        zonePathComplete = True
        Select Case PlacementMode
            Case PlaceMode.FreeDeploy
                CloseDeploymentZone()
                ' CloseDeploymentZone already adds the zone to the list; this rebuilds the list
                ' filtered by the selected faction.
                RefreshDeploymentZones()
            Case PlaceMode.GenericBoundary
                CloseGenericBoundary()
            Case PlaceMode.AreaObjective
                CloseAreaObjective()
        End Select
    End Sub

    ''' <summary>
    ''' Turns the closed path into a DeploymentZone with default values, which the user edits in
    ''' frmDeploymentZone. The zone is stored under its ZoneName. A name already in use raises
    ''' ArgumentException, and the zone is left out with a message. The status bar line is written
    ''' whatever the outcome.
    ''' </summary>
    Private Sub CloseDeploymentZone()
        Dim dz As New DeploymentZone
        ' closing the path
        Dim pfirst, plast As PointF
        ' Adds an explicit segment from the last point back to the first, for example from (50,40)
        ' back to (10,10) for the three-click example. This needs at least one point in the path.
        pfirst = deploymentZonePath.PathPoints(0)
        plast = deploymentZonePath.PathPoints(deploymentZonePath.PathPoints.GetUpperBound(0))
        deploymentZonePath.AddLine(plast, pfirst)
        dz.BoundaryZone = True
        dz.BoundaryPath = deploymentZonePath.PathData
        ' setting up a default zone display.
        dz.ZoneName = "New Free Zone"
        dz.MaxDeploymentPerTurn = 1000
        dz.MaxTotalDeploy = 3000
        dz.Active = True
        dz.Capturable = True
        dz.CaptureEvent = CaptureEvent_cgd.ChangeOwnership
        ' The zone belongs to the faction currently selected in the game.
        dz.FactionID = Me.currentGame.selectedFaction.FactionID
        ' time to clean up the zone a little.
        Dim frm As New Campaigner.frmDeploymentZone(dz, Me.currentGame)
        frm.ShowDialog()
        Try
            If frm.CancelPressed = False Then
                ' DeploymentZones_g is keyed by name; adding a second zone called "New Free Zone"
                ' throws ArgumentException.
                Me.currentGame.DeploymentZones_g.Add(dz, dz.ZoneName)
                Me.lstDeploymentZones.Items.Add(dz)
            End If
        Catch ex As ArgumentException
            MessageBox.Show("Each Deployment Zone must have a unique name. This zone has not been added. Try again with a unique name.", _
                 "Invalid Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
        End Try
        Me.fmvMap.RedrawMap()
        ' The message shows the zone's name even when the dialog was cancelled or the name was
        ' rejected.
        Me.stbStatus.Panels(1).Text = "Last Action: Deployment Zone (" + dz.ZoneName + ") added."
    End Sub

    ''' <summary>
    ''' Turns the closed path into a GenericBoundary with default names and a dashed line, then lets
    ''' frmNewGenericBoundary edit it. Unlike zones and area objectives, no extra segment is added
    ''' back to the first point. The boundary list is rebuilt whether or not the dialog was
    ''' cancelled.
    ''' </summary>
    Private Sub CloseGenericBoundary()
        Dim zone As GenericBoundary = New GenericBoundary()
        zone.BoundaryName = "New Boundary"
        zone.BoundaryDescription = "New Boundary"
        ' The boundary takes the path's current PathData, after CloseFigure has run in ClosePath.
        zone.BoundaryPath = deploymentZonePath.PathData
        zone.BoundaryStyle = Drawing2D.DashStyle.Dash
        Try
            Dim frm As New frmNewGenericBoundary(zone)
            frm.ShowDialog()
            ' Boundaries is a plain collection, so duplicate names are not rejected here.
            If Not frm.Cancelled Then
                Me.currentGame.Boundaries.Add(zone)
            End If
            Me.fmvMap.RedrawMap()
            ' Written even when the dialog was cancelled.
            Me.stbStatus.Panels(1).Text = "Last Action: Boundary (" + zone.BoundaryName + ") added."
            Me.ListBoundaries()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the closed path into an AreaObjective with a solid black one-pixel outline and lets
    ''' frmNewAreaObjective edit it against the game's factions. It is stored, drawn and listed only
    ''' when the dialog is not cancelled.
    ''' </summary>
    Private Sub CloseAreaObjective()
        Dim ao As New AreaObjective
        ' closing the path
        Dim pfirst, plast As PointF
        pfirst = deploymentZonePath.PathPoints(0)
        plast = deploymentZonePath.PathPoints(deploymentZonePath.PathPoints.GetUpperBound(0))
        deploymentZonePath.AddLine(plast, pfirst)
        ' setting up a default zone display.
        ao.BoundaryName = "New Area Objective"
        ao.BoundaryDescription = "New Area Objective"
        ao.BoundaryColor = Color.Black
        ao.BoundaryStyle = Drawing2D.DashStyle.Solid
        ao.BoundaryWidth = 1
        ' -1 is the owner value the area objective has before the dialog sets one.
        ao.OwningFaction = -1
        ao.BoundaryPath = deploymentZonePath.PathData
        Try
            Dim frm As New Campaigner.frmNewAreaObjective(ao, Me.currentGame.Faction_g)
            frm.ShowDialog()
            If Not frm.Cancelled Then
                Me.currentGame.AreaObjectives.Add(ao)
                Me.fmvMap.RedrawMap()
                Me.ListAreaObjectives()
            End If
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the zone in frmDeploymentZone and keeps the name-keyed table in step with a renamed
    ''' zone.
    ''' </summary>
    Private Sub EditDeploymentZone(ByRef item As DeploymentZone)
        Dim oldName As String = item.ZoneName
        Dim frm As New frmDeploymentZone(item, Me.currentGame)
        frm.ShowDialog()
        ' Zones are keyed by ZoneName, so a renamed zone moves to the key of its new name.
        If item.ZoneName <> oldName Then
            Try
                ' The zone is added under the new key before the old key is removed. A duplicate
                ' name therefore throws before anything is deleted, and the zone keeps its old
                ' key. Renaming "A" to an existing "B" leaves "A" in the table.
                Me.currentGame.DeploymentZones_g.Add(item, item.ZoneName)
                Me.currentGame.DeploymentZones_g.HT.Remove(oldName)
            Catch ex As ArgumentException
                MessageBox.Show("Each Deployment Zone must have a unique name. The zone keeps its name " & oldName & ".", _
                     "Invalid Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Restoring the name keeps ZoneName equal to the key the zone is still stored
                ' under, which DeleteDeploymentZone relies on.
                item.ZoneName = oldName
            End Try
        End If
        Me.RefreshDeploymentZoneTreeview()
    End Sub

    ''' <summary>
    ''' Removes the zone from the list and from the table, then redraws and rebuilds the filtered
    ''' list.
    ''' </summary>
    Private Sub DeleteDeploymentZone(ByRef item As DeploymentZone)
        Me.lstDeploymentZones.Items.Remove(item)
        ' The table key is the zone's current name, which EditDeploymentZone keeps equal to its
        ' key.
        Me.currentGame.DeploymentZones_g.HT.Remove(item.ZoneName)
        Me.fmvMap.RedrawMap()
        Me.RefreshDeploymentZones()
    End Sub

    ''' <summary>
    ''' Despite its name, this fills the lstDeploymentZones list box, filtering on
    ''' currentGame.selectedFaction rather than on the list's selection.
    ''' </summary>
    Private Sub RefreshDeploymentZoneTreeview()
        Me.lstDeploymentZones.Items.Clear()
        Dim uid As String
        Dim dz As DeploymentZone
        For Each uid In Me.currentGame.DeploymentZones_g.HT.Keys
            dz = Me.currentGame.DeploymentZones_g.Item(uid)
            If dz.FactionID = Me.currentGame.selectedFaction.FactionID Then
                Me.lstDeploymentZones.Items.Add(dz)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the property tree from the installation's type: name, type, LOS, size, ZOC, then a
    ''' Rules branch and a Resources branch when those exist. The property grid is pointed at the
    ''' chit for advanced editing.
    ''' </summary>
    Private Sub ShowObjectiveProperties(ByVal mem As cmplib01.InstallationChit)
        Try
            Me.tvwSelectedItemProperties.Nodes.Clear()
            Me.tvwSelectedItemProperties.Nodes.Add("Name: " & CStr(mem.Name))
            Me.tvwSelectedItemProperties.Nodes.Add("Type: " & CType(mem.ptrInstallation, cmplib01.GroundChitType).TypeName)
            Me.tvwSelectedItemProperties.Nodes.Add("LOS: " & CType(mem.ptrInstallation, cmplib01.GroundChitType).LOS)
            Me.tvwSelectedItemProperties.Nodes.Add("LOS Power: " & CType(mem.ptrInstallation, cmplib01.GroundChitType).LOSPower)
            Me.tvwSelectedItemProperties.Nodes.Add("Size: " & CType(mem.ptrInstallation, cmplib01.GroundChitType).Size)
            Me.tvwSelectedItemProperties.Nodes.Add("Uses ZOC: " & CType(mem.ptrInstallation, cmplib01.GroundChitType).UsesZOC.ToString)
            If CType(mem.ptrInstallation, cmplib01.GroundChitType).UsesZOC Then
                Me.tvwSelectedItemProperties.Nodes.Add("ZOC: " & CType(mem.ptrInstallation, cmplib01.GroundChitType).ZOCRange)
            End If
            ' Rule names are coloured by the viewer's indexed default member. The index f starts
            ' at 0 and wraps after 10, so 13 rules use colours 0 through 10 and then 0 and 1.
            If CType(mem.ptrInstallation, cmplib01.GroundChitType).GCRules.Count <> 0 Then
                Dim tnrules As New System.Windows.Forms.TreeNode("Rules")
                Dim rule As cmplib01.RuleType
                Dim tnr As System.Windows.Forms.TreeNode
                Dim f As Byte
                For Each rule In CType(mem.ptrInstallation, cmplib01.GroundChitType).GCRules
                    tnr = New System.Windows.Forms.TreeNode
                    tnr.ForeColor = Me.fmvMap(f)
                    tnr.Text = rule.RuleName
                    tnrules.Nodes.Add(tnr)
                    f = CByte(f + 1)
                    If f = 11 Then
                        f = 0
                    End If
                Next
                Me.tvwSelectedItemProperties.Nodes.Add(tnrules)
            End If
            ' The branch is shown when the installation type has resources, but its lines come
            ' from the chit's own pool copied in PlaceObjective. Each line reads as name
            ' [current/max] + accrual, for example "Fuel [0/500] + 25".
            If mem.ptrInstallation.ObjectiveResources.Count <> 0 Then
                Dim tnress As New System.Windows.Forms.TreeNode("Resources")
                Dim res As cmplib01.ResourcePoolItem
                Dim tnres As System.Windows.Forms.TreeNode
                For Each res In mem.Resources
                    tnres = New System.Windows.Forms.TreeNode
                    tnres.Text = res.resourceTypeptr.ResourceName & " [" & res.localAmount & "/" & res.maxAmount & "] + " & res.accrueAmount
                    ' The tag lets tvwSelectedItemProperties_AfterSelect find the pool item when
                    ' this node is clicked.
                    tnres.Tag = res
                    tnress.Nodes.Add(tnres)
                Next
                Me.tvwSelectedItemProperties.Nodes.Add(tnress)
            End If
            Me.pgdSelectedItemProperties.SelectedObject = mem
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
        End Try
    End Sub
    Private Sub ShowDeploymentZoneProperties()

    End Sub

    Private Sub ShowMapFeatureProperties()


    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The setter refreshes the caption so the " *" marker follows the flag.
    ''' </summary>
    Private Property GameDirty() As Boolean
        Get
            Return m_GameDirty
        End Get
        Set(ByVal Value As Boolean)
            m_GameDirty = Value
            Me.SetTitle()
        End Set
    End Property

    ''' <summary>
    ''' True enables obdDefined and toolbar buttons 2, 4 to 8, 10 to 13 and 15, and False disables
    ''' them. Buttons 0 and 1, new and open, stay usable, and button 16 is handled by the callers.
    ''' </summary>
    Private Property GameLoaded() As Boolean
        Get
            Return m_GameLoaded
        End Get
        Set(ByVal Value As Boolean)
            m_GameLoaded = Value
            If m_GameLoaded = True Then

                ' windows
                Me.obdDefined.Enabled = True
                ' toolbar
                Me.tlbMain.Buttons.Item(2).Enabled = True
                Me.tlbMain.Buttons.Item(4).Enabled = True
                Me.tlbMain.Buttons.Item(12).Enabled = True
                Me.tlbMain.Buttons.Item(5).Enabled = True
                Me.tlbMain.Buttons.Item(6).Enabled = True
                Me.tlbMain.Buttons.Item(10).Enabled = True
                Me.tlbMain.Buttons.Item(11).Enabled = True
                Me.tlbMain.Buttons.Item(7).Enabled = True
                Me.tlbMain.Buttons.Item(8).Enabled = True
                Me.tlbMain.Buttons.Item(13).Enabled = True
                Me.tlbMain.Buttons.Item(15).Enabled = True
            Else
                ' Losing the loaded game also clears the map-validated flag.
                Me.MapValidated = False
                ' windows
                Me.obdDefined.Enabled = False
                ' toolbar
                Me.tlbMain.Buttons.Item(2).Enabled = False
                Me.tlbMain.Buttons.Item(4).Enabled = False
                Me.tlbMain.Buttons.Item(12).Enabled = False
                Me.tlbMain.Buttons.Item(5).Enabled = False
                Me.tlbMain.Buttons.Item(6).Enabled = False
                Me.tlbMain.Buttons.Item(10).Enabled = False
                Me.tlbMain.Buttons.Item(11).Enabled = False
                Me.tlbMain.Buttons.Item(7).Enabled = False
                Me.tlbMain.Buttons.Item(8).Enabled = False
                Me.tlbMain.Buttons.Item(13).Enabled = False
                Me.tlbMain.Buttons.Item(15).Enabled = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' A stored flag whose setter has no other effect.
    ''' </summary>
    Private Property MapValidated() As Boolean
        Get
            Return m_MapValidated
        End Get
        Set(ByVal Value As Boolean)
            m_MapValidated = Value
        End Set
    End Property

    ''' <summary>
    ''' Picking a selection mode drops the placement mode to SelectItem and pushes only the matching
    ''' selection button. SelectItem has no case in the PlacementMode setter, so this setter
    ''' unpushes button 4, and for deployment also button 5, itself.
    ''' </summary>
    Private Property SelectionMode() As SelectMode
        Get
            Return m_selectionMode
        End Get
        Set(ByVal Value As SelectMode)
            m_selectionMode = Value
            Select Case m_selectionMode
                Case SelectMode.NoAction
                    Me.tlbMain.Buttons.Item(c_SelectChit).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectDeployment).Pushed = False
                Case SelectMode.SelectChit
                    Me.tlbMain.Buttons.Item(4).Pushed = False
                    ' Needed so MapClick reaches the SelectionMode branch.
                    Me.PlacementMode = PlaceMode.SelectItem
                    Me.tlbMain.Buttons.Item(c_SelectChit).Pushed = True
                    Me.tlbMain.Buttons.Item(c_SelectDeployment).Pushed = False
                Case SelectMode.SelectDeployment
                    Me.PlacementMode = PlaceMode.SelectItem
                    Me.tlbMain.Buttons.Item(c_SelectChit).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectDeployment).Pushed = True
                    Me.tlbMain.Buttons.Item(5).Pushed = False
                    Me.tlbMain.Buttons.Item(4).Pushed = False
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Each placement mode pushes its own button and unpushes the other placement and selection
    ''' buttons. SelectItem changes nothing, and NoAction unpushes only the placement buttons,
    ''' leaving the selection buttons 10 and 11 as they were.
    ''' </summary>
    Private Property PlacementMode() As PlaceMode
        Get
            Return m_placementMode
        End Get
        Set(ByVal Value As PlaceMode)
            m_placementMode = Value
            Select Case m_placementMode
                ' Used when the label tool is released; clears every placement button including
                ' the label button.
                Case PlaceMode.NoAction
                    Me.tlbMain.Buttons.Item(4).Pushed = False
                    Me.tlbMain.Buttons.Item(5).Pushed = False
                    Me.tlbMain.Buttons.Item(6).Pushed = False
                    Me.tlbMain.Buttons.Item(7).Pushed = False
                    Me.tlbMain.Buttons.Item(8).Pushed = False
                    Me.tlbMain.Buttons.Item(c_TemporaryLabel).Pushed = False
                Case PlaceMode.Place
                    Me.tlbMain.Buttons.Item(4).Pushed = True
                    Me.tlbMain.Buttons.Item(5).Pushed = False
                    Me.tlbMain.Buttons.Item(6).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectChit).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectDeployment).Pushed = False
                    Me.tlbMain.Buttons.Item(7).Pushed = False
                    Me.tlbMain.Buttons.Item(8).Pushed = False
                    Me.tlbMain.Buttons.Item(c_TemporaryLabel).Pushed = False
                Case PlaceMode.FreeDeploy
                    Me.tlbMain.Buttons.Item(4).Pushed = False
                    Me.tlbMain.Buttons.Item(5).Pushed = True
                    Me.tlbMain.Buttons.Item(6).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectChit).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectDeployment).Pushed = False
                    Me.tlbMain.Buttons.Item(7).Pushed = False
                    Me.tlbMain.Buttons.Item(8).Pushed = False
                    Me.tlbMain.Buttons.Item(c_TemporaryLabel).Pushed = False
                Case PlaceMode.LocalDeploy
                    Me.tlbMain.Buttons.Item(4).Pushed = False
                    Me.tlbMain.Buttons.Item(5).Pushed = False
                    Me.tlbMain.Buttons.Item(6).Pushed = True
                    Me.tlbMain.Buttons.Item(c_SelectChit).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectDeployment).Pushed = False
                    Me.tlbMain.Buttons.Item(7).Pushed = False
                    Me.tlbMain.Buttons.Item(8).Pushed = False
                    Me.tlbMain.Buttons.Item(c_TemporaryLabel).Pushed = False
                Case PlaceMode.GenericBoundary
                    Me.tlbMain.Buttons.Item(4).Pushed = False
                    Me.tlbMain.Buttons.Item(5).Pushed = False
                    Me.tlbMain.Buttons.Item(6).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectChit).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectDeployment).Pushed = False
                    Me.tlbMain.Buttons.Item(7).Pushed = True
                    Me.tlbMain.Buttons.Item(8).Pushed = False
                    Me.tlbMain.Buttons.Item(c_TemporaryLabel).Pushed = False
                Case PlaceMode.AreaObjective
                    Me.tlbMain.Buttons.Item(4).Pushed = False
                    Me.tlbMain.Buttons.Item(5).Pushed = False
                    Me.tlbMain.Buttons.Item(6).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectChit).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectDeployment).Pushed = False
                    Me.tlbMain.Buttons.Item(7).Pushed = False
                    Me.tlbMain.Buttons.Item(8).Pushed = True
                    Me.tlbMain.Buttons.Item(c_TemporaryLabel).Pushed = False
                Case PlaceMode.TemporaryMapLabel
                    Me.tlbMain.Buttons.Item(4).Pushed = False
                    Me.tlbMain.Buttons.Item(5).Pushed = False
                    Me.tlbMain.Buttons.Item(6).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectChit).Pushed = False
                    Me.tlbMain.Buttons.Item(c_SelectDeployment).Pushed = False
                    Me.tlbMain.Buttons.Item(7).Pushed = False
                    Me.tlbMain.Buttons.Item(8).Pushed = False
                    Me.tlbMain.Buttons.Item(c_TemporaryLabel).Pushed = True
            End Select
        End Set
    End Property


    ''' <summary>
    ''' Sets the caption from the game name, for example "CBuilder [New Game] *" while GameDirty is
    ''' True. It needs currentGame to exist, which the field initializer makes sure of.
    ''' </summary>
    Private Sub SetTitle()
        Me.Text = "CBuilder [" + Me.currentGame.GameName + "]"
        If Me.GameDirty = True Then
            Me.Text = Me.Text + " *"
        End If
    End Sub
#End Region

#Region " Menu Handlers "

    ''' <summary>
    ''' selectedFaction set here is what the placed-items colouring, zone lists and new deployment
    ''' zones use.
    ''' </summary>
    Private Sub lstFactions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFactions.SelectedIndexChanged
        Me.currentGame.selectedFaction = CType(Me.lstFactions.SelectedItem, cmplib01.Faction)
        Me.fmvMap.RedrawMap()
        Me.RefreshPlacedItemsTree()
    End Sub

    ''' <summary>
    ''' Shows the pointer position padded to four digits plus the terrain under it, so (7,123) shows
    ''' as "0007, 0123" followed by the terrain name.
    ''' </summary>
    Private Sub fmvMap_DisplayMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs) Handles fmvMap.DisplayMouseMove
        Dim pn As StatusBarPanel = Me.stbStatus.Panels(0)
        pn.Text = Format(e.X, "0000") & ", " & Format(e.Y, "0000") & "  " & Me.fmvMap.FMPData.TerrainNameAtCoord(New Point(e.X, e.Y))
    End Sub

    ''' <summary>
    ''' Flips the viewer flag and the button caption together; the next redraw shows or hides the
    ''' ranges.
    ''' </summary>
    Private Sub btnShowRuleRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowRuleRange.Click
        Me.fmvMap.ShowSelectedObjectiveRuleRanges = Not Me.fmvMap.ShowSelectedObjectiveRuleRanges
        If Me.fmvMap.ShowSelectedObjectiveRuleRanges Then
            Me.btnShowRuleRange.Text = "Hide Range"
        Else
            Me.btnShowRuleRange.Text = "Rule Range"
        End If
    End Sub

    Private Sub btnDeleteObjective_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteObjective.Click
        DeleteSelectedObjective()
    End Sub

    ''' <summary>
    ''' The viewer deletes whatever it has selected. The tree is rebuilt and the property pane
    ''' emptied because the selected item may no longer exist.
    ''' </summary>
    Private Sub DeleteSelectedObjective()
        Me.fmvMap.DeleteSelected()
        Me.fmvMap.RedrawMap()
        Me.RefreshPlacedItemsTree()
        Me.tvwSelectedItemProperties.Nodes.Clear()
    End Sub

    Private Sub btnEditDeploymentZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditDeploymentZone.Click
        If Me.lstDeploymentZones.Items.Count = 0 Then
            Exit Sub
        End If
        If Me.lstDeploymentZones.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Me.EditDeploymentZone(Me.lstDeploymentZones.SelectedItem)
    End Sub

    Private Sub btnDeleteDeploymentZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDeploymentZone.Click
        If Me.lstDeploymentZones.Items.Count = 0 Then
            Exit Sub
        End If
        If Me.lstDeploymentZones.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Me.DeleteDeploymentZone(Me.lstDeploymentZones.SelectedItem)
    End Sub

    ''' <summary>
    ''' Selecting the zone that the viewer already shows as selected works as a toggle and clears
    ''' both selections. Any other choice makes it the viewer's selected zone.
    ''' </summary>
    Private Sub lstDeploymentZones_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDeploymentZones.SelectedIndexChanged
        Try
            If Me.fmvMap.SelectedDeploymentZone Is Me.lstDeploymentZones.SelectedItem Then
                Me.fmvMap.SelectedDeploymentZone = Nothing
                Me.lstDeploymentZones.SelectedItem = Nothing
            Else
                Me.fmvMap.SelectedDeploymentZone = CType(Me.lstDeploymentZones.SelectedItem, cmplib01.DeploymentZone)
            End If
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The type, resource, rule, unit and token menu handlers all add through modCommon and then
    ''' relist the outline view. Type editors get the map's MoveTypeLookup, so they read the loaded
    ''' map data.
    ''' </summary>
    Private Sub mnuObjectiveType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuObjectiveType.Click
        modCommon.AddObjectiveType(Me.currentGame, Me.fmvMap.FMPData.MoveTypeLookup)
        Me.obdDefined.ListItems()
    End Sub

    Private Sub mnuResourceType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResourceType.Click
        modCommon.AddResource(Me.currentGame)
        Me.obdDefined.ListItems()
    End Sub

    Private Sub mnuRuleType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRuleType.Click
        modCommon.AddRule(Me.currentGame)
        Me.obdDefined.ListItems()
    End Sub

    Private Sub mnuUnitType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUnitType.Click
        modCommon.AddUnitType(Me.currentGame, Me.fmvMap.FMPData.MoveTypeLookup)
        Me.obdDefined.ListItems()
    End Sub

    Private Sub mnuTokenType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTokenType.Click
        modCommon.AddTokenType(Me.currentGame, Me.fmvMap.FMPData.MoveTypeLookup)
        Me.obdDefined.ListItems()
    End Sub

    ''' <summary>
    ''' Editing factions may change the table, so the list is rebuilt, which also reselects the
    ''' first faction.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        modCommon.EditFactions(Me.currentGame)
        Me.PopulateFactionList()
    End Sub

    Private Sub mnuUserPlaceableDeploymentZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserPlaceableDeploymentZone.Click

    End Sub

    ''' <summary>
    ''' The viewer flag and the menu check are flipped separately; they stay matched only while they
    ''' start out equal. The same holds for the LOS and ZOC items below.
    ''' </summary>
    Private Sub mnuViewMapLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewMapLabels.Click
        Me.fmvMap.ShowLabels = Not Me.fmvMap.ShowLabels
        Me.mnuViewMapLabels.Checked = Not Me.mnuViewMapLabels.Checked
        Me.fmvMap.RedrawMap()
    End Sub

    Private Sub mnuViewLOSRanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLOSRanges.Click
        Me.fmvMap.ShowLOS = Not Me.fmvMap.ShowLOS
        Me.mnuViewLOSRanges.Checked = Not Me.mnuViewLOSRanges.Checked
        Me.fmvMap.RedrawMap()
    End Sub

    Private Sub mnuViewZOCRanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewZOCRanges.Click
        Me.fmvMap.ShowZOC = Not Me.fmvMap.ShowZOC
        Me.mnuViewZOCRanges.Checked = Not Me.mnuViewZOCRanges.Checked
        Me.fmvMap.RedrawMap()
    End Sub

    ''' <summary>
    ''' Reopens the new-campaign dialog as a general settings editor. The map is not reopened here,
    ''' so a changed map name shows up in the property list but not in the viewer.
    ''' </summary>
    Private Sub mnuMainEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainEditor.Click
        Dim frm As New frmNewEmptyCampaign(Me.currentGame)
        frm.ShowDialog()
        frm.Dispose()
        Me.obdDefined.ListItems()
        Me.fmvMap.RedrawMap()
        Me.PopulateGameData()
    End Sub

    Private Sub mnuVictoryConditions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVictoryConditions.Click
        Me.ShowVictoryConditions()
    End Sub

    ''' <summary>
    ''' Any error while choosing or importing the template is ignored without a message.
    ''' </summary>
    Private Sub mnuImportTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportTemplate.Click
        Try
            Dim ofd As New System.Windows.Forms.OpenFileDialog
            ofd.Filter = "Campaigner Games, Templates | *.cgd;*.cgt"
            ofd.ShowDialog()
            Dim filename As String = ofd.FileName
            Me.currentGame.ImportTemplate(filename)
        Catch ex As Exception

        End Try
    End Sub

#End Region


    Private Sub lstFactions_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstFactions.MouseUp

    End Sub

    ''' <summary>
    ''' The boundary is edited in place, and the map and list are refreshed only if the dialog was
    ''' not cancelled.
    ''' </summary>
    Private Sub btnEditBoundary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditBoundary.Click
        If Me.lstBoundaries.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim frm As New frmNewGenericBoundary(Me.lstBoundaries.SelectedItem)
        frm.ShowDialog()
        If Not frm.Cancelled Then
            Me.fmvMap.RedrawMap()
            Me.ListBoundaries()
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected boundary object from the game and relists; the map redraw drops its
    ''' outline.
    ''' </summary>
    Private Sub btnDeleteBoundary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteBoundary.Click
        If Me.lstBoundaries.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Me.currentGame.Boundaries.Remove(CType(Me.lstBoundaries.SelectedItem, GenericBoundary))
        Me.fmvMap.RedrawMap()
        Me.ListBoundaries()
    End Sub

    Private Sub btnEditAreaObjective_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAreaObjective.Click
        If Me.lstObjectives.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim frm As New frmNewAreaObjective(Me.lstObjectives.SelectedItem, Me.currentGame.Faction_g)
        frm.ShowDialog()
        If Not frm.Cancelled Then
            Me.fmvMap.RedrawMap()
            Me.ListAreaObjectives()
        End If
    End Sub

    Private Sub btnDeleteAreaObjective_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAreaObjective.Click
        If Me.lstObjectives.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Me.currentGame.AreaObjectives.Remove(CType(Me.lstObjectives.SelectedItem, AreaObjective))
        Me.fmvMap.RedrawMap()
        Me.ListAreaObjectives()
    End Sub

    ''' <summary>
    ''' Clears every highlight first, so at most one area objective is drawn as selected. isselected
    ''' is set late-bound on the list item. The boundary list handler below works the same way.
    ''' </summary>
    Private Sub lstObjectives_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstObjectives.SelectedIndexChanged
        Me.currentGame.AreaObjectives.DeselectAll()
        If Me.lstObjectives.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Me.lstObjectives.SelectedItem.isselected = True
        Me.fmvMap.RedrawMap()
    End Sub

    Private Sub lstBoundaries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBoundaries.SelectedIndexChanged
        Me.currentGame.Boundaries.DeselectAll()
        If Me.lstBoundaries.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Me.lstBoundaries.SelectedItem.isselected = True
        Me.fmvMap.RedrawMap()
    End Sub

    Private Sub ShowVictoryConditions()
        Dim frm As New Campaigner.frmVictoryConditions(Me.currentGame)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The grid and scale items flip their own check mark and copy it to the viewer, so the menu
    ''' and the map cannot drift apart.
    ''' </summary>
    Private Sub mnuShowGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowGrid.Click
        Me.mnuShowGrid.Checked = Not Me.mnuShowGrid.Checked
        If Me.mnuShowGrid.Checked = True Then
            Me.fmvMap.ShowGrid = True
            Me.fmvMap.RedrawMap()
        Else
            Me.fmvMap.ShowGrid = False
            Me.fmvMap.RedrawMap()
        End If
    End Sub

    Private Sub mnuShowScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowScale.Click
        Me.mnuShowScale.Checked = Not Me.mnuShowScale.Checked
        If Me.mnuShowScale.Checked = True Then
            Me.fmvMap.ShowScale = True
            Me.fmvMap.RedrawMap()
        Else
            Me.fmvMap.ShowScale = False
            Me.fmvMap.RedrawMap()
        End If
    End Sub

    ''' <summary>
    ''' Only labels from the game's CampaignerLabel collection are deleted through this button.
    ''' </summary>
    Private Sub btnDeleteMapLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteMapLabel.Click
        If Me.lstMapLabels.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Me.DeleteMapLabel(CType(Me.lstMapLabels.SelectedItem, CampaignerLabel))
    End Sub

    ''' <summary>
    ''' Removes the label from the game and removes the list's selected entry. Those are the same
    ''' object when called from btnDeleteMapLabel_Click.
    ''' </summary>
    Private Sub DeleteMapLabel(ByRef cLab As CampaignerLabel)
        Try
            ' the label was added to the game object.
            Me.currentGame.cLabels.Remove(cLab)
            Me.lstMapLabels.Items.Remove(Me.lstMapLabels.SelectedItem)
            fmvMap.RedrawMap()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the LabelType1 property whose decoded text equals the label's text, and removes it
    ''' together with the viewer's label. Only the first match is removed. Two labels with the same
    ''' text cannot be told apart, so the first stored one goes.
    ''' </summary>
    Private Sub DeleteMapLabel(ByRef mlab As FMPLib01.FlexMapData.MapLabel)
        Try
            Dim gen As cmplib01.GenericProperty
            Dim eachProp As cmplib01.GenericProperty
            For Each eachProp In Me.currentGame.ExtendedProperties
                gen = CType(eachProp, cmplib01.GenericProperty)
                If gen.PropertyName = "LabelType1" Then
                    Dim lab As New FMPLib01.FlexMapData.MapLabel
                    lab.FromString(gen.PropertyValue)
                    If lab.text = mlab.text Then
                        ' Exit For after the removal also stops the For Each from stepping over a
                        ' collection that has just changed.
                        Me.currentGame.ExtendedProperties.Remove(gen)
                        Me.fmvMap.FMPData.TemporaryLabels.Remove(mlab)
                        Me.ListTempLabels()
                        Me.fmvMap.RedrawMap()
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(Me.c_Module, ex)
        End Try
    End Sub
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        NewGame()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        OpenGame()
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        SaveExistingGame()
    End Sub

    ''' <summary>
    ''' Only resource nodes carry a tag. Clicking one asks for a starting amount and rewrites the
    ''' node's text from the updated pool item.
    ''' </summary>
    Private Sub tvwSelectedItemProperties_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwSelectedItemProperties.AfterSelect
        If e.Node.Tag Is Nothing Then
            Exit Sub
        End If
        Try
            If TypeOf e.Node.Tag Is cmplib01.ResourcePoolItem Then
                Dim res As cmplib01.ResourcePoolItem = CType(e.Node.Tag, cmplib01.ResourcePoolItem)
                Dim i As Integer = Me.SetResourceInitialAmount(res)
                e.Node.Text = res.resourceTypeptr.ResourceName & "[" & res.localAmount & "/" & res.maxAmount & "] + " & res.accrueAmount
            End If

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Needs a chit selected in the viewer. The typed text goes through CInt, so "12.6" becomes 13
    ''' and text that is not a number raises InvalidCastException, which is reported. The amount is
    ''' stored in the pool item passed in.
    ''' </summary>
    Private Function SetResourceInitialAmount(ByVal res As cmplib01.ResourcePoolItem) As Integer
        Try
            If Me.fmvMap.SelectedChit Is Nothing Then
                Exit Function
            End If
            ' A cancelled InputBox goes through the same CInt conversion and lands in the
            ' InvalidCastException message.
            Dim i As Integer = CInt(InputBox("Enter the starting amount of this resource type at this installation.", "Enter Amount"))
            Dim inst As cmplib01.InstallationChit
            inst = CType(Me.fmvMap.SelectedChit, cmplib01.InstallationChit)
            res.localAmount = i
        Catch ex As InvalidCastException
            MessageBox.Show("You must select a numerical value.", "Enter a number")
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Shows or hides the property grid and switches the caption between "Advanced" and "Hide".
    ''' </summary>
    Private Sub btnAdvancedProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvancedProperties.Click
        Me.pgdSelectedItemProperties.Visible = Not Me.pgdSelectedItemProperties.Visible
        If Me.btnAdvancedProperties.Text = "Advanced" Then
            Me.btnAdvancedProperties.Text = "Hide"
        Else
            Me.btnAdvancedProperties.Text = "Advanced"
        End If
    End Sub

    ''' <summary>
    ''' Only ground chit types can be placed, so choosing any other kind of outline item clears the
    ''' placement selection.
    ''' </summary>
    Private Sub obdDefined_ItemSelected(ByRef obj As Object, ByRef objectType As cmplib01.CampaignerObjectType_cot) Handles obdDefined.ItemSelected
        If TypeOf obj Is cmplib01.GroundChitType Then
            Me._selectedItem = CType(obj, cmplib01.GroundChitType)
        Else
            Me._selectedItem = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Looks for the "&lt;Moderator&gt;" player that NewGame creates. The new password goes both
    ''' into the game, where OkModeratorPassword checks it on open, and onto that player. An
    ''' exception here is reported as the moderator player being unavailable.
    ''' </summary>
    Private Sub mnuModeratorPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModeratorPassword.Click
        Try
            Dim p As cmplib01.Player
            For Each uid As String In currentGame.Players.Keys
                p = CType(currentGame.Players(uid), cmplib01.Player)
                If p.PlayerName = "<Moderator>" Then
                    Exit For
                End If
            Next
            ' The game's password is replaced with whatever text the InputBox returns.
            currentGame.ModeratorPassword = InputBox("Enter a new password for the moderator.", "New Password")
            p.Password = currentGame.ModeratorPassword
        Catch ex As Exception
            MessageBox.Show("Player 'Moderator' is not available.")
        End Try
    End Sub

    ''' <summary>
    ''' The prerequisites form works on the live game object passed through its GameData property.
    ''' </summary>
    Private Sub mnuPrereq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrereq.Click
        Dim frm As New frmPrerequisites()
        frm.GameData = Me.currentGame
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The consumption dialog receives the game and the currently selected faction as arguments to
    ''' ShowDialog.
    ''' </summary>
    Private Sub mnuResourceConsumption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResourceConsumption.Click
        Dim frm As New frmResourceConsumption()
        frm.ShowDialog(Me.currentGame, Me.currentGame.selectedFaction)
    End Sub
End Class
