' Draws a campaign map editor view: the base map from FMP, then roads, bridges and labels, and,
' unless map-only mode is on, the grid, scale, boundaries, area objectives, deployment zones,
' range circles and unit chits, all onto one fresh bitmap shown in picDisplay. The drawing
' routines read a CampaignerGameData object set through CurrentGameData, so it must be assigned
' before rendering or most layers are skipped. Selection state for a chit or deployment zone lives
' here and changes how those items are highlighted on the next render. Mouse events on the picture
' box are moved into map coordinates and raised again to the host.
Imports System.Drawing.Drawing2D
Imports cmplib01

Public Class FlexMapViewCampaignBuilder
#Region "Attributes that maintain state"
    ''' <summary>
    ''' Holds 11 colours, indices 0 to 10, filled in the constructor and cycled through by
    ''' DrawRuleRange for the successive rule circles of one installation.
    ''' </summary>
    Dim m_RuleColor(10) As System.Drawing.Color
#End Region
#Region "Events"
    Event DisplayClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Event MapScroll()
    Event Rendered()

    Event UndoRequest()
    Event BackspacePressed()

    Event DisplayMouseMove(ByVal e As MouseEventArgs)
    Event DisplayMouseDown(ByVal e As MouseEventArgs)
    Event ObjectiveSelected()
    Event DeploymentZoneSelected()
#End Region
    Const c_Module = "FlexMapViewCampaignBuilder"
    ''' <summary>
    ''' Selection needs a distance strictly below this, so a chit exactly 16 pixels from the click
    ''' is not picked.
    ''' </summary>
    Const c_SelectionDistance = 16S 'distance in pixels away from chit that qualifies as a click to select it
    Dim ptrCurrentGameData As CampaignerGameData
    Dim isChitSelected As Boolean = False
    Dim isDeploymentZoneSelected As Boolean = False
    ''' <summary>
    ''' Alpha 120 keeps zones partly transparent so the map beneath still shows; the own-faction and
    ''' opposing colours differ only in RGB.
    ''' </summary>
    Dim m_DeploymentZoneColor As Color = Color.FromArgb(120, 150, 150, 255)
    Dim m_OpposingZoneColor As Color = Color.FromArgb(120, 120, 60, 60)

    Dim m_ShowZOC As Boolean = True
    Dim m_ShowLOS As Boolean = True
    Dim m_ShowDeploymentZones As Boolean = True
    Dim m_ShowRuleRange As Boolean = True
    Dim m_iconWidth As Short = 16S
    Dim m_iconHeight As Short = 16S
    Dim m_ShowSelectedObjectiveRuleRanges As Boolean = False
    Dim m_ShowAllObjectiveRuleRanges As Boolean = False

    Dim m_SelectedDeploymentZone As DeploymentZone
    Dim m_SelectedChit As ChitMember
    Dim m_ShowMapOnly As Boolean = True
    Dim m_labelColor As Color = Color.Yellow
    Dim m_labelSize As Short = 16S
    Public Property SelectedDeploymentZone() As DeploymentZone
        Get
            Return m_SelectedDeploymentZone
        End Get
        Set(ByVal Value As DeploymentZone)
            ' Setting the zone redraws at once, so the GreenYellow outline in DrawDeploymentZones
            ' follows the new selection.
            m_SelectedDeploymentZone = Value
            RedrawMap()
        End Set
    End Property

    Public Property SelectedChit() As ChitMember
        Get
            Return m_SelectedChit
        End Get
        Set(ByVal Value As ChitMember)
            ' Unlike the zone setter, this does not redraw; the yellow box behind the chit appears
            ' on the next render.
            m_SelectedChit = Value
        End Set
    End Property

    Default Public ReadOnly Property RuleColor(ByVal index As Byte) As Color
        Get
            ' Indexes past the last slot are clamped rather than thrown, so any index of 10 or
            ' more returns m_RuleColor(10); Byte rules out negatives.
            If index > 10 Then index = 10
            Return m_RuleColor(index)
        End Get
    End Property

    Public Property ShowSelectedObjectiveRuleRanges() As Boolean
        Get
            Return m_ShowSelectedObjectiveRuleRanges
        End Get
        Set(ByVal Value As Boolean)
            m_ShowSelectedObjectiveRuleRanges = Value
            RedrawMap()
        End Set
    End Property
    Public Property ShowAllObjectiveRuleRanges() As Boolean
        Get
            Return m_ShowAllObjectiveRuleRanges
        End Get
        Set(ByVal Value As Boolean)
            m_ShowAllObjectiveRuleRanges = Value
            RedrawMap()
        End Set
    End Property
    Public Property ShowLOS() As Boolean
        Get
            Return m_ShowLOS
        End Get
        Set(ByVal Value As Boolean)
            ' This setter and the ShowZOC and ShowMapOnly setters only store the flag; the map
            ' changes on the next RenderToDisplay.
            m_ShowLOS = Value
        End Set
    End Property
    Public Property ShowZOC() As Boolean
        Get
            Return m_ShowZOC
        End Get
        Set(ByVal Value As Boolean)
            m_ShowZOC = Value
        End Set
    End Property

    Public Property ShowMapOnly() As Boolean
        Get
            Return m_ShowMapOnly
        End Get
        Set(ByVal Value As Boolean)
            m_ShowMapOnly = Value
        End Set
    End Property
    Public Sub DeleteSelected()
        ' Does nothing when no chit is selected; otherwise removes it from the shared Chits
        ' collection with no redraw here.
        If m_SelectedChit Is Nothing Then Exit Sub

        ptrCurrentGameData.Chits.Remove(m_SelectedChit)
    End Sub

    ''' <summary>
    ''' Returns True when some chit lies within c_SelectionDistance of pnt. Because distance shrinks
    ''' to each match, the nearest chit wins: with chits at 10 and 5 pixels, the first is taken,
    ''' then replaced by the second. With no match, m_SelectedChit keeps its earlier value while
    ''' isChitSelected and the result become False.
    ''' </summary>
    Public Function SelectChit(ByVal pnt As Point) As Boolean
        Dim distance As Short = c_SelectionDistance 'distance in pixels away to qualify for a selection
        Dim Chit As ChitMember
        Dim pnt2 As Point
        Dim chitDistance As Short
        SelectChit = False
        isChitSelected = False
        For Each Chit In ptrCurrentGameData.Chits
            pnt2 = Chit.Location
            chitDistance = XYDistance(pnt2, pnt)
            If chitDistance < distance Then
                m_SelectedChit = Chit
                distance = chitDistance
                isChitSelected = True
                SelectChit = True
            End If
        Next

        If SelectChit Then
            ' Raised only when a chit was found, after the loop has settled on the nearest one.
            RaiseEvent ObjectiveSelected()
        End If

    End Function

    Public Function SelectDeploymentZone(ByVal pnt As Point) As Boolean
        'makes the deployment under pnt the selected deployment zone, if it can

    End Function


    ''' <summary>
    ''' Does nothing until FMP exists and Rendered_b is True. Layers are painted in call order, so
    ''' chits come last and sit on top of zones and range circles.
    ''' </summary>
    Public Overrides Sub RenderToDisplay()
        Dim gr_ As Graphics
        Dim img_ As Image

        If FMP Is Nothing Then
            Exit Sub
        Else
            If Not Rendered_b Then Exit Sub
            ' A new bitmap each call matches the current FMP size, so earlier overlays never carry
            ' over into this frame.
            img_ = New Bitmap(FMP.Width, FMP.Height)

            gr_ = Graphics.FromImage(img_)

            ' Base map drawn first at the current zoom; everything after is drawn over it.
            FMP.Render(gr_, gr_.VisibleClipBounds, ShowPaths, False, ZoomFactor, ZoomFactor, 0, 0, True, True, False)
            DrawRoads(gr_)
            DrawBridges(gr_)
            DrawLabels(gr_)

            DrawCampaignerLabels(gr_)

            ' In map-only mode only the base map and labels appear; grid, scale and all game
            ' overlays are skipped.
            If Not m_ShowMapOnly Then

                If ShowGrid Then MyBase.DrawGrid(gr_)
                If ShowScale Then MyBase.DrawScale(gr_)

                DrawBoundaries(gr_)

                'draw area objectives
                DrawAreaObjectives(gr_)

                ' draw deployment zones
                DrawDeploymentZones(gr_)

                ' draw options
                DrawOptions(gr_)

                ' draw chits
                DrawChits(gr_)

            End If

            ' The same bitmap becomes both the shown image and BMP, so both show this frame.
            picDisplay.Image = img_
            BMP = img_
            gr_.Dispose()
            GC.Collect()

            Rendered_b = True
            ' Signals listeners that picDisplay now holds the finished frame.
            RaiseEvent Rendered()

        End If
    End Sub


    ''' <summary>
    ''' Draws each label in CurrentGameData.cLabels as filled text on a background box with a small
    ''' red anchor square at its top-left corner; exits at once when ShowLabels is off. Errors are
    ''' passed to HandleException and stop the remaining labels.
    ''' </summary>
    Private Sub DrawCampaignerLabels(ByRef g As Graphics)
        If Not ShowLabels Then Exit Sub
        Dim lfont As New Font("arial", m_labelSize)
        Dim lbrush As New SolidBrush(m_labelColor)
        Dim cl As CampaignerLabel

        Try
            For Each cl In CurrentGameData.cLabels
                Dim myPath As New GraphicsPath
                Dim myPointf As New PointF(cl.location.X, cl.location.Y)
                ' Text becomes a path so its exact bounds can size the background box and the
                ' glyphs can be filled antialiased.
                myPath.AddString(cl.text, FontFamily.GenericSerif, FontStyle.Regular, m_labelSize, myPointf, StringFormat.GenericDefault)
                Dim myBounds As RectangleF = myPath.GetBounds
                Dim lbackbrush As New SolidBrush(cl.BackColor)
                ' Shifting left/top by 1 and growing by 3 leaves 1 pixel of margin on the left and
                ' top and 2 on the right and bottom; for bounds (10,20,50,12) the box becomes
                ' (9,19,53,15).
                myBounds.X = myBounds.X - 1
                myBounds.Y = myBounds.Y - 1
                myBounds.Width = myBounds.Width + 3
                myBounds.Height = myBounds.Height + 3

                ' A 6 by 6 square centred on the padded box's top-left corner: for that box at
                ' (9,19) the anchor spans 6 to 12 and 16 to 22.
                Dim anchorbox_b As New RectangleF(myBounds.X - 3, myBounds.Y - 3, 6, 6)
                Dim anchorbrush_b As New SolidBrush(Color.Red)

                Dim anchorbox As New Rectangle(CInt(anchorbox_b.X), CInt(anchorbox_b.Y), CInt(anchorbox_b.Width), CInt(anchorbox_b.Height))
                g.FillRectangle(anchorbrush_b, anchorbox_b)
                g.DrawRectangle(Pens.Black, anchorbox)
                anchorbrush_b.Dispose()

                Dim labelbox As New Rectangle(CInt(myBounds.X), CInt(myBounds.Y), CInt(myBounds.Width), CInt(myBounds.Height))
                ' The fill uses the float rectangle while the outline uses the Integer copy, since
                ' CInt rounds each value.
                g.FillRectangle(lbackbrush, myBounds)
                g.DrawRectangle(Pens.Black, labelbox)
                lbackbrush.Dispose()

                Dim ltextbrush As New SolidBrush(cl.ForeColor)
                g.SmoothingMode = SmoothingMode.AntiAlias
                g.FillPath(ltextbrush, myPath)
                ' Smoothing is reset right after the text so later layers draw without
                ' antialiasing.
                g.SmoothingMode = SmoothingMode.Default
                ltextbrush.Dispose()
                myPath.Dispose()

            Next
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
        lfont.Dispose()
        lbrush.Dispose()
    End Sub


    ''' <summary>
    ''' draws the boundaries inside a border.
    ''' </summary>
    ''' <param name="g">reference to a graphics object</param>
    ''' <remarks>assumes that the boundaries collection is loaded and the faction is set</remarks>
    Private Sub DrawBoundaries(ByRef g As System.Drawing.Graphics)
        If ptrCurrentGameData Is Nothing Then Exit Sub

        Dim bndry As GenericBoundary
        Dim pnt1 As PointF
        Dim pnt2 As PointF
        Dim i As Short
        Dim p As Pen
        Dim path As GraphicsPath

        Try
            ' Each boundary gets its own pen and path, both disposed at the end of each pass.
            For Each bndry In ptrCurrentGameData.Boundaries
                path = New GraphicsPath
                p = New Pen(bndry.BoundaryColor, bndry.BoundaryWidth)
                p.DashStyle = bndry.BoundaryStyle

                For Each pnt2 In bndry.BoundaryPath.Points
                    ' i acts as a first-point flag: a nonzero Short is True, so the first point
                    ' only seeds pnt1 and every later point adds a segment from the previous one.
                    ' Four points give three lines; the path is not closed.
                    If i Then
                        path.AddLine(pnt1, pnt2)
                        pnt1 = pnt2
                    Else
                        pnt1 = pnt2
                    End If
                    i += 1S
                Next
                ' Resetting i makes the next boundary start with a seed point rather than joining
                ' onto this one.
                i = 0

                If bndry.IsSelected Then
                    ' The yellow pen is 2 wider and drawn first, so the normal pen laid over it
                    ' leaves a 1-pixel yellow halo on each side.
                    Dim p2 As New Pen(Color.Yellow, bndry.BoundaryWidth + 2)
                    p2.DashStyle = DashStyle.Solid
                    g.DrawPath(p2, path)
                    p2.Dispose()
                    g.DrawPath(p, path)
                Else
                    g.DrawPath(p, path)
                End If
                p.Dispose()
                path.Dispose()
            Next
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try

    End Sub

    ''' <summary>
    ''' draws the area objectives.
    ''' </summary>
    ''' <param name="g">reference to a graphics object</param>
    ''' <remarks>assumes that the area objectives collection is loaded and the faction is set</remarks>
    Private Sub DrawAreaObjectives(ByRef g As System.Drawing.Graphics)
        If ptrCurrentGameData Is Nothing Then Exit Sub

        Dim ao As AreaObjective
        Dim pnt1 As PointF
        Dim pnt2 As PointF
        Dim i As Short
        Dim path As GraphicsPath

        ' Four hatch brushes are made once per call and shared by all objectives, then disposed
        ' after the Try so they are freed even when drawing fails.
        Dim beigebrush As New HatchBrush(HatchStyle.Cross, Color.FromArgb(30, 220, 220, 220), Color.FromArgb(120, 20, 120, 20))
        Dim blackbrush As New HatchBrush(HatchStyle.WideUpwardDiagonal, Color.FromArgb(30, 220, 220, 220), Color.FromArgb(120, 20, 20, 20))
        Dim redbrown As New HatchBrush(HatchStyle.Cross, Color.FromArgb(30, 120, 20, 20), Color.FromArgb(120, 120, 20, 20))
        Dim redgreenS As New HatchBrush(HatchStyle.WideDownwardDiagonal, Color.FromArgb(100, 220, 20, 20), Color.FromArgb(100, 20, 220, 20))

        Try

            For Each ao In ptrCurrentGameData.AreaObjectives
                path = New GraphicsPath

                For Each pnt2 In ao.BoundaryPath.Points
                    If i Then
                        path.AddLine(pnt1, pnt2)
                        pnt1 = pnt2
                    Else
                        pnt1 = pnt2
                    End If
                    i += 1S
                Next
                i = 0

                Dim br As HatchBrush
                ' Owner -1 uses the dark hatch, the viewing faction's own objectives the light
                ' one, and any other owner the red-brown one.
                If ao.OwningFaction = -1 Then
                    br = blackbrush
                ElseIf ao.OwningFaction = ptrCurrentGameData.selectedFaction.FactionID Then
                    br = beigebrush
                Else
                    br = redbrown
                End If

                ' Contested objectives use the red/green hatch whatever their owner, since this
                ' overrides the owner choice.
                If ao.IsContested Then br = redgreenS


                ' FillPath closes the open line path by itself, so the interior fills even though
                ' the outline below stays open.
                g.FillPath(br, path)
                If ao.IsSelected Then
                    g.DrawPath(Pens.Yellow, path)
                Else
                    g.DrawPath(Pens.Black, path)
                End If
                path.Dispose()

            Next
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
        beigebrush.Dispose()
        blackbrush.Dispose()
        redbrown.Dispose()
        redgreenS.Dispose()

    End Sub

    Private Sub DrawOptions(ByRef g As Graphics)

        If ptrCurrentGameData Is Nothing Then Exit Sub
        Dim pxmile As Integer
        Dim Chit As ChitMember
        Dim pnt As Point
        Dim pnt2 As Point

        With FMPData.MapScale
            ' Pixels per mile for the current map scale, stored as an Integer; VB's / gives a
            ' Double, so 100 / 3 becomes 33. All ZOC, LOS and rule radii are multiplied by it.
            pxmile = .PixelCount / FMPData.MapScale.MilesPerPixelCount
        End With

        Try


            ' draw the LOS and ZOC for each chit.
            For Each Chit In ptrCurrentGameData.Chits
                pnt2 = Chit.Location
                'trying to center the icon on the map
                pnt2.X = pnt2.X - m_iconWidth / 2
                pnt2.Y = pnt2.Y - m_iconHeight / 2

                ' get the location of the chit
                pnt = Chit.Location

                ' draw ZOC
                If Chit.OwningFaction.Equals(ptrCurrentGameData.selectedFaction) Then
                    With Chit


                        If m_ShowZOC And .ZOC > 0 Then
                            ' The final argument is False for the viewing faction's chits and True
                            ' for others; otherwise both branches draw the same radius.
                            DrawZOC(g, pnt, .ZOC * pxmile, False)

                        End If

                    End With
                Else
                    With Chit
                        If m_ShowZOC And .ZOC > 0 Then
                            DrawZOC(g, pnt, .ZOC * pxmile, True)

                        End If
                    End With

                End If

                ' draw LOS
                With Chit
                    If m_ShowLOS And .LOS > 0 Then
                        ' ChitMember.LOS assumes the los radius is in hexes and reduces to miles
                        DrawBorderedCircle(g, pnt, .LOS * pxmile, Color.Black, Color.White)
                    End If
                End With

                ' draw Objective Rule Ranges (if show all objective rule ranges) is checked (m_ShowAllObjectiveRuleRanges
                If m_ShowAllObjectiveRuleRanges Then
                    ' With all ranges shown, every chit goes to DrawRuleRange, which ignores chits
                    ' that are not objectives.
                    DrawRuleRange(g, Chit)

                End If

            Next
            ' draw Objective Rule Ranges for selected objective, if it is an installation.
            If m_ShowSelectedObjectiveRuleRanges AndAlso Not m_SelectedChit Is Nothing AndAlso m_SelectedChit.UnitType = GroundChitClass_cgd.Objective Then
                DrawRuleRange(g, m_SelectedChit)
            End If

        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws one circle per rule of an installation chit, with radius BasicRange times pixels per
    ''' mile. Colours go through m_RuleColor in order and restart at 0 after index 10, so a twelfth
    ''' rule reuses the first colour.
    ''' </summary>
    Private Sub DrawRuleRange(ByRef g As Graphics, ByRef GChit As ChitMember)
        Dim pxmile As Integer
        Dim i As Byte
        Dim Rule As RuleType
        Dim pnt As Point

        With FMPData.MapScale
            pxmile = .PixelCount / FMPData.MapScale.MilesPerPixelCount
        End With

        pnt = GChit.Location

        'draw each rule range
        If GChit.UnitType = GroundChitClass_cgd.Objective Then
            ' The chit is cast to InstallationChit and its installation to GroundChitType; this
            ' runs only after the UnitType check above.
            For Each Rule In CType(DirectCast(GChit, InstallationChit).ptrInstallation, GroundChitType).GCRules
                DrawBorderedCircle(g, pnt, Rule.BasicRange * pxmile, m_RuleColor(i), Color.Black)
                i = i + 1
                If i = 11 Then i = 0 'wrap to start of array
            Next Rule
        End If

    End Sub

    ''' <summary>
    ''' Fills every deployment zone in DeploymentZones_g, using the own-faction colour for the
    ''' viewing faction's zones and the opposing colour for the rest, and outlines only the selected
    ''' zone.
    ''' </summary>
    Private Sub DrawDeploymentZones(ByRef g As System.Drawing.Graphics)
        If ptrCurrentGameData Is Nothing Then Exit Sub

        Dim dz As DeploymentZone
        Dim pnt1 As PointF
        Dim pnt2 As PointF
        Dim i As Short
        Dim path As GraphicsPath
        Dim DeploymentZoneBrush As SolidBrush
        Dim key_s As String

        Try
            DeploymentZoneBrush = New SolidBrush(m_DeploymentZoneColor)
            dz = New DeploymentZone
            For Each key_s In ptrCurrentGameData.DeploymentZones_g.HT.Keys
                ' Zones are read through their hashtable keys, so drawing order follows the
                ' hashtable's key order, not insertion order.
                dz = ptrCurrentGameData.DeploymentZones_g.Item(key_s)
                path = New GraphicsPath

                For Each pnt2 In dz.BoundaryPath.Points
                    If i Then
                        path.AddLine(pnt1, pnt2)
                        pnt1 = pnt2
                    Else
                        pnt1 = pnt2
                    End If
                    i += 1S
                Next
                i = 0
                If ptrCurrentGameData.selectedFaction.FactionID = dz.FactionID Then
                    ' One brush is reused and recoloured per zone rather than made for each one.
                    DeploymentZoneBrush.Color = m_DeploymentZoneColor
                Else
                    DeploymentZoneBrush.Color = m_OpposingZoneColor
                End If
                g.FillPath(DeploymentZoneBrush, path)
                ' Closing the figure after the fill makes the selected outline run back to the
                ' first point.
                path.CloseAllFigures()
                ' Selection is by reference, so only the exact object set through
                ' SelectedDeploymentZone is outlined.
                If (dz Is m_SelectedDeploymentZone) Then
                    g.DrawPath(Pens.GreenYellow, path)
                End If
            Next key_s
            DeploymentZoneBrush.Dispose()
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try

    End Sub

    ''' <summary>
    ''' draws the chits onto the map.
    ''' </summary>
    ''' <param name="g">reference to a graphics object</param>
    ''' <remarks>uses the chits collection - ptrcurrentgamedata.chits</remarks>
    Private Sub DrawChits(ByRef g As System.Drawing.Graphics)
        ' Unlike the other layers, this has no outer Try, so an error outside the per-icon Try
        ' stops the render.
        If ptrCurrentGameData Is Nothing Then Exit Sub
        Dim Chit As ChitMember
        Dim pnt As Point


        For Each Chit In ptrCurrentGameData.Chits
            pnt = Chit.Location
            ' Shifting by half the icon size centres the 16 by 16 icon on the location: a chit at
            ' (100,50) is drawn from (92,42).
            pnt.X = pnt.X - m_iconWidth / 2
            pnt.Y = pnt.Y - m_iconHeight / 2

            ' draw a yellow box behind selected chit
            If Chit Is m_SelectedChit Then
                ' The box is 2 pixels larger on every side and drawn before the icon, so it shows
                ' as a yellow frame.
                g.FillRectangle(Brushes.Yellow, pnt.X - 2, pnt.Y - 2, m_iconWidth + 4, m_iconHeight + 4)
            End If

            ' Own and opposing chits draw the same icons; only opposing ones get the red rectangle
            ' after the icon.
            If Chit.OwningFaction.FactionID = ptrCurrentGameData.selectedFaction.FactionID Then
                Try
                    If Chit.UnitType = GroundChitClass_cgd.Battlegroup Then ' battlegroup
                        g.DrawImage(CType(Chit, BattlegroupChit).icon, pnt.X, pnt.Y, m_iconWidth, m_iconHeight)

                    ElseIf Chit.UnitType = GroundChitClass_cgd.Objective Then 'installation
                        g.DrawImage( _
                                    CType(Chit, InstallationChit).ptrInstallation.Icon("Owner"), pnt.X, pnt.Y, m_iconWidth, m_iconHeight)
                    End If

                Catch
                    ' Any error while drawing the icon, such as a failed cast or a missing image,
                    ' falls back to the blank placeholder image.
                    g.DrawImage(picBlankImage.Image, pnt.X, pnt.Y, m_iconWidth, m_iconHeight)
                End Try

            Else
                ' draw a red border around an opposing chit
                Try
                    If Chit.UnitType = GroundChitClass_cgd.Battlegroup Then ' battlegroup
                        g.DrawImage(CType(Chit, BattlegroupChit).icon, pnt.X, pnt.Y, m_iconWidth, m_iconHeight)

                    ElseIf Chit.UnitType = GroundChitClass_cgd.Objective Then 'installation
                        g.DrawImage( _
                                    CType(Chit, InstallationChit).ptrInstallation.Icon("Owner"), _
                                    pnt.X, pnt.Y, m_iconWidth, m_iconHeight)
                    End If
                    ' The red rectangle is drawn after the icon so it frames it; if the icon
                    ' fails, the Catch skips this line and only the blank image appears.
                    g.DrawRectangle(Pens.Red, pnt.X, pnt.Y, m_iconWidth, m_iconHeight)
                Catch
                    g.DrawImage(picBlankImage.Image, pnt.X, pnt.Y, m_iconWidth, m_iconHeight)
                End Try
            End If

        Next
    End Sub

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        m_RuleColor(0) = Color.Crimson
        m_RuleColor(1) = Color.Green
        m_RuleColor(2) = Color.Brown
        m_RuleColor(3) = Color.Blue
        m_RuleColor(4) = Color.SteelBlue
        m_RuleColor(5) = Color.DarkBlue
        m_RuleColor(6) = Color.DarkGoldenrod
        m_RuleColor(7) = Color.DarkGreen
        m_RuleColor(8) = Color.DarkKhaki
        m_RuleColor(9) = Color.DarkOrange
        m_RuleColor(10) = Color.DarkSlateBlue

    End Sub

#End Region

    Private Sub picDisplay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDisplay.MouseUp
        ' Subtracting OffSetX and OffSetY turns control coordinates into map coordinates; button,
        ' clicks and wheel delta are copied unchanged.
        Dim mapArgs As New MouseEventArgs(e.Button, e.Clicks, e.X - OffSetX, e.Y - OffSetY, e.Delta)
        RaiseEvent DisplayClick(sender, mapArgs)
    End Sub
    Private Sub picDisplay_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDisplay.MouseMove
        Dim mapArgs As New MouseEventArgs(e.Button, e.Clicks, e.X - OffSetX, e.Y - OffSetY, e.Delta)
        RaiseEvent DisplayMouseMove(mapArgs)
    End Sub
    Private Sub picDisplay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDisplay.MouseDown
        Dim mapArgs As New MouseEventArgs(e.Button, e.Clicks, e.X - OffSetX, e.Y - OffSetY, e.Delta)
        RaiseEvent DisplayMouseDown(mapArgs)
    End Sub

    ''' <summary>
    ''' Every drawing layer reads this data; until it is set, those that check for it draw nothing,
    ''' and SelectChit and DeleteSelected need it too.
    ''' </summary>
    Public Property CurrentGameData() As CampaignerGameData
        Get
            Return ptrCurrentGameData
        End Get
        Set(ByVal Value As CampaignerGameData)
            ptrCurrentGameData = Value
        End Set
    End Property

End Class
