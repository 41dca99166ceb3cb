' Displays a campaign map and lets the user select chits, set waypoints, deploy units, reposition
' units and replay recent phases on it. A cCampaignerMapMaker draws the whole map into an
' off-screen bitmap, and RenderToDisplay copies a zoomed, scrolled window of that bitmap into
' picAcutalMap. OpenFlexMapFromGame must run first: it loads the map, supplies the icon images and
' enables the toolbar handlers. Mouse clicks are turned into map coordinates using _zoom and the
' offsets, then sent to deployment, repositioning, waypoint or selection code depending on the
' mode flags. Selection, waypoint and deployment changes are reported to the host form through
' events, and a timer steps through earlier phases for replay.
Imports FMPLib01
Imports cmplib01

Public Class ctlCampaignerMapControl
    ''' <summary>
    ''' Module name passed to HandleException so that reported errors show where they came from.
    ''' </summary>
    Private Const c_MODULE As String = "ctlCampaignerMapControl"
    ''' <summary>
    ''' Radius in map pixels within which a click picks up a chit. Both selection paths compare
    ''' XYDistance from the click to each chit's Location against this value.
    ''' </summary>
    Private Const c_SELECTIONDISTANCE As Integer = 18

    ''' <summary>
    ''' These events report selection changes, waypoint edits, battlegroup button presses and
    ''' deployment clicks to the host, which acts on them.
    ''' </summary>
    Public Event BattlegroupButtonPressed(ByRef member As ChitMember)
    Public Event chitSelected(ByRef member As ChitMember)
    Public Event chitUnselected()
    Public Event enemySelected(ByRef member As ChitMember)
    Public Event waypointChange()
    Public Event chitDeployed(ByRef member As ChitMember)
    Public Event DeployRequest(ByVal location As Point)
    ''' <summary>
    ''' When True, left clicks raise DeployRequest instead of selecting chits. Only the host sets or
    ''' clears this flag.
    ''' </summary>
    Private _deployment As Boolean = False

    ''' <summary>
    ''' Declared WithEvents so that the ReplayError handler below is attached. MapRedrawn is
    ''' attached separately with AddHandler in the constructor.
    ''' </summary>
    Private WithEvents _cmapper As cCampaignerMapMaker
    ''' <summary>
    ''' Starts as an empty instance so that OpenFlexMapFromGame can call OpenMap on it. The map that
    ''' OpenMap returns then replaces it.
    ''' </summary>
    Private _fmp As New FlexMapData
    Private _cmp As CampaignerGameData
    ''' <summary>
    ''' Gate checked by RedrawAndRender, RenderToDisplay and MouseMove. It is set by
    ''' OpenFlexMapFromGame, or by the FlexMap setter when given a map.
    ''' </summary>
    Private _mapOpen As Boolean = False
    Private _maponly As Boolean = True
    ''' <summary>
    ''' Top-left corner of the visible window, in map pixels. Clicks add it after dividing by _zoom,
    ''' and drawing subtracts it.
    ''' </summary>
    Private _offsetX As Integer
    Private _offsetY As Integer
    ''' <summary>
    ''' Display scale. At 1.5, one map pixel covers 1.5 screen pixels, so the box shows only width
    ''' divided by 1.5 map pixels.
    ''' </summary>
    Private _zoom As Single = 1.0
    ''' <summary>
    ''' Set and cleared only by toggleReplay. While it is True, tmrReplay advances _replayPhase.
    ''' </summary>
    Private _replay As Boolean
    Private _replayPhase As Integer = 0
    ''' <summary>
    ''' Set by the reposition button so that the next left click moves the selected chit instead of
    ''' selecting one.
    ''' </summary>
    Private _repositionBG As Boolean

    '==================================================================================================
    '=============================== E V E N T  H A N D L E R S =======================================
#Region "Event Handlers"
    '''<summary>Handles detected possible error in the replay phase</summary>
    Private Sub _cmapper_ReplayError() Handles _cmapper.ReplayError
        ' The timer is disabled here directly, so ticks stop even when _replay is already False
        ' and HaltReplay therefore does nothing.
        tmrReplay.Enabled = False
        HaltReplay()
    End Sub

#End Region

#Region "Constructor"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _cmapper = New cCampaignerMapMaker
        AddHandler _cmapper.MapRedrawn, AddressOf MapRedrawn   'ensure this also gets called on map redraws
        ' Black matches the colour RenderToDisplay clears to when the zoomed-out map does not fill
        ' the box.
        picAcutalMap.BackColor = Color.Black
    End Sub
#End Region

    '''<summary>Draw a range indicator directly onto the map at the coordinates given that
    ''' will appear until the display is refreshed.</summary>
    Public Sub DrawRuleRange(ByVal range As Integer, ByVal location As Point)

        Try
            ' Removes the scroll offsets to turn the map point into box coordinates. The circle
            ' goes straight to the screen, so the next RenderToDisplay paints over it. CShort
            ' throws above 32767, and that error ends up in HandleException.
            Call _cmapper.DrawBorderedCircle( _
                picAcutalMap.CreateGraphics, _
                New Point(location.X - _offsetX, location.Y - _offsetY), _
                CShort(range), _
                Color.Black, Color.Yellow)
        Catch ex As Exception
            Call HandleException(c_MODULE, ex)
        End Try

    End Sub

#Region "Map Rendering"


    ''' <summary>
    ''' The map maker rebuilds its bitmap for combat resolution first, then the visible window is
    ''' copied to the screen.
    ''' </summary>
    Public Sub RedrawMapForCombatResolution()
        Call _cmapper.RedrawMapForCombatResolution()
        Call RenderToDisplay(picAcutalMap.CreateGraphics)
    End Sub

    '''<summary>Whenever a redraw is required trigger this event handler which forces
    ''' an update of the toolbar and the main map bitmap.</summary>
    Private Sub MapRedrawn()
        ' Runs whenever the map maker raises MapRedrawn. It rebuilds the full bitmap from the
        ' current map and game data, then copies the visible window.
        Call _cmapper.RedrawMap(_fmp, _cmp)
        Call RenderToDisplay(picAcutalMap.CreateGraphics)
    End Sub

    ''' <summary>
    ''' A renderphase of -1 draws the current game state, and any other value draws that replay
    ''' phase. In map-only mode renderphase is ignored and only the bare map is drawn.
    ''' </summary>
    Public Sub RedrawAndRender(Optional ByVal renderphase As Integer = -1)
        If Not _mapOpen Then Exit Sub
        If _cmapper.ShowMapOnly Then
            Call _cmapper.RedrawMapOnly()
        Else
            If renderphase = -1 Then
                _cmapper.RedrawMap(_fmp, _cmp)
            Else
                _cmapper.RedrawMapForReplay(renderphase)
            End If
        End If
        Call RenderToDisplay(picAcutalMap.CreateGraphics)
    End Sub

    ''' <summary>
    ''' Worked example: a box 800x600 at zoom 1.5 with offsets (100,50) gives a source rectangle at
    ''' (100,50) of 533.3x400 map pixels, stretched to fill the box.
    ''' </summary>
    Public Sub RenderToDisplay(ByRef g As Graphics)
        If Not _mapOpen Then Exit Sub
        Dim srcRect As RectangleF = New RectangleF(_offsetX, _offsetY, CSng(picAcutalMap.Size.Width / _zoom), CSng(picAcutalMap.Size.Height / _zoom))
        Dim destRect As RectangleF = New RectangleF(0, 0, picAcutalMap.Size.Width, picAcutalMap.Size.Height)

        ' Below zoom 1 the source is larger than the box, so the box is cleared to black first.
        ' For example, zoom 0.75 on an 800-pixel-wide box asks for about 1066.7 map pixels.
        If srcRect.Width > destRect.Width Or srcRect.Height > destRect.Width Then
            g.Clear(Color.Black)
        End If
        ' With GraphicsUnit.Pixel, DrawImage scales srcRect of the bitmap onto destRect of the
        ' box, which applies zoom and scroll in one step.
        g.DrawImage(_cmapper.MapBitmap, destRect, srcRect, GraphicsUnit.Pixel)
        ' The scale is drawn on the screen graphics after the bitmap, so it stays in the same
        ' place in the box whatever the scroll position.
        If _cmapper.ShowGrid = DisplayType_dt.Normal Then Call _cmapper.DrawScale(g)
    End Sub

    ''' <summary>
    ''' Clears the highlight and redraws without raising chitUnselected, so the host must update its
    ''' own state when it calls this.
    ''' </summary>
    Public Sub ClearSelectedChit()
        _cmapper.SelectedChit = Nothing
        RedrawAndRender()
    End Sub

#End Region

    ''' <summary>
    ''' Returns True after the map is loaded and drawn. If anything throws, HandleException runs and
    ''' the function returns the Boolean default of False.
    ''' </summary>
    Public Function OpenFlexMapFromGame(ByVal ptrGame As CampaignerGameData) As Boolean

        Try
            ' Plain string concatenation: TheaterMapFilename must carry its own leading backslash
            ' to land inside Campaigns\Maps.
            Dim fmppath As String = System.AppDomain.CurrentDomain.BaseDirectory() & "\Campaigns\Maps"
            ' Combines the base path with the game's map file name and stores the map returned by
            ' OpenMap. The second argument is passed as True.
            _fmp = _fmp.OpenMap(fmppath & ptrGame.TheaterMapFilename, True)
            _cmp = ptrGame
            ' A new image library is built on each open and filled with images from hidden picture
            ' boxes on this control, so the map maker can draw icons and markers.
            Me._cmapper.CampaignerImages = New CampaignerImageLibrary
            With Me._cmapper.CampaignerImages
                .battleIcon = Me.picBlast.Image
                .deadEnemy = Me.picEnemyDead.Image
                .deadFriendly = Me.picFriendlyDead.Image
                .heavyBridge = Me.picHeavyBridge.Image
                .lightningBolt = Me.picLightningBolt.Image
                .mediumBridge = Me.picBridge.Image
                .smallBridge = Me.picSmallBridge.Image
                .spottedEnemy = Me.picUnknownImage.Image
                .temporaryBridge = Me.picTempBridge.Image
                .unknownIcon = Me.picBlankImage.Image
                .inactiveRule = Me.picInactiveRule.Image
                .skullHighlight = Me.picSelectedSkull.Image
                .disbanded = Me.picDisbanded.Image
            End With
            ' A newly opened map starts in map-only mode, so RedrawAndRender uses RedrawMapOnly
            ' until a caller sets ShowMapOnly to False.
            Me._cmapper.ShowMapOnly = True
            Call _cmapper.RedrawMap(_fmp, _cmp)
            Call RenderToDisplay(Me.picAcutalMap.CreateGraphics)
            ' These flags are set last, so if any step above throws, the renderers and toolbar
            ' handlers stay disabled.
            _mapOpen = True
            _cmapper.MapOpened = True
            Return True

        Catch ex As Exception
            Call HandleException(c_MODULE, ex)

        End Try


    End Function

    ''' <summary>
    ''' Returns the map maker's whole off-screen bitmap, not just the part shown in the box.
    ''' </summary>
    Public ReadOnly Property MapBMP() As Image
        Get
            Return _cmapper.MapBitmap
        End Get
    End Property


    ''' <summary>
    ''' Setting this only stores the flag. The click handler reads it on every left click.
    ''' </summary>
    Public Property Deployment() As Boolean
        Get
            Return _deployment
        End Get
        Set(ByVal value As Boolean)
            _deployment = value
        End Set
    End Property

    ''' <summary>
    ''' The setter redraws at once but raises no selection event, unlike a click selection.
    ''' </summary>
    Public Property SelectedChit() As ChitMember
        Get
            Return _cmapper.SelectedChit
        End Get
        Set(ByVal value As ChitMember)
            _cmapper.SelectedChit = value
            Me.RedrawAndRender()
        End Set
    End Property

    ''' <summary>
    ''' Unlike SelectedChit, the setter does not redraw. Callers must call RedrawAndRender to see
    ''' the change.
    ''' </summary>
    Public Property ShowMapOnly() As Boolean
        Get
            Return Me._cmapper.ShowMapOnly
        End Get
        Set(ByVal value As Boolean)
            Me._cmapper.ShowMapOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a map marks the control as open. Assigning Nothing leaves _mapOpen unchanged.
    ''' </summary>
    Public Property FlexMap() As FlexMapData
        Get
            Return _fmp
        End Get
        Set(ByVal value As FlexMapData)
            _fmp = value
            If _fmp IsNot Nothing Then
                Me._mapOpen = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Because _cmapper is WithEvents, a new map maker gets the ReplayError handler. The MapRedrawn
    ''' handler added with AddHandler stays on the object it was attached to.
    ''' </summary>
    Public Property cmapper() As cCampaignerMapMaker
        Get
            Return _cmapper
        End Get
        Set(ByVal value As cCampaignerMapMaker)
            _cmapper = value
        End Set
    End Property

#Region "Mouse Handlers"

    ''' <summary>
    ''' Routes each click by mode. Right clicks add waypoints; left clicks deploy, reposition or
    ''' select, in that order of priority.
    ''' </summary>
    Private Sub picAcutalMap_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAcutalMap.MouseClick

        Try
            ' Shift with a drag is used for scrolling in MouseMove, so clicks made while Shift is
            ' held are ignored.
            If My.Computer.Keyboard.ShiftKeyDown Then Exit Sub
            'must catch the context menu setup for selections before we get here... otherwise this makes a waypoint
            If e.Button = Windows.Forms.MouseButtons.Right Then 'assume this is a waypoint selection
                ' A right click cancels a pending reposition before the waypoint is handled.
                If _repositionBG Then
                    Call CancelReposition()
                End If
                If _cmapper.SelectedChit Is Nothing Then Exit Sub
                ' Objective chits are installations (AddMenuItemForChit casts
                ' them to InstallationChit); only other chits get waypoints, since
                ' AddWaypointToSelectedUnit casts to BattlegroupChit.
                If _cmapper.SelectedChit.UnitType = GroundChitClass_cgd.Objective Then
                    Exit Sub
                End If
                ' Screen-to-map conversion. A click at (300,200) at zoom 1.5 with offsets (100,50)
                ' gives (300/1.5+100, 200/1.5+50), which rounds to (300,183).
                Call Me.AddWaypointToSelectedUnit(New Point(CInt((e.X / _zoom) + _offsetX), CInt((e.Y / _zoom) + _offsetY)))
                Exit Sub
            End If
            ' Deployment mode takes priority over reposition mode, and both take priority over
            ' normal selection.
            If _deployment Then
                Call DoDeploy(New Point(CInt((e.X / _zoom) + _offsetX), CInt((e.Y / _zoom) + _offsetY)))

            ElseIf _repositionBG Then
                Call Reposition(New Point(CInt((e.X / _zoom) + _offsetX), CInt((e.Y / _zoom) + _offsetY)), e)

            Else
                Call SelectChit(New Point(CInt((e.X / _zoom) + _offsetX), CInt((e.Y / _zoom) + _offsetY)))
            End If

        Catch ex As Exception
            Call HandleException(c_MODULE, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Moves the selected chit to the clicked map point on a left click, or cancels reposition mode
    ''' on a right click. Either way the mode ends after one click.
    ''' </summary>
    Private Sub Reposition(ByVal p As Point, ByVal e As MouseEventArgs)

        Try
            If _cmapper.SelectedChit Is Nothing Then Exit Sub
            If e.Button = Windows.Forms.MouseButtons.Right Then 'assume this is a waypoint selection
                Call Me.CancelReposition()
            Else
                ' The whole-pixel map point becomes the chit's fractional location. The map is
                ' then redrawn to show the chit's new place.
                _cmapper.SelectedChit.PreciseLocation() = New PointF(p.X, p.Y)
                Call Me.CancelReposition()
                Call Me.RedrawAndRender()
            End If

        Catch ex As Exception
            Call HandleException(c_MODULE, ex)

        End Try

    End Sub

    ''' <summary>
    ''' The flag and the cross cursor must be reset together so the cursor shows whether the next
    ''' click will reposition.
    ''' </summary>
    Private Sub CancelReposition()

        Try
            _repositionBG = False
            Me.picAcutalMap.Cursor = Cursors.Default

        Catch ex As Exception
            Call HandleException(c_MODULE, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Passes the map-coordinate point to the host, which decides what deployment means there.
    ''' </summary>
    Private Sub DoDeploy(ByVal e As Point)
        RaiseEvent DeployRequest(e)
    End Sub

    ''' <summary>
    ''' Appends a waypoint at the given map point to the selected chit. A NullReferenceException
    ''' from this body is dropped without a report, while other exceptions go to HandleException.
    ''' </summary>
    Private Sub AddWaypointToSelectedUnit(ByVal location As Point)

        Try
            ' Only chits of the currently selected faction take waypoints, so clicks on enemy
            ' chits do nothing here.
            If Not _cmapper.SelectedChit.OwningFaction.Equals(_cmp.selectedFaction) Then Exit Sub
            Dim chit As ChitMember = _cmapper.SelectedChit
            If chit.Status = GroundUnitStatus_cgd.Disbanded Then Exit Sub
            Dim wp As New SmartWaypoint
            wp.LOC = location
            ' Each new waypoint copies the chit's current order text and movement speed at the
            ' moment it is placed.
            wp.OrderText = DirectCast(chit, BattlegroupChit).order
            wp.Speed = DirectCast(_cmapper.SelectedChit, BattlegroupChit).movementSpeed
            ' Waypoints are appended in click order, and btnDeleteWaypoint removes them from the
            ' end, which makes it an undo of the latest one.
            DirectCast(chit, BattlegroupChit).waypoints.add(wp)
            RaiseEvent waypointChange()
        Catch nr As NullReferenceException
        Catch ex As Exception
            Call HandleException(c_MODULE, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Dragging with Shift and the left button scrolls the map by 15 map pixels per step, once the
    ''' pointer has moved more than 5 units since the last step. Every move also updates the terrain
    ''' label.
    ''' </summary>
    Private Sub picAcutalMap_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAcutalMap.MouseMove


        If Not _mapOpen Then Exit Sub
        Dim sc As Integer = 15 'scroll amount
        ' Static, so it keeps the pointer position of the last scroll step between calls.
        Static lp As Point

        If My.Computer.Keyboard.ShiftKeyDown Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Dim np As New Point(CInt((e.X * _zoom)), CInt((e.Y * _zoom)))
                If picAcutalMap.Width < _fmp.Width Then
                    If Math.Abs(np.X - lp.X) > 5 Then
                        ' Dragging right lowers the offset, so the map follows the pointer.
                        If np.X > lp.X Then
                            _offsetX -= sc
                        Else
                            _offsetX += sc
                        End If
                        If _offsetX < 0 Then _offsetX = 0
                        ' Keeps the right edge in view. For a 2000-pixel map in an 800-pixel box
                        ' at zoom 1, the largest offset is 1200.
                        If picAcutalMap.Width / _zoom + _offsetX > _fmp.Width Then
                            _offsetX = CInt(_fmp.Width - picAcutalMap.Width / _zoom)
                        End If
                        lp.X = np.X
                    End If
                Else
                    ' When the box is at least as wide as the map, there is nothing to scroll
                    ' horizontally.
                    _offsetX = 0
                End If
                If picAcutalMap.Height < _fmp.Height Then
                    If Math.Abs(np.Y - lp.Y) > 5 Then
                        If np.Y > lp.Y Then
                            _offsetY -= sc
                        Else
                            _offsetY += sc
                        End If
                        If _offsetY < 0 Then _offsetY = 0
                        ' Keeps the bottom edge in view: the largest offset is map height minus
                        ' box height divided by zoom, e.g. 1000 - 340 / 1 = 660.
                        If picAcutalMap.Height / _zoom + _offsetY > _fmp.Height Then
                            _offsetY = CInt(_fmp.Height - picAcutalMap.Height / _zoom)
                        End If

                        lp.Y = np.Y
                    End If
                Else
                    _offsetY = 0
                End If
                ' A temporary Graphics is created for the drag repaint and disposed right after
                ' it.
                Dim dragGraphics As Graphics = picAcutalMap.CreateGraphics
                Call RenderToDisplay(dragGraphics)
                dragGraphics.Dispose()
            End If
        End If
        ' Shows the terrain under the pointer, using the same screen-to-map conversion as clicks.
        Me.lblTerrain.Text = _fmp.TerrainNameAtCoord(New Point(CInt((e.X / _zoom) + _offsetX), CInt((e.Y / _zoom) + _offsetY)))
    End Sub

    Private Sub picAcutalMap_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picAcutalMap.Paint
        ' Repaints the visible window from the cached bitmap whenever the box is invalidated,
        ' without rebuilding the map.
        Call RenderToDisplay(e.Graphics)
    End Sub

    Private Sub picAcutalMap_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAcutalMap.Resize
        ' Resetting to the top-left corner keeps the old offsets from going past what the new box
        ' size allows.
        _offsetX = 0
        _offsetY = 0
        Call RenderToDisplay(picAcutalMap.CreateGraphics)

    End Sub
#End Region

#Region "Selecting"


    '''<summary>Selecting a chit in campaigner - if the chit belongs to the moderator, then it just selects
    ''' the first chit at that point.  If the chit belongs to the player then it will throw up a context
    ''' menu allowing the player to selectthe appropriate unit.</summary>
    Public Function SelectChit(ByVal pnt As Point) As Boolean

        Dim osd As Short    'optimal selection distance
        osd = c_SELECTIONDISTANCE

        Dim bestFit As New ChitMembers

        Try
            ' The moderator is recognised by player name and can select any chit near the point,
            ' whatever its faction or detection state.
            If _cmp.selectedPlayer.PlayerName = "<Moderator>" Then
                Call SelectByModerator(pnt)
                Exit Function
            End If

            ' A non-moderator with no selected faction can select nothing.
            If _cmp.selectedFaction Is Nothing Then Exit Function
            For Each mem As ChitMember In _cmp.Chits
                ' Disbanded chits are skipped. Own chits in range always count, while other
                ' factions' chits count only when their detection level this turn is above
                ' Detected.
                If Not mem.Status = GroundUnitStatus_cgd.Disbanded Then
                    If modCampaignRunnerCommon.XYDistance(pnt, mem.Location) <= c_SELECTIONDISTANCE Then
                        If mem.OwningFaction.Equals(_cmp.selectedFaction) Then
                            Call bestFit.add(mem)
                        ElseIf mem.detectionLevelThisTurn > ChitDetectionLevel_cdl.Detected Then
                            Call bestFit.add(mem)
                        End If
                    End If
                End If
            Next
            ' Passes the candidates to the private overload, which selects one chit directly or
            ' offers a menu of several.
            Call SelectChit(bestFit, pnt)

        Catch ex As Exception
            Call HandleException(c_MODULE, ex)
        End Try

    End Function

    ''' <summary>
    ''' With no candidates nothing happens. With one, it toggles selection directly. With several,
    ''' it shows a context menu listing own-faction chits first, then a separator, then the rest.
    ''' </summary>
    Private Sub SelectChit(ByRef members As ChitMembers, ByVal pnt As Point)
        Dim res As ChitSelectionResult
        Dim mem As ChitMember

        Try
            Select Case members.Count
                Case 0 'nothing so do nothing
                    Exit Sub
                Case 1
                    mem = DirectCast(members.item(0), ChitMember)
                    res = DoSelect(mem)
                    Call HandleSelectionResult(res)
                Case Is > 1
                    ' Removes the items from the previous menu, so each menu lists only the chits
                    ' at the current click.
                    Call mnuUnits.Items.Clear()
                    Dim enemies As New Collection
                    ' Tracks each item's position in mnuUnits.Items, including the separator. With
                    ' two own chits and one enemy, the own chits are at 0 and 1, the separator at
                    ' 2 and the enemy at 3.
                    Dim index As Integer
                    For Each mem In members
                        If mem.OwningFaction.Equals(_cmp.selectedFaction) Then
                            Call AddMenuItemForChit(mem, index)
                            index += 1
                        Else
                            Call enemies.Add(mem, Nothing, Nothing, Nothing)
                        End If
                    Next
                    If enemies.Count > 0 Then
                        Dim splitter As New ToolStripSeparator
                        Call mnuUnits.Items.Add(splitter)
                        index += 1
                        For Each mem In enemies
                            Call AddMenuItemForChit(mem, index)
                            index += 1
                        Next
                    End If
                    ' The menu opens at the click point in box coordinates, found by removing the
                    ' scroll offsets.
                    Call mnuUnits.Show(Me, pnt.X - _offsetX, pnt.Y - _offsetY)
            End Select
        Catch ex As Exception
            Call HandleException(c_MODULE, ex)
        End Try
    End Sub

    '''<summary>In moderator mode clicking a point will show you a drop down
    ''' containing all the chits at that point, be they friendly or enemy</summary>
    Private Sub SelectByModerator(ByVal pnt As Point)

        Try
            Dim bestfit As New ChitMembers
            For Each mem As ChitMember In _cmp.Chits
                If modCampaignRunnerCommon.XYDistance(pnt, mem.Location) <= c_SELECTIONDISTANCE Then
                    Call bestfit.add(mem)
                End If
            Next
            Call SelectChit(bestfit, pnt)
        Catch ex As Exception
            Call HandleException(c_MODULE, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Maps each selection outcome to its event and redraws. NoSelection matches no case, so
    ''' nothing is raised or redrawn.
    ''' </summary>
    Private Sub HandleSelectionResult(ByVal res As ChitSelectionResult)
        Select Case res

            Case ChitSelectionResult.ChitSelected
                RaiseEvent chitSelected(_cmapper.SelectedChit)
                Call RedrawAndRender() 'redraw the toolbar

            Case ChitSelectionResult.ModeratorSelected
                RaiseEvent chitSelected(_cmapper.SelectedChit)
                Call RedrawAndRender() 'redraw the toolbar

            Case ChitSelectionResult.ChitUnselected
                RaiseEvent chitUnselected()
                Call RedrawAndRender() 'redraw the toolbar

            Case ChitSelectionResult.EnemySelected
                RaiseEvent enemySelected(_cmapper.SelectedChit)
                Call RedrawAndRender() 'redraw the toolbar

        End Select
    End Sub

    '''<summary>Called whenever the context menu needs to have a chit added to it</summary>
    Private Sub AddMenuItemForChit(ByRef mem As ChitMember, ByVal index As Integer)
        ' Every menu item shares MenuSelectChit, which finds the chit through the item's Tag.
        Dim scm As New EventHandler(AddressOf MenuSelectChit)
        If mem.UnitType = GroundChitClass_cgd.Objective Then
            ' For an objective chit, the icon comes from its installation cast to ChitType, using
            ' the "Owner" icon. Other chits use their own icon.
            Call mnuUnits.Items.Add(mem.Name, DirectCast(DirectCast(mem, InstallationChit).ptrInstallation, ChitType).Icon("Owner"), scm)
        Else
            Call mnuUnits.Items.Add(mem.Name, mem.icon, scm)
        End If
        ' The Tag is set by position, so index must equal the item's place in the menu.
        mnuUnits.Items(index).Tag = mem
    End Sub

    '''<summary>Determines whether the chit selected and returns the result as a ChitSelectionResult</summary>
    Private Function DoSelect(ByRef chit As ChitMember) As ChitSelectionResult

        Try
            Dim result As ChitSelectionResult = ChitSelectionResult.NoSelection

            ' Checks for the same object, so choosing the selected chit again deselects it.
            If chit Is _cmapper.SelectedChit Then 'toggle off   
                _cmapper.SelectedChit = Nothing
                Return ChitSelectionResult.ChitUnselected
            Else
                ' Any chit is selected in every branch, and only the result differs. It reports
                ' moderator, own-faction or enemy, so the right event is raised.
                If _cmp.selectedPlayer.PlayerName = "<Moderator>" Then
                    _cmapper.SelectedChit = chit
                    result = ChitSelectionResult.ModeratorSelected
                ElseIf chit.OwningFaction.Equals(_cmp.selectedFaction) Then
                    _cmapper.SelectedChit = chit
                    result = ChitSelectionResult.ChitSelected
                Else
                    _cmapper.SelectedChit = chit
                    result = ChitSelectionResult.EnemySelected
                End If
            End If
            Return result
        Catch ex As Exception
            Call HandleException("ctlCampaignerMapControl.DoSelect", ex)
        End Try
    End Function

    '''<summary>Handles the clicking on a menu item in the contect menu for selecting a particular chit
    ''' at a location</summary>
    Private Sub MenuSelectChit(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is the clicked menu item, and its Tag holds the chit set by
        ' AddMenuItemForChit.
        Dim chit As ChitMember = DirectCast(sender.tag, ChitMember)
        Dim res As ChitSelectionResult = Me.DoSelect(chit)
        Call HandleSelectionResult(res)
    End Sub

#End Region

#Region "Toolbar Handlers"
    Private Sub btnShowZoC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowZoC.Click
        If Not _cmapper.MapOpened Then Exit Sub
        With _cmapper
            ' Each click lowers the setting by one and wraps to Normal when it drops below zero,
            ' cycling three states. The button text follows the new value.
            .showZOC -= 1
            If .showZOC < 0 Then .showZOC = DisplayType_dt.Normal
            Select Case .showZOC
                Case DisplayType_dt.Normal
                    btnShowZoC.Text = "Showing All ZoC"
                Case DisplayType_dt.Reduced
                    btnShowZoC.Text = "Showing Selected ZoC"
                Case DisplayType_dt.NotShown
                    btnShowZoC.Text = "Hiding All ZoC"
            End Select
        End With
        Call RedrawAndRender()
    End Sub

    Private Sub btnShowDetection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowDetection.Click
        If Not _cmapper.MapOpened Then Exit Sub
        With _cmapper
            ' Same three-state cycle as the ZoC button, applied to detection ranges.
            .showLOS -= 1
            If .showLOS < 0 Then .showLOS = DisplayType_dt.Normal
            Select Case .showLOS
                Case DisplayType_dt.Normal
                    btnShowDetection.Text = "Showing All Detection Ranges"
                Case DisplayType_dt.Reduced
                    btnShowDetection.Text = "Showing Selected Detection Range"
                Case DisplayType_dt.NotShown
                    btnShowDetection.Text = "Hiding All Detection Ranges"
            End Select
        End With
        Call RedrawAndRender()
    End Sub


    Private Sub btnShowWaypoints_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowWaypoints.Click
        If Not _cmapper.MapOpened Then Exit Sub
        With _cmapper
            ' Same three-state cycle, applied to waypoint display.
            .showWaypoints -= 1
            If .showWaypoints < 0 Then .showWaypoints = DisplayType_dt.Normal
            Select Case .showWaypoints
                Case DisplayType_dt.Normal
                    btnShowWaypoints.Text = "Showing All Waypoints"
                Case DisplayType_dt.Reduced
                    btnShowWaypoints.Text = "Showing Selected Waypoints"
                Case DisplayType_dt.NotShown
                    btnShowWaypoints.Text = "Hiding All Waypoints"
            End Select
        End With
        Call RedrawAndRender()
    End Sub

    Private Sub btnShowAllChits_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowAllChits.Click
        If Not _cmapper.MapOpened Then Exit Sub
        ' Two-state toggle. The button text reflects the new value.
        _cmapper.ShowAllChits = Not _cmapper.ShowAllChits
        If _cmapper.ShowAllChits Then
            btnShowAllChits.Text = "Showing All Chits"
        Else
            btnShowAllChits.Text = "Hiding All Chits"
        End If
        Call RedrawAndRender()
    End Sub

    Private Sub btnShowReinforcementRange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowReinforcementRange.Click
        If Not _cmapper.MapOpened Then Exit Sub
        With _cmapper
            ' Same three-state cycle, applied to reinforcement ranges.
            .showReinforcementRange -= 1
            If .showReinforcementRange < 0 Then .showReinforcementRange = DisplayType_dt.Normal
            Select Case .showReinforcementRange
                Case DisplayType_dt.Normal
                    btnShowReinforcementRange.Text = "Showing All Reinforcement Range"
                Case DisplayType_dt.Reduced
                    btnShowReinforcementRange.Text = "Showing Selected Reinforcement Ranges"
                Case DisplayType_dt.NotShown
                    btnShowReinforcementRange.Text = "Hiding All Reinforcement Ranges"
            End Select
        End With
        Call RedrawAndRender()
    End Sub

    Private Sub btnBattlegroupSplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBattlegroupSplit.Click
        If Not Me._mapOpen Then Exit Sub
        If _cmapper.SelectedChit Is Nothing Then Exit Sub
        ' Objective chits cannot be split as battlegroups, so the event is raised only for other
        ' chit types.
        If _cmapper.SelectedChit.UnitType = GroundChitClass_cgd.Objective Then
            Exit Sub
        Else
            RaiseEvent BattlegroupButtonPressed(_cmapper.SelectedChit)
        End If
    End Sub

    Private Sub btnDetection_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub DetectionButtonPressed()
        If Not _cmapper.MapOpened Then Exit Sub
        If _cmapper.SelectedChit Is Nothing Then Exit Sub
        Dim p As New Point(_cmapper.SelectedChit.Location.X, Me._cmapper.SelectedChit.Location.Y)
        ' Draws line-of-sight rays from the selected chit straight onto the screen at scale 1.0
        ' with the current offsets. They stay until the next render.
        Call _cmapper.DrawLOSRays(Me.picAcutalMap.CreateGraphics, p, CInt(_cmapper.SelectedChit.LOS), New Point(_offsetX, _offsetY), 1.0F)
    End Sub

    Private Sub mnuShowMinimal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowMinimal.Click
        If Not _cmapper.MapOpened Then Exit Sub
        ' A preset that hides ZoC and reinforcement ranges and shows only the selected unit's
        ' detection range and waypoints. The button texts are set by hand to match.
        _cmapper.showZOC = DisplayType_dt.NotShown
        _cmapper.showLOS = DisplayType_dt.Reduced
        _cmapper.showReinforcementRange = DisplayType_dt.NotShown
        _cmapper.showWaypoints = DisplayType_dt.Reduced
        btnShowReinforcementRange.Text = "Hiding All Reinforcement Ranges"
        btnShowZoC.Text = "Hiding All ZoC"
        btnShowDetection.Text = "Showing Selected Detection Range"
        btnShowWaypoints.Text = "Showing Selected Waypoints"
        Call RedrawAndRender()
    End Sub

    Private Sub btnBorders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorders.Click
        If Not _cmapper.MapOpened Then Exit Sub
        ' The checked state and the setting are flipped separately, so they stay in step only if
        ' they start in step.
        btnBorders.Checked = Not btnBorders.Checked
        _cmapper.ShowBorders = Not _cmapper.ShowBorders
        Call RedrawAndRender()
    End Sub

    Private Sub btnShowBattles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowBattles.Click
        If Not _cmapper.MapOpened Then Exit Sub
        Me.btnShowBattles.Checked = Not Me.btnShowBattles.Checked
        ' Two-state toggle between Normal and NotShown. Any other value becomes Normal.
        If _cmapper.showBattles = DisplayType_dt.Normal Then
            _cmapper.showBattles = DisplayType_dt.NotShown
        Else
            _cmapper.showBattles = DisplayType_dt.Normal
        End If
        Call RedrawAndRender()
    End Sub

    Private Sub btnShowDeploymentZones_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowDeploymentZones.Click
        If Not _cmapper.MapOpened Then Exit Sub
        Me.btnShowDeploymentZones.Checked = Not btnShowDeploymentZones.Checked
        If _cmapper.showDeploymentZones = DisplayType_dt.Normal Then
            _cmapper.showDeploymentZones = DisplayType_dt.NotShown
        Else
            _cmapper.showDeploymentZones = DisplayType_dt.Normal
        End If
        Call RedrawAndRender()
    End Sub

    Private Sub btnShowLabels_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowLabels.Click
        If Not _cmapper.MapOpened Then Exit Sub
        btnShowLabels.Checked = Not btnShowLabels.Checked
        _cmapper.ShowLabels = Not _cmapper.ShowLabels
        Call RedrawAndRender()
    End Sub

    Private Sub btnShowObjectives_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowObjectives.Click
        If Not _cmapper.MapOpened Then Exit Sub
        Me.btnShowObjectives.Checked = Not btnShowObjectives.Checked
        If _cmapper.showObjectives = DisplayType_dt.Normal Then
            _cmapper.showObjectives = DisplayType_dt.NotShown
        Else
            _cmapper.showObjectives = DisplayType_dt.Normal
        End If
        Call RedrawAndRender()
    End Sub

    Private Sub btnShowScale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowScale.Click
        If Not _cmapper.MapOpened Then Exit Sub
        btnShowScale.Checked = Not btnShowScale.Checked
        If _cmapper.ShowGrid = DisplayType_dt.Normal Then
            _cmapper.ShowGrid = DisplayType_dt.NotShown
        Else
            _cmapper.ShowGrid = DisplayType_dt.Normal
        End If
        Call RedrawAndRender()
    End Sub

    ''' <summary>
    ''' All seven zoom menu items share this handler. Each item's Tag holds its zoom factor.
    ''' </summary>
    Private Sub ZoomButton(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu110zoom.Click, mnu75zoom.Click, mnu100zoom.Click, mnu90zoom.Click, mnu80zoom.Click, mnu120zoom.Click, mnu150Zoom.Click
        _offsetX = 0
        _offsetY = 0
        ' The zoom comes from the designer Tag strings ("1.5" to "0.75"), converted using the
        ' invariant culture. The offsets are reset so the view starts at the top-left.
        _zoom = Single.Parse(CStr(sender.tag), System.Globalization.CultureInfo.InvariantCulture)
        Call RedrawAndRender()
    End Sub


    Private Sub btnReplay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReplay.Click
        Call toggleReplay()
    End Sub

    Private Sub toggleReplay()
        If _cmp Is Nothing Then Exit Sub
        ' Replay is not available on turn 0.
        If _cmp.Turn = 0 Then Exit Sub
        _replay = Not _replay
        If _replay Then
            tmrReplay.Enabled = True
            ' Replay starts 50 phases before the latest one, with a floor of 0. With
            ' globalPhaseCount 120, replay starts at phase 70.
            _replayPhase = CInt(_cmp.globalPhaseCount - 50)
            If _replayPhase <= 0 Then _replayPhase = 0
            prgReplayProgress.Value = 0
        Else
            ' Stopping sets the phase to -1 and redraws with the default of -1, which shows the
            ' current game state again.
            _replayPhase = -1
            tmrReplay.Enabled = False
            Call RedrawAndRender()
        End If
    End Sub

    Public Sub HaltReplay()
        ' Stops replay only if it is running, so calling this when replay is idle never starts
        ' one.
        If _replay Then Call toggleReplay()
    End Sub

    Private Sub tmrReplay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrReplay.Tick
        ' Each tick advances one phase, moves the progress bar and draws that phase.
        _replayPhase += 1
        prgReplayProgress.Value += 1
        RedrawAndRender(_replayPhase)
        ' Replay stops once the phase passes the last global phase.
        If _replayPhase > _cmp.globalPhaseCount Then
            toggleReplay()
        End If
        'update text
        Dim tst As String
        Try
            ' The time label is looked up by the key "g-" followed by the phase number. A missing
            ' key throws and shows "<not found>".
            tst = CStr(_cmp.ReplayPhaseKeysCol("g-" & CStr(_replayPhase)))
            lblCurrentReplayTime.Text = "[" & tst & "]"
        Catch ex As Exception
            lblCurrentReplayTime.Text = "<not found>"
        End Try

        ' Reaching the progress bar's Maximum also ends the replay, and the start phase and the
        ' bar are reset for the next run.
        If prgReplayProgress.Value = prgReplayProgress.Maximum Then
            _replayPhase = CInt(_cmp.globalPhaseCount - 50)
            If _replayPhase < 0 Then _replayPhase = 0
            prgReplayProgress.Value = 0
            toggleReplay()
        End If
    End Sub

    '''<summary>Returns the number of pixels representing one mile on the current map</summary>
    Public Function PixelsPerOneMile() As Single
        ' Falls back to 1.0 when no map is loaded or when dividing would be by zero.
        If _fmp Is Nothing Then Return 1.0
        If _fmp.MapScale.MilesPerPixelCount = 0 Then Return 1.0
        ' For example, a scale of 100 pixels per 5 miles gives 20 pixels per mile.
        Return CSng((_fmp.MapScale.PixelCount / _fmp.MapScale.MilesPerPixelCount))
    End Function

    Private Sub btnDeleteWaypoint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteWaypoint.Click
        If Not Me._mapOpen Then Exit Sub
        If _cmapper.SelectedChit Is Nothing Then Exit Sub
        If _cmapper.SelectedChit.UnitType = GroundChitClass_cgd.Objective Then
            Exit Sub
        End If

        ' Non-objective chits are treated as battlegroups here, so other chit types would fail
        ' this cast.
        Dim chit As BattlegroupChit = CType(_cmapper.SelectedChit, BattlegroupChit)
        If chit.waypoints.Count = 0 Then Exit Sub
        ' Removes only the most recent waypoint.
        chit.waypoints.RemoveAt(chit.waypoints.Count - 1)
        If chit.waypoints.Count = 0 Then
            ' Once no waypoints are left, any invalid-waypoint mark on the chit is cleared.
            If chit.invalidWaypoint Then
                chit.invalidWaypoint = False
            End If
        End If
        RaiseEvent waypointChange()
    End Sub


    Private Sub mnuNormalIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNormalIcon.Click
        ' Changes the size of the unit icons the map maker draws, then rebuilds the map.
        _cmapper.UnitSize = IconSize.Normal
        Call RedrawAndRender()
    End Sub

    Private Sub mnuMediumIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMediumIcon.Click
        _cmapper.UnitSize = IconSize.Medium
        Call RedrawAndRender()
    End Sub

    Private Sub mnuSmallIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSmallIcon.Click
        _cmapper.UnitSize = IconSize.Small
        Call RedrawAndRender()
    End Sub

    Private Sub mnuDetectionRange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDetectionRange.Click
        ' Draws the selected chit's line-of-sight rays as a temporary overlay.
        Call DetectionButtonPressed()
    End Sub

    Private Sub mnuCombatRange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCombatRange.Click
        ' Toggles combat-range drawing in the rebuilt map.
        _cmapper.ShowCombatRanges = Not _cmapper.ShowCombatRanges
        Call RedrawAndRender()
    End Sub

    Private Sub mnuDetectionLevels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDetectionLevels.Click
        ' Toggles display of each chit's detection level in the rebuilt map.
        _cmapper.debugShowDetectionLevel = Not _cmapper.debugShowDetectionLevel
        Call RedrawAndRender()
    End Sub


    Private Sub btnChitFilters_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChitFilters.DropDownOpened

    End Sub

    Public Sub ModeratorLoggedIn()
        ' The reposition button is shown only while a moderator is logged in.
        Me.btnReposition.Visible = True

    End Sub

    Public Sub ModeratorLoggedOut()
        Me.btnReposition.Visible = False
    End Sub

    ''' <summary>
    ''' After an optional warning, enters reposition mode with a cross cursor. The next left click
    ''' on the map moves the selected chit.
    ''' </summary>
    Private Sub btnReposition_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReposition.Click
        If _cmapper.SelectedChit Is Nothing Then Exit Sub
        Try
            'warn this completely invalidates the ZoC unless the moderator moves the unit
            'back within the control of a friendly unit
            If Not _cmp.selectedPlayer.IgnoreRepositionMessage Then
                Dim msgr As New frmIgnorableMessage
                Call msgr.ShowDialog()
                If msgr.IgnoreMessage Then _cmp.selectedPlayer.IgnoreRepositionMessage = True
                msgr.Dispose()
            End If

            _repositionBG = True
            Me.picAcutalMap.Cursor = Cursors.Cross

        Catch ex As Exception
            Call HandleException(c_MODULE, ex)

        End Try
    End Sub

    Private Sub btnShowDisbanded_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowDisbanded.Click
        Try
            ' Toggles drawing of disbanded chits and the button check together. Any exception is
            ' ignored without a report.
            _cmapper.showDisbanded = Not _cmapper.showDisbanded
            btnShowDisbanded.Checked = Not btnShowDisbanded.Checked
            RedrawAndRender()
        Catch ex As Exception

        End Try


    End Sub

#End Region

End Class
