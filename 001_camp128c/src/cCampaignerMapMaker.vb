' Renders a campaign map into an off-screen bitmap that callers read through MapBitmap or stretch
' onto a surface with DrawScaledMap. Each redraw builds a fresh bitmap the size of the map data
' and paints terrain, roads, bridges and borders, then grid and labels. When game data is set and
' ShowMapOnly is False, it adds objectives, deployment zones, chit overlays, chit icons and
' battles on top. The Show and display-mode properties only store flags, which take effect at the
' next CreateBMP, RedrawMap or FMPData assignment. Replay redraws place chits from per-phase
' history instead of their current state.
Imports cmplib01.cmpBattleAgainstTerrain
Imports FMPLib01
Imports cmplib01
Imports FMPLib01.FlexMapData
Imports System.Windows.Forms

Public Class cCampaignerMapMaker
    Public Event MapRedrawn()
    ''' <summary>
    ''' Raised by DrawChitsForReplay after its exception has been passed to HandleException, so a
    ''' replay viewer can react to a phase that could not be fully drawn.
    ''' </summary>
    Public Event ReplayError()

    ''' <summary>
    ''' Arial at 11 pixels, shared by objective names, deployment zone text, the scale caption and
    ''' the debug detection numbers.
    ''' </summary>
    Private Font As New Font("arial", 11, FontStyle.Regular, GraphicsUnit.Pixel)
    Private c_SelectionColor As Color = Color.Yellow

    ''' <summary>
    ''' Translucent fill (alpha 120 of 255) for the player's own deployment zones, so terrain stays
    ''' visible beneath; also one of the two colours in the contested and captured hatch patterns.
    ''' </summary>
    Private m_DeploymentZoneColor As Color = Color.FromArgb(120, 150, 150, 255)
    ''' <summary>
    ''' Same alpha as the own-zone fill but built from the DarkSalmon channels; used only for other
    ''' factions' zones flagged Trespassed.
    ''' </summary>
    Private m_enemyZoneColor As Color = Color.FromArgb(120, Color.DarkSalmon.R, Color.DarkSalmon.G, Color.DarkSalmon.B)
    ''' <summary>
    ''' Set True after each completed redraw and by the FMPData setter; subclasses read and write it
    ''' through Rendered_b.
    ''' </summary>
    Private m_Rendered As Boolean
    ''' <summary>
    ''' The finished map image. Each redraw replaces this reference with a newly drawn bitmap, and
    ''' MapBitmap and DrawScaledMap use whatever is stored here.
    ''' </summary>
    Private m_BMP As Bitmap
    ''' <summary>
    ''' Map geometry and terrain source. It starts as an empty FlexMapData and is replaced by
    ''' RedrawMap or the FMPData setter; its Width and Height size every bitmap.
    ''' </summary>
    Private m_FMP As New FMPLib01.FlexMapData
    Private m_Map As Image
    ''' <summary>
    ''' Game state; Nothing until RedrawMap supplies it. Each game layer either checks it or relies
    ''' on the Try around the game layers in CreateBMP.
    ''' </summary>
    Private m_cmp As cmplib01.CampaignerGameData
    ''' <summary>
    ''' Its inverse is passed to FlexMapData.Render in DrawBaseTerrain, so changing MapOpened
    ''' changes how the next redraw renders terrain.
    ''' </summary>
    Private m_MapOpened As Boolean = False
    ''' <summary>
    ''' Bitmaps for bridges, markers, skulls and battle icons; replaceable through the
    ''' CampaignerImages property.
    ''' </summary>
    Private _campImages As New CampaignerImageLibrary

    ''' <summary>
    ''' Fixed edge length in pixels for installation icons, skull markers and detection markers, and
    ''' the offset used to centre them on a location; unit icons instead use their own bitmap size.
    ''' </summary>
    Private c_iconsize As Integer = 24
    ''' <summary>
    ''' The grid is drawn only in Normal mode; NotShown and Reduced both suppress it.
    ''' </summary>
    Private m_showGrid As DisplayType_dt = DisplayType_dt.NotShown
    Private m_showLabels As Boolean = True
    Private m_labelColor As Color = Color.Yellow
    Private m_labelSize As Short = 16
    Private m_showBorders As Boolean = True
    ''' <summary>
    ''' For these overlay flags, Normal draws for every qualifying chit or area, Reduced limits ZOC,
    ''' LOS, reinforcement and waypoint overlays to SelectedChit, and NotShown skips the layer.
    ''' Objectives treat Reduced as "areas without names", while deployment zones and battles treat
    ''' Reduced like Normal.
    ''' </summary>
    Private m_showObjectives As DisplayType_dt = DisplayType_dt.Normal
    Private m_showDeploymentZones As DisplayType_dt = DisplayType_dt.Normal
    Private m_showZOC As DisplayType_dt = DisplayType_dt.Normal
    Private m_showLOS As DisplayType_dt = DisplayType_dt.Normal
    Private m_showWaypoints As DisplayType_dt = DisplayType_dt.Normal
    Private m_showReinforcementRange As DisplayType_dt = DisplayType_dt.Normal
    Private m_showBattles As DisplayType_dt = DisplayType_dt.Normal
    ''' <summary>
    ''' When False, CreateBMP skips overlays, chit icons and DrawEnemyDetected for non-moderator
    ''' players, leaving objectives, zones and battles.
    ''' </summary>
    Private m_showAllChits As Boolean = True
    ''' <summary>
    ''' Chits whose status is the value 254 are hidden unless this is True; see DrawChits2.
    ''' </summary>
    Private m_showDisbanded As Boolean = False
    Private _unitSize As IconSize = IconSize.Normal
    ''' <summary>
    ''' Scale factor applied to icon width and height in DrawChits2; the UnitSize setter keeps it in
    ''' step with _unitSize.
    ''' </summary>
    Private _iconSizeModifier As Single = 1.0F
    Private _battleSize As IconSize = IconSize.Normal
    Private m_selectionColor As Color = c_SelectionColor
    ''' <summary>
    ''' Drives the Reduced display modes, the gold selection frame or skull highlight, and the
    ''' choice of waypoint line style.
    ''' </summary>
    Private _SelectedChit As cmplib01.ChitMember = Nothing
    ''' <summary>
    ''' Defaults to True, so CreateBMP draws only terrain, grid and labels until a caller sets
    ''' ShowMapOnly to False.
    ''' </summary>
    Private _showMapOnly As Boolean = True

    Private _debugShowCombatRanges As Boolean = False
    Private _debugshowDetectionLevel As Boolean = False
    Private _mapDrawMode As Drawing2D.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

    Sub New()

    End Sub

    ''' <summary>
    ''' Stores both references and redraws the full map at once; the ByRef parameters are only read,
    ''' so the caller's variables are not changed.
    ''' </summary>
    Public Sub RedrawMap(ByRef fmp As FMPLib01.FlexMapData, ByRef cmp As cmplib01.CampaignerGameData)
        m_FMP = fmp
        m_cmp = cmp
        CreateBMP()
    End Sub
    ''' <summary>
    ''' Draws terrain plus every chit as recorded for the given replay phase; grid, labels,
    ''' objectives and zones are left out. The phase is narrowed to Integer for DrawChitsForReplay,
    ''' which uses it as an index into ReplayPhaseKeysCol.
    ''' </summary>
    Public Sub RedrawMapForReplay(ByVal phase As Long)
        Dim tempW, tempH As Short
        Dim tempIMG As Image
        Dim tempgr As Graphics
        tempW = m_FMP.Width
        tempH = m_FMP.Height
        ' The map data's Width and Height set the bitmap size, so every redraw produces an image
        ' in map pixel coordinates.
        tempIMG = New Bitmap(tempW, tempH)
        tempgr = Graphics.FromImage(tempIMG)
        Call DrawBaseTerrain(tempgr)
        Call DrawChitsForReplay(tempgr, phase)
        ' The new image is stored in m_BMP only after all drawing for it has finished.
        m_BMP = tempIMG
        tempgr.Dispose()
        GC.Collect()
        m_Rendered = True
    End Sub
    ''' <summary>
    ''' Terrain, roads, bridges and borders only, without grid, labels or any game layer.
    ''' </summary>
    Public Sub RedrawMapOnly()
        Dim tempW, tempH As Short
        Dim tempIMG As Image
        Dim tempgr As Graphics
        tempW = m_FMP.Width
        tempH = m_FMP.Height
        tempIMG = New Bitmap(tempW, tempH)
        tempgr = Graphics.FromImage(tempIMG)
        Call DrawBaseTerrain(tempgr)
        m_BMP = tempIMG
        tempgr.Dispose()
        GC.Collect()
        m_Rendered = True
    End Sub

    ''' <summary>
    ''' Same output as RedrawMapOnly, but any exception is swallowed; if drawing fails, m_BMP and
    ''' m_Rendered keep their previous values.
    ''' </summary>
    Public Sub RedrawMapForCombatResolution()
        Try
            Dim tempW, tempH As Short
            Dim tempIMG As Image
            Dim tempgr As Graphics
            tempW = m_FMP.Width
            tempH = m_FMP.Height
            tempIMG = New Bitmap(tempW, tempH)
            tempgr = Graphics.FromImage(tempIMG)
            Call DrawBaseTerrain(tempgr)
            m_BMP = tempIMG
            tempgr.Dispose()
            GC.Collect()
            m_Rendered = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Full redraw. It is Overridable, and the protected FMP, BMP and Rendered_b members give
    ''' subclasses the same state this method uses.
    ''' </summary>
    Public Overridable Sub CreateBMP()
        ' With no map data there is nothing to size the bitmap from, so m_BMP is left as it was.
        If m_FMP Is Nothing Then Exit Sub

        Dim tempW, tempH As Short
        Dim tempIMG As Image
        Dim tempgr As Graphics
        tempW = m_FMP.Width
        tempH = m_FMP.Height
        tempIMG = New Bitmap(tempW, tempH)
        tempgr = Graphics.FromImage(tempIMG)
        ' Layer order matters because later layers paint over earlier ones: terrain first, then
        ' the grid, then labels above it, and the game layers after that.
        Call DrawBaseTerrain(tempgr)
        Call DrawGrid(tempgr)
        Call DrawLabels(tempgr)

        Try


            ' Game layers need both game data and ShowMapOnly set to False. A Nothing
            ' selectedPlayer throws on the next line, and the empty Catch then drops every game
            ' layer while the terrain, grid and labels already drawn are kept.
            If Not m_cmp Is Nothing AndAlso _showMapOnly = False Then
                ' The moderator, recognised by this exact player name, sees every chit through
                ' DrawChitsForModerator instead of the fog-of-war view, and gets no objective or
                ' deployment zone layer.
                If m_cmp.selectedPlayer.PlayerName = "<Moderator>" Then
                    DrawChitsForModerator(tempgr)
                Else
                    Call DrawObjectives(tempgr)
                    Call DrawDeploymentZones(tempgr)
                    ' Overlays come before icons, so ZOC, line-of-sight and reinforcement circles
                    ' and waypoint lines end up under the chit icons.
                    If m_showAllChits = True Then

                        Call DrawOptions(tempgr)
                        Call DrawChits2(tempgr)
                        Call DrawEnemyDetected(tempgr)

                    End If
                End If
                ' Battles are drawn last for both moderator and players, above every other layer.
                Call DrawBattles(tempgr)
            End If

        Catch

        End Try
        m_BMP = tempIMG
        tempgr.Dispose()
        GC.Collect()
        m_Rendered = True
    End Sub
    ''' <summary>
    ''' The surface is cleared to blue before Render, so any area the map renderer leaves unpainted
    ''' shows as blue. Roads, bridges and borders are then layered on top in that order, so borders
    ''' cross over roads and bridges.
    ''' </summary>
    Private Sub DrawBaseTerrain(ByRef g As Graphics)


        g.Clear(Color.Blue)

        Dim t As Long
        Dim d As DateTime = Now


        ' Render is given the whole visible clip, which for a Graphics made from a fresh bitmap is
        ' the full bitmap.
        Call m_FMP.Render(g, g.VisibleClipBounds, False, False, 1, 1, 0, 0, True, Not (m_MapOpened), False)

        DrawRoads(g)
        DrawBridges(g)
        DrawBorders(g)

        t = Now.Ticks - d.Ticks


    End Sub


    ''' <summary>
    ''' Each road is drawn as a two-pass stroke: a wide black line, then a narrower coloured line
    ''' along the same segment, which leaves a black outline on each side.
    ''' </summary>
    Private Sub DrawRoads(ByRef g As Graphics)

        Dim R As FMPLib01.Road
        Dim pnn As New Pen(Color.Brown, 2)
        Dim pn As New Pen(Color.Black, 4)

        ' A missing road collection is replaced with an empty one, so the loop below and later
        ' redraws see a collection rather than Nothing.
        If m_FMP.Roads Is Nothing Then
            m_FMP.Roads = New FMPLib01.Roads
        End If
        With g
            .SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            For Each R In m_FMP.Roads
                ' Trails are 1-pixel yellow over 5-pixel black, leaving 2 pixels of black on each
                ' side; other road types are 2-pixel brown over 4-pixel black, a 1-pixel edge on
                ' each side.
                If R.RoadType = FMPLib01.FlexMapData.RoadType.Trail Then
                    pnn.Width = 1
                    pn.Width = 5
                    pnn.Color = Color.Yellow
                    pn.Color = Color.Black
                Else
                    pnn.Width = 2
                    pn.Width = 4
                    pnn.Color = Color.Brown
                    pn.Color = Color.Black
                End If
                .DrawLine(pn, R.StartPoint, R.EndPoint)
                .DrawLine(pnn, R.StartPoint, R.EndPoint)
            Next R

            ' The Graphics is left in HighSpeed smoothing for the steps that follow, not restored
            ' to its earlier mode.
            .SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
        End With
        pnn.Dispose()
        pn.Dispose()

    End Sub
    ''' <summary>
    ''' Draws each map label as filled glyph outlines on a boxed background, then the game's own
    ''' labels via DrawCampaignerLabels. Nothing is drawn when ShowLabels is False.
    ''' </summary>
    Private Sub DrawLabels(ByVal g As Graphics)

        If m_showLabels = False Then Exit Sub


        Dim br As New SolidBrush(m_labelColor)


        Try
            Dim ml As FMPLib01.FlexMapData.MapLabel
            ' Labels come from FMPData, which returns the same FlexMapData held in m_FMP.
            For Each ml In FMPData.Labels
                Dim gp As New Drawing2D.GraphicsPath
                Dim pnt As New PointF(ml.x, ml.y)
                ' The text becomes a GraphicsPath so its exact bounds can size the background box
                ' and the glyphs can be filled in the label's own foreground colour; m_labelSize
                ' is the em size.
                gp.AddString(ml.text, FontFamily.GenericSerif, 0, m_labelSize, pnt, StringFormat.GenericDefault)
                Dim recF As RectangleF = gp.GetBounds()


                Dim FILLbr As New SolidBrush(ml.backgroundColor)

                ' Bounds grow by 1 pixel up and left and by 3 overall. Example: glyph bounds (100,
                ' 50, 40, 12) give a box at (99, 49) that is 43 by 15.
                recF.X -= 1
                recF.Y -= 1
                recF.Width += 3
                recF.Height += 3



                ' A 6 by 6 red marker centred on the box's top-left corner; for the box above it
                ' spans (96, 46) to (102, 52).
                Dim rectF1 As RectangleF = New RectangleF(recF.X - 3, recF.Y - 3, 6, 6)
                Dim bBrush As New SolidBrush(Color.Red)
                ' Rectangle takes Integers, so the Single values are rounded for the outline,
                ' while the fill uses the RectangleF unchanged.
                Dim drawRect As New Rectangle(rectF1.X, rectF1.Y, rectF1.Width, _
                    rectF1.Height)
                g.FillRectangle(bBrush, rectF1)
                g.DrawRectangle(Pens.Black, drawRect)
                bBrush.Dispose()


                Dim drawRect3 As New Rectangle(recF.X, recF.Y, recF.Width, recF.Height)
                g.FillRectangle(FILLbr, recF)
                g.DrawRectangle(Pens.Black, drawRect3)
                FILLbr.Dispose()

                Dim accent As New SolidBrush(ml.foreColor)
                ' Anti-aliasing is on only while the glyphs are filled, and is set back to Default
                ' afterwards rather than to the caller's mode.
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g.FillPath(accent, gp)
                g.SmoothingMode = Drawing2D.SmoothingMode.Default
                accent.Dispose()
                ' Temporary labels are drawn again after every map label, so they end up above all
                ' map labels drawn so far; when the map has no labels this call is never reached
                ' from here.
                DrawTemporaryLabels(g)
            Next
            ' Game labels follow the map labels; if m_cmp is Nothing, the resulting exception is
            ' caught inside DrawCampaignerLabels and no game labels appear.
            DrawCampaignerLabels(g)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws each boundary from the game data as a polyline with its own colour, width and dash
    ''' style; a selected boundary gets a yellow band 2 pixels wider drawn underneath.
    ''' </summary>
    Private Sub DrawBorders(ByRef g As Graphics)
        If m_cmp Is Nothing Then Exit Sub
        If m_showBorders = False Then
            Exit Sub
        End If
        Try

            For Each b As cmplib01.GenericBoundary In m_cmp.Boundaries

                ' p counts points. A Short set to Nothing is 0, and a Short used as a condition is
                ' True when nonzero, so the first point only seeds CurrentPoint and every later
                ' point adds a segment from the previous one. Points A, B, C give segments A-B and
                ' B-C.
                Dim p As Short = Nothing
                Dim CurrentPoint As PointF
                Dim pnt As PointF
                Dim pth As New Drawing2D.GraphicsPath
                Dim pn As New Pen(b.BoundaryColor, b.BoundaryWidth)
                pn.DashStyle = b.BoundaryStyle

                For Each pnt In b.BoundaryPath.Points
                    If p Then
                        pth.AddLine(CurrentPoint, pnt)
                        CurrentPoint = pnt
                    Else
                        CurrentPoint = pnt
                    End If
                    p = p + 1
                Next
                p = 0


                ' The wider solid yellow pen goes first and the boundary pen over it, leaving a
                ' 1-pixel yellow edge on each side of the boundary.
                If b.IsSelected Then
                    Dim pn1 As New Pen(Color.Yellow, CSng(b.BoundaryWidth + 2))
                    pn1.DashStyle = Drawing2D.DashStyle.Solid
                    g.DrawPath(pn1, pth)
                    g.DrawPath(pn, pth)
                Else
                    g.DrawPath(pn, pth)
                End If

            Next b

        Catch ex As Exception
            ' Unlike the silent catches in most drawing steps, boundary errors are reported
            ' through HandleException.
            HandleException("modCampaignerCommon", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Same box, corner marker and glyph fill as DrawLabels, applied to the game's own
    ''' CampaignerLabel list, whose position comes from location rather than x and y.
    ''' </summary>
    Private Sub DrawCampaignerLabels(ByRef g As Graphics)
        If m_showLabels = False Then Exit Sub


        Dim br As New SolidBrush(m_labelColor)

        Try
            Dim ml As cmplib01.CampaignerLabel
            For Each ml In m_cmp.cLabels
                Dim gp As New Drawing2D.GraphicsPath
                Dim pnt As New PointF(ml.location.X, ml.location.Y)
                gp.AddString(ml.text, FontFamily.GenericSerif, 0, m_labelSize, pnt, StringFormat.GenericDefault)
                Dim recF As RectangleF = gp.GetBounds()

                Dim FILLbr As New SolidBrush(ml.BackColor)

                recF.X -= 1
                recF.Y -= 1
                recF.Width += 3
                recF.Height += 3
                Dim rectF1 As RectangleF = New RectangleF(recF.X - 3, recF.Y - 3, 6, 6)
                Dim bBrush As New SolidBrush(Color.Red)
                Dim drawRect As New Rectangle(rectF1.X, rectF1.Y, rectF1.Width, _
                    rectF1.Height)
                g.FillRectangle(bBrush, rectF1)
                g.DrawRectangle(Pens.Black, drawRect)
                bBrush.Dispose()

                Dim drawRect3 As New Rectangle(recF.X, recF.Y, recF.Width, recF.Height)
                g.FillRectangle(FILLbr, recF)
                g.DrawRectangle(Pens.Black, drawRect3)
                FILLbr.Dispose()

                Dim accent As New SolidBrush(ml.ForeColor)
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g.FillPath(accent, gp)
                g.SmoothingMode = Drawing2D.SmoothingMode.Default
                accent.Dispose()
                ' As in DrawLabels, temporary labels are drawn again after each game label so they
                ' stay above it.
                DrawTemporaryLabels(g)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws FMPData.TemporaryLabels with the same box, marker and glyph fill as map labels. It has
    ''' no ShowLabels check of its own; within this class it is reached only from DrawLabels and
    ''' DrawCampaignerLabels, which both exit when labels are hidden.
    ''' </summary>
    Private Sub DrawTemporaryLabels(ByVal g As Graphics)


        Dim br As New SolidBrush(m_labelColor)

        Try
            Dim ml As FMPLib01.FlexMapData.MapLabel
            For Each ml In FMPData.TemporaryLabels
                Dim gp As New Drawing2D.GraphicsPath
                Dim pnt As New PointF(ml.x, ml.y)
                gp.AddString(ml.text, FontFamily.GenericSerif, 0, m_labelSize, pnt, StringFormat.GenericDefault)
                Dim recF As RectangleF = gp.GetBounds()


                Dim FILLbr As New SolidBrush(ml.backgroundColor)

                recF.X -= 1
                recF.Y -= 1
                recF.Width += 3
                recF.Height += 3


                Dim rectF1 As RectangleF = New RectangleF(recF.X - 3, recF.Y - 3, 6, 6)
                Dim bBrush As New SolidBrush(Color.Red)
                Dim drawRect As New Rectangle(rectF1.X, rectF1.Y, rectF1.Width, rectF1.Height)
                g.FillRectangle(bBrush, rectF1)
                g.DrawRectangle(Pens.Black, drawRect)
                bBrush.Dispose()

                Dim drawRect3 As New Rectangle(recF.X, recF.Y, recF.Width, recF.Height)
                g.FillRectangle(FILLbr, recF)
                g.DrawRectangle(Pens.Black, drawRect3)
                FILLbr.Dispose()

                Dim accent As New SolidBrush(ml.foreColor)
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g.FillPath(accent, gp)
                g.SmoothingMode = Drawing2D.SmoothingMode.Default
                accent.Dispose()
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Each bridge image is chosen by BridgeType, has exact magenta (255, 0, 255) made transparent,
    ''' and is drawn centred on the bridge's x and y.
    ''' </summary>
    Private Sub DrawBridges(ByVal g As Graphics)
        Try
            For Each br As FMPLib01.FlexMapData.Bridge In FMPData.Bridges

                Dim img As Bitmap
                Dim point As New PointF(br.x, br.y)
                Select Case br.Type
                    Case FMPLib01.FlexMapData.BridgeType.Temporary
                        img = _campImages.temporaryBridge
                    Case FMPLib01.FlexMapData.BridgeType.SmallBridge
                        img = _campImages.smallBridge
                    Case FMPLib01.FlexMapData.BridgeType.MediumBridge
                        img = _campImages.mediumBridge
                    Case FMPLib01.FlexMapData.BridgeType.HeavyBridge
                        img = _campImages.heavyBridge
                End Select
                img.MakeTransparent(System.Drawing.Color.FromArgb(255, 0, 255))
                ' Centring subtracts half the image size: a 32 by 20 image for a bridge at (300,
                ' 200) is drawn from (284, 190).
                point.X -= img.Width / 2
                point.Y -= img.Height / 2
                g.DrawImage(img, point.X, point.Y)
            Next
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Draws a scale bar: a 4-pixel yellow line MapScale.PixelCount pixels long starting at (40,
    ''' 40), over a translucent black box, with a miles caption. Errors are swallowed.
    ''' </summary>
    Public Sub DrawScale(ByRef g As Graphics)
        Dim t As String
        Dim ct As Integer
        Dim recF As RectangleF
        Dim wbr As SolidBrush
        Try
            Dim pnt1 As New Point(40, 40)
            Dim pnt2 As New Point(FMPData.MapScale.PixelCount + 40, 40)
            Dim pnscale As New Pen(Color.Yellow, 4)
            ' The box starts at x 30 and is PixelCount + 20 wide, overhanging the bar by 10 on
            ' each side, with a 60-pixel minimum for short bars. PixelCount 100 gives a line from
            ' x 40 to 140 and a box from 30 to 150.
            recF = New RectangleF(30, 30, pnt2.X - 20, 30)
            If recF.Width < 60 Then recF.Width = 60
            wbr = New SolidBrush(Color.FromArgb(100, 0, 0, 0))
            ct = FMPData.MapScale.MilesPerPixelCount
            ' A count below 2 reads "mile", anything higher "miles".
            If ct < 2 Then
                t = " mile"
            Else
                t = " miles"
            End If
            g.FillRectangle(wbr, recF)
            g.DrawRectangle(Pens.Black, New Rectangle(recF.X, recF.Y, recF.Width, recF.Height))
            g.DrawLine(pnscale, pnt1, pnt2)
            g.DrawString(CStr(ct) & t, Font, Brushes.Yellow, 45, 45)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws the grid only in Normal mode. Lines fall every MapScale.PixelCount pixels starting at
    ''' 1, each drawn as a translucent 3-pixel pale line with a thin dark blue line over it, leaving
    ''' a pale halo around the blue.
    ''' </summary>
    Private Sub DrawGrid(ByRef g As Graphics)
        If m_showGrid = DisplayType_dt.NotShown Then
            Exit Sub
        ElseIf m_showGrid = DisplayType_dt.Reduced Then
            Exit Sub
        End If
        Try
            Dim c As Integer = 0
            Dim f As New Font("arial", 12, FontStyle.Bold)
            Dim PN As New Pen(Color.FromArgb(100, 210, 210, 210), 3)
            Dim x, y As Integer
            ' Column numbers count up from 0 and sit half a cell left of their line: with
            ' PixelCount 50, lines are at x 1, 51, 101 and labels 0, 1, 2 start at x -24, 26, 76,
            ' so label 0 begins off the left edge.
            For x = 1 To FMPData.Width Step FMPData.MapScale.PixelCount
                g.DrawLine(PN, x, 0, x, FMPData.Height)
                g.DrawLine(Pens.DarkBlue, x, 0, x, FMPData.Height)
                g.DrawString(CStr(c), f, Brushes.DarkBlue, CSng(x - (FMPData.MapScale.PixelCount / 2)), 10)
                c = c + 1
            Next x
            c = 0
            ' Rows mirror the columns, with numbers down the left edge placed half a cell above
            ' each line.
            For y = 1 To FMPData.Height Step FMPData.MapScale.PixelCount
                g.DrawLine(PN, 0, y, FMPData.Width, y)
                g.DrawLine(Pens.DarkBlue, 0, y, FMPData.Width, y)
                g.DrawString(CStr(c), f, Brushes.DarkBlue, 10, CSng(y - (FMPData.MapScale.PixelCount / 2)))
                c = c + 1
            Next y
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Fills each area objective with a hatch that shows ownership and draws its outline; names are
    ''' added only in Normal mode, so Reduced shows the areas without text.
    ''' </summary>
    Private Sub DrawObjectives(ByRef g As Graphics)
        If m_cmp Is Nothing Then Exit Sub
        If m_showObjectives = DisplayType_dt.NotShown Then
            Exit Sub
        End If

        ' Four hatch brushes, picked per area below: hb1 for the selected faction, hb2 for
        ' unowned, hb4 for another faction, hb3 for contested.
        Dim hb1 As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.Cross, Color.FromArgb(30, 220, 220, 220), _
                                        Color.FromArgb(120, 20, 120, 20))

        Dim hb2 As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.WideUpwardDiagonal, _
                                            Color.FromArgb(30, 220, 220, 220), Color.FromArgb(120, 20, 20, 20))

        Dim hb4 As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.Cross, _
                                            Color.FromArgb(30, 120, 20, 20), Color.FromArgb(120, 120, 20, 20))

        Dim hb3 As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.WideDownwardDiagonal, _
                                            Color.FromArgb(100, 220, 20, 20), Color.FromArgb(100, 20, 220, 20))

        Try
            For Each a As cmplib01.AreaObjective In m_cmp.AreaObjectives

                Dim BoundaryPath As New Drawing2D.GraphicsPath

                ' Same first-point seeding as in DrawBorders: each later point adds a segment from
                ' the one before.
                Dim p As Short = Nothing
                Dim CurrentPoint As PointF
                For Each pnt As PointF In a.BoundaryPath.Points
                    If p Then
                        BoundaryPath.AddLine(CurrentPoint, pnt)
                        CurrentPoint = pnt
                    Else
                        CurrentPoint = pnt
                    End If
                    p = p + 1
                Next
                p = 0

                Dim hatch As Drawing2D.HatchBrush
                ' OwningFaction -1 marks an area with no owner; otherwise it is compared with the
                ' selected faction's ID. Contested overrides both, so a contested area owned by
                ' the player still uses hb3.
                If a.OwningFaction = -1 Then
                    hatch = hb2
                Else
                    If a.OwningFaction = m_cmp.selectedFaction.FactionID Then
                        hatch = hb1
                    Else
                        hatch = hb4
                    End If
                End If
                If a.IsContested Then
                    hatch = hb3
                End If

                g.FillPath(hatch, BoundaryPath)
                ' Selected areas get a yellow outline instead of black.
                If a.IsSelected Then
                    g.DrawPath(Pens.Yellow, BoundaryPath)
                Else
                    g.DrawPath(Pens.Black, BoundaryPath)
                End If
                If m_showObjectives = DisplayType_dt.Normal _
            Then

                    ' The name is placed a quarter of the way into the bounds of ObjectiveRegion,
                    ' not of the outline path just built. Bounds (400, 300, 80, 40) put it at
                    ' (420, 310).
                    Dim rectf1 As RectangleF = a.ObjectiveRegion.GetBounds(g)
                    g.DrawString(a.BoundaryName, Font, Brushes.Black, (rectf1.X + rectf1.Width / 4), (rectf1.Y + rectf1.Height / 4))

                End If

            Next a
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws deployment zones that are active and still have capacity this turn. Only the player's
    ''' own zones get status patterns and capacity text; another faction's zone appears only as a
    ''' salmon fill when flagged Trespassed.
    ''' </summary>
    Private Sub DrawDeploymentZones(ByRef g As Graphics)
        Try


            If m_cmp Is Nothing Then Exit Sub
            If m_showDeploymentZones = DisplayType_dt.NotShown Then
                Exit Sub
            End If
            Dim fillbrushx As New SolidBrush(m_DeploymentZoneColor)
            ' The loop follows the collection's key enumeration order, so zones that overlap are
            ' painted in that order.
            Dim dz As New cmplib01.DeploymentZone
            Dim key As String
            For Each key In m_cmp.DeploymentZones_g.HT.Keys
                dz = m_cmp.DeploymentZones_g.Item(key)
                ' A zone with a total cap of 0 is marked inactive here, which writes to the game
                ' data, not just to the drawing.
                If dz.MaxTotalDeploy = 0 Then
                    dz.Active = False
                End If
                If dz.Active = True Then
                    Dim BoundaryPath As New Drawing2D.GraphicsPath
                    Dim DeploymentRegion As New Region

                    ' Zones with nothing left this turn are not drawn at all. MaxDeploymentPerTurn
                    ' 10 with 4 already deployed leaves 6, so the zone is drawn and later labelled
                    ' "(6 this turn)"; with 10 deployed it is skipped.
                    If (dz.MaxDeploymentPerTurn - dz.PointsDeployedThisTurn) > 0 Then

                        Dim p As Short = Nothing
                        Dim CurrentPoint As PointF

                        For Each pnt As PointF In dz.BoundaryPath.Points
                            If p Then
                                BoundaryPath.AddLine(CurrentPoint, pnt)
                                CurrentPoint = pnt
                            Else
                                CurrentPoint = pnt
                            End If
                            p = p + 1
                        Next
                        p = 0

                        ' The player's faction is found through selectedPlayer.FactionKey and
                        ' compared with the zone by FactionID.
                        If m_cmp.Faction_g.Item(m_cmp.selectedPlayer.FactionKey).FactionID = dz.FactionID Then

                            ' Contested takes priority over Captured: grey diagonal hatch when
                            ' contested, checkerboard when captured, the plain translucent fill
                            ' otherwise.
                            If dz.Contested = True Then

                                Dim fillbrush As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, m_DeploymentZoneColor, Color.Gray)
                                g.FillPath(fillbrush, BoundaryPath)

                            ElseIf dz.Captured = True Then

                                Dim fillBrush As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.LargeCheckerBoard, Color.BlanchedAlmond, m_DeploymentZoneColor)
                                g.FillPath(fillBrush, BoundaryPath)
                            Else
                                fillbrushx.Color = m_DeploymentZoneColor
                                g.FillPath(fillbrushx, BoundaryPath)

                            End If

                            BoundaryPath.CloseAllFigures()
                            DeploymentRegion.Intersect(BoundaryPath)
                            Dim rectf1 As RectangleF = DeploymentRegion.GetBounds(g)

                            g.DrawString(dz.ZoneName, Font, Brushes.Black, (rectf1.X + rectf1.Width / 4), (rectf1.Y + rectf1.Height / 4))
                            g.DrawString(dz.MaxTotalDeploy.ToString & " total", Font, Brushes.Black, (rectf1.X + rectf1.Width / 4), (rectf1.Y + rectf1.Height / 4) + 12)
                            g.DrawString("(" & CStr(dz.MaxDeploymentPerTurn - dz.PointsDeployedThisTurn) & " this turn)", Font, Brushes.Black, (rectf1.X + rectf1.Width / 4), (rectf1.Y + rectf1.Height / 4) + 24)

                        ElseIf dz.Trespassed = True Then
                            fillbrushx.Color = m_enemyZoneColor
                            g.FillPath(fillbrushx, BoundaryPath)
                        End If

                    End If
                End If

            Next
            fillbrushx.Dispose()
        Catch anex As ArgumentOutOfRangeException
            ' nothing to do -- they like to throw this when the mouse is moving
            ' violently
        Catch e As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws the per-chit overlays (ZOC, line of sight, reinforcement range, waypoints) for chits
    ''' the viewer may see: those of the selected player's faction, or every chit for the moderator.
    ''' </summary>
    Private Sub DrawOptions(ByRef g As Graphics)
        If m_cmp Is Nothing Then Exit Sub
        If m_cmp.selectedPlayer Is Nothing Then Exit Sub
        Dim visible As Boolean
        ' vsb converts ranges in miles to pixels, since PixelCount pixels span MilesPerPixelCount
        ' miles. PixelCount 100 over 5 miles gives 20, so a ZOC of 3 becomes 60; CInt rounds, so
        ' 100 over 3 gives 33.
        Dim vsb As Integer = CInt(m_FMP.MapScale.PixelCount / m_FMP.MapScale.MilesPerPixelCount)
        ' The selected player's faction is looked up by FactionKey and then compared with each
        ' chit's OwningFaction using Equals.
        Dim selectedFaction As cmplib01.Faction = m_cmp.Faction_g.Item(m_cmp.selectedPlayer.FactionKey)

        For Each chit As cmplib01.ChitMember In m_cmp.Chits
            Dim pnt2 As Point = chit.Location
            pnt2.X = pnt2.X - c_iconsize / 2
            pnt2.Y = pnt2.Y - c_iconsize / 2
            Dim pnt1 As Point
            ' pnt1 is the chit's centre, used for every circle below; the circle helpers do their
            ' own centring from it.
            pnt1.X = chit.Location.X
            pnt1.Y = chit.Location.Y
            visible = False
            If chit.OwningFaction.Equals(selectedFaction) Then visible = True
            If m_cmp.selectedPlayer.PlayerName = "<Moderator>" Then visible = True

            If visible Then
                ' Only these four statuses get overlays; a chit with any other status is skipped
                ' entirely.
                Select Case chit.Status
                    Case cmplib01.GroundUnitStatus_cgd.OK
                    Case cmplib01.GroundUnitStatus_cgd.Alerted
                    Case cmplib01.GroundUnitStatus_cgd.Moving
                    Case cmplib01.GroundUnitStatus_cgd.Engaged
                    Case Else
                        Continue For
                End Select
                If m_showZOC = DisplayType_dt.Normal Then
                    ' DrawZOC still filters by status, so Moving and Engaged chits pass here
                    ' but get no zone there.
                    DrawZOC(g, pnt1, CShort(chit.ZOC * vsb), False, chit.Status)
                ElseIf m_showZOC = DisplayType_dt.Reduced Then
                    If chit.Equals(SelectedChit) Then
                        DrawZOC(g, pnt1, CShort(chit.ZOC * vsb), False, chit.Status)
                    End If
                End If

                If m_showLOS = DisplayType_dt.Normal Then
                    ' Line of sight is shown as a black-white-black ring whose width is the LOS
                    ' range in pixels, drawn by DrawBorderedCircle.
                    DrawBorderedCircle(g, pnt1, CShort(chit.LOS * vsb), Color.Black, Color.White)
                ElseIf m_showLOS = DisplayType_dt.Reduced Then
                    If chit.Equals(SelectedChit) Then
                        DrawBorderedCircle(g, pnt1, CShort(chit.LOS * vsb), Color.Black, Color.White)
                    End If
                End If
                If chit.UnitType <> 0 Then
                    'doesn't make sense to display these attribues if this chit represents
                    'a ground installation
                    If m_showReinforcementRange = DisplayType_dt.Normal Then
                        ' Chits with a nonzero UnitType are cast to BattlegroupChit for
                        ' effectiveReinforcement, which vsb scales into the ring size for
                        ' drawReinforcementRange.
                        Me.drawReinforcementRange(g, pnt1, CInt(CType(chit, BattlegroupChit).effectiveReinforcement * vsb))
                    ElseIf m_showReinforcementRange = DisplayType_dt.Reduced Then
                        If chit.Equals(SelectedChit) Then
                            Me.drawReinforcementRange(g, pnt1, CInt(CType(chit, BattlegroupChit).effectiveReinforcement * vsb))
                        End If
                    End If
                    If m_showWaypoints = DisplayType_dt.Normal Then
                        Call DrawWaypoints(g, chit)
                    ElseIf m_showWaypoints = DisplayType_dt.Reduced Then

                        If chit.Equals(SelectedChit) Then
                            Call DrawWaypoints(g, chit)
                        End If
                    End If
                End If
            End If
        Next chit
    End Sub
    ''' <summary>
    ''' Debug overlay: a filled circle of radius combatEngagementRange around each non-dead chit,
    ''' dark green for the selected faction and dark red for other factions' chits detected this
    ''' turn; undetected chits of other factions get nothing. A 5 by 5 black dot marks the centre.
    ''' </summary>
    Private Sub DrawChitsCombatRange(ByRef g As Graphics)
        Try
            Dim curBrush As New SolidBrush(Color.Green)
            Dim p As Boolean = True
            Dim pntCORNER As New PointF
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For Each c As cmplib01.ChitMember In m_cmp.Chits

                If c.Status = cmplib01.GroundUnitStatus_cgd.Dead Then
                Else

                    If c.OwningFaction.Equals(m_cmp.selectedFaction) Then
                        curBrush = New SolidBrush(Color.DarkGreen)
                        p = True
                    Else
                        If c.detectionLevelThisTurn > cmplib01.ChitDetectionLevel_cdl.Undetected Then
                            p = True
                            curBrush = New SolidBrush(Color.DarkRed)
                        Else
                            p = False
                        End If
                    End If

                    If p = True Then
                        ' Range 30 around (200, 100) fills the square (170, 70, 60, 60); the dot
                        ' covers (198, 98) to (203, 103).
                        pntCORNER.X = c.PreciseLocation.X - m_cmp.combatEngagementRange
                        pntCORNER.Y = c.PreciseLocation.Y - m_cmp.combatEngagementRange
                        g.FillEllipse(curBrush, New RectangleF(pntCORNER.X, pntCORNER.Y, CSng(m_cmp.combatEngagementRange * 2), CSng(m_cmp.combatEngagementRange * 2)))
                        g.FillRectangle(Brushes.Black, New RectangleF(c.PreciseLocation.X - 2, c.PreciseLocation.Y - 2, 5, 5))
                    End If
                End If
            Next

        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Draws chit icons for non-moderator players. Own-faction chits qualify, other chits only when
    ''' detected this turn (level above 0), and a status of 254 overrides both, showing only when
    ''' showDisbanded is True. Icons are scaled by UnitSize and centred on PreciseLocation.
    ''' </summary>
    Private Sub DrawChits2(ByRef g As Graphics)
        Try
            ' The debug combat circles are drawn first so the icons sit on top of them.
            If _debugShowCombatRanges = True Then DrawChitsCombatRange(g)
            Dim penHostile As New Pen(Color.Red, 3)
            Dim penSelected As New Pen(Color.Gold, 3)

            Dim showFOW As Boolean = False
            Dim p As Point
            Dim IsOwned As Boolean = False

            For Each c As cmplib01.ChitMember In m_cmp.Chits
                'Execute for each chit in array
                If Not (c.OwningFaction.Equals(m_cmp.selectedFaction)) Then
                    ' showFOW marks a chit of another faction; it is passed to the icon builder
                    ' and enables the red frame below. IsOwned here means "to be drawn", not
                    ' ownership.
                    showFOW = True
                    IsOwned = False
                    If c.detectionLevelThisTurn > 0 Then
                        IsOwned = True
                    End If
                Else
                    showFOW = False
                    IsOwned = True
                End If

                If c.Status = 254 Then
                    If m_showDisbanded Then
                        IsOwned = True
                    Else
                        IsOwned = False
                    End If
                End If

                If IsOwned Then
                    Dim CurIcon As Bitmap
                    CurIcon = Iconographer.ChitIcon(c, Me, False, Nothing, showFOW)
                    Dim ts As Size
                    ' Icon size times the UnitSize factor: a 32 by 32 icon at Medium (0.75) is
                    ' drawn 24 by 24, and at PreciseLocation (200, 150) its corner is (188, 138).
                    ts = New Size(CurIcon.Size.Width * _iconSizeModifier, CurIcon.Height * _iconSizeModifier)
                    p = New Point(c.PreciseLocation.X - CInt(ts.Width / 2), c.PreciseLocation.Y - CInt(ts.Height / 2))
                    g.DrawImage(CurIcon, p.X, p.Y, ts.Width, ts.Height)
                    ' The lightning bolt for Engaged or VictoryPoint chits is drawn at its own
                    ' size at the icon's corner, not scaled with the icon.
                    If c.Status = cmplib01.GroundUnitStatus_cgd.Engaged Or c.Status = cmplib01.GroundUnitStatus_cgd.VictoryPoint Then
                        Dim bltIMG As Bitmap = CampaignerImages.lightningBolt
                        bltIMG.MakeTransparent(System.Drawing.Color.Magenta)
                        g.DrawImage(bltIMG, p.X, p.Y)
                    End If
                    If _debugshowDetectionLevel = True Then
                        g.DrawString(CStr(c.detectionLevelThisTurn), Font, Brushes.Yellow, c.PreciseLocation.X, c.PreciseLocation.Y)
                    End If
                    If showFOW Then

                        If Not c.Status = cmplib01.GroundUnitStatus_cgd.Dead Then
                            ' The red frame marks only chits of class Objective (installations) that are
                            ' not dead.
                            If c.UnitType = cmplib01.GroundChitClass_cgd.Objective Then
                                g.DrawRectangle(penHostile, p.X - 1, p.Y - 1, ts.Width + 1, ts.Height + 1)
                            End If
                        End If
                    End If
                    ' The selected chit gets a skull highlight over the icon if dead, otherwise a
                    ' gold frame one pixel outside it.
                    If c.Equals(SelectedChit) Then
                        'draw the selection indicator here (if available)
                        If c.Status = cmplib01.GroundUnitStatus_cgd.Dead Then
                            Dim bltIMG As Bitmap = CampaignerImages.skullHighlight
                            bltIMG.MakeTransparent(System.Drawing.Color.Magenta)
                            g.DrawImage(bltIMG, p.X, p.Y, ts.Width, ts.Height)
                        Else
                            g.DrawRectangle(penSelected, p.X - 1, p.Y - 1, ts.Width + 1, ts.Height + 1)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Draws chits as they stood in one phase, keyed in each chit's playbackEntries by the phase
    ''' number as a string. Other factions' chits appear only if an entry exists for that phase;
    ''' installations stay at their current Location, while battlegroups move to
    ''' HistoricalPosition2(phase).
    ''' </summary>
    Private Sub DrawChitsForPhase(ByRef g As Graphics, ByVal phase As Long)
        Try


            For Each c As cmplib01.ChitMember In m_cmp.Chits
                'Execute for each chit in array
                If Not (c.OwningFaction.Equals(m_cmp.selectedFaction)) Then
                    Dim ed As cmplib01.HistoricalEntry
                    ed = c.playbackEntries.Item(CStr(phase))
                    If ed Is Nothing Then
                        'not detected in this phase
                    Else
                        If c.UnitType = GroundChitClass_cgd.Objective Then
                            ' For installations, Dead places the enemy skull with its corner at
                            ' Location, while Known and Sighted are centred on it.
                            Select Case ed.detectionStatus
                                Case ChitDetectionLevel_cdl.Dead
                                    g.DrawImage(CampaignerImages.deadEnemy, c.Location.X, c.Location.Y, c_iconsize, c_iconsize)
                                Case ChitDetectionLevel_cdl.Undetected
                                Case ChitDetectionLevel_cdl.Known
                                    g.DrawImage(CampaignerImages.spottedEnemy, CInt(c.Location.X - (c_iconsize / 2)), CInt(c.Location.Y - (c_iconsize / 2)), c_iconsize, c_iconsize)
                                Case ChitDetectionLevel_cdl.Sighted
                                    g.DrawImage(CType(c, InstallationChit).ptrInstallation.Icon("Owner"), CInt(c.Location.X - (c_iconsize / 2)), CInt(c.Location.Y - (c_iconsize / 2)), c_iconsize, c_iconsize)
                            End Select
                        ElseIf c.UnitType = GroundChitClass_cgd.Battlegroup Then
                            Dim dude As BattlegroupChit = CType(c, BattlegroupChit)
                            Select Case ed.detectionStatus
                                Case ChitDetectionLevel_cdl.Dead
                                    g.DrawImage(CampaignerImages.deadEnemy, _
                                    CInt(dude.HistoricalPosition2(phase).x - c_iconsize / 2), _
                                    CInt(dude.HistoricalPosition2(phase).y - c_iconsize / 2), _
                                    c_iconsize, c_iconsize)
                                Case ChitDetectionLevel_cdl.Undetected
                                Case ChitDetectionLevel_cdl.Known
                                    g.DrawImage(CampaignerImages.spottedEnemy, _
                                    CInt(dude.HistoricalPosition2(phase).x - c_iconsize / 2), _
                                    CInt(dude.HistoricalPosition2(phase).y - c_iconsize / 2), _
                                    c_iconsize, c_iconsize)
                                Case Else
                                    g.DrawImage(dude.icon, CInt(dude.HistoricalPosition2(phase).x - c.icon.Size.Width / 2),
                                     CInt(dude.HistoricalPosition2(phase).y - c.icon.Size.Height / 2), c.icon.Size.Width, c.icon.Size.Height)
                            End Select

                        End If
                    End If
                Else
                    'This chit is owned by the player expect for the hidden reinforcements
                    Select Case c.Status
                        ' Own chits are chosen by their current Status, not a recorded one;
                        ' statuses not listed here draw nothing.
                        Case cmplib01.GroundUnitStatus_cgd.OK, cmplib01.GroundUnitStatus_cgd.Alerted, cmplib01.GroundUnitStatus_cgd.Engaged, cmplib01.GroundUnitStatus_cgd.Moving, cmplib01.GroundUnitStatus_cgd.EnemyDisappeared
                            c.icon.MakeTransparent(Color.FromArgb(255, 0, 255))
                            If c.UnitType = GroundChitClass_cgd.Objective Then
                                g.DrawImage(CType(c, InstallationChit).ptrInstallation.Icon("Owner"), CInt(c.Location.X - (c_iconsize / 2)), CInt(c.Location.Y - (c_iconsize / 2)), c_iconsize, c_iconsize)
                            Else
                                g.DrawImage(c.icon,
                                CInt(CType(c, cmplib01.BattlegroupChit).HistoricalPosition2(CInt(phase)).x - c.icon.Size.Width / 2),
                                CInt(CType(c, cmplib01.BattlegroupChit).HistoricalPosition2(CInt(phase)).y - c.icon.Size.Height / 2), c.icon.Size.Width, c.icon.Size.Height)
                            End If
                        ' Dead own chits are cast to BattlegroupChit for their historical
                        ' position, and the skull's corner, not its centre, is placed there.
                        Case cmplib01.GroundUnitStatus_cgd.Dead
                            g.DrawImage(CampaignerImages.deadFriendly,
                                CInt(CType(c, cmplib01.BattlegroupChit).HistoricalPosition2(CInt(phase)).x),
                                CInt(CType(c, cmplib01.BattlegroupChit).HistoricalPosition2(CInt(phase)).y),
                                c_iconsize, c_iconsize)
                        Case Else
                    End Select

                End If

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Moderator view: every chit with a drawable status is shown without fog of war and framed by
    ''' side. The first faction enumerated gets navy frames (moderatorRedPen) and all others dark
    ''' red (moderatorBluePen); the selected chit also gets a gold frame.
    ''' </summary>
    Private Sub DrawChitsForModerator(ByRef g As Graphics)
        Try
            Dim selectedfaction As cmplib01.Faction
            Dim pnt As Point
            Dim moderatorRedPen As New Pen(Color.Navy, 3)
            Dim moderatorBluePen As New Pen(Color.DarkRed, 3)
            Dim moderatorSelectedPen As New Pen(Color.Gold, 3)
            Dim key As String
            ' The loop exits after one key, so selectedfaction is whichever faction the collection
            ' enumerates first.
            For Each key In m_cmp.Faction_g.HT.Keys
                selectedfaction = m_cmp.Faction_g.Item(key)
                Exit For
            Next
            ' Overlays are drawn before icons, and DrawOptions shows every chit's overlays here
            ' because the selected player is the moderator.
            DrawOptions(g)

            For Each c As cmplib01.ChitMember In m_cmp.Chits

                ' pnt is the corner of a c_iconsize square centred on Location, used for
                ' installations, skulls and the UnitType 0 frames.
                pnt = New Point(CInt(c.Location.X - c_iconsize / 2), CInt(c.Location.Y - c_iconsize / 2))
                'Execute for each chit in array

                Select Case c.Status
                    ' Only these statuses and Dead are drawn. Any other status jumps to
                    ' NextChit with no icon and no frame.
                    Case cmplib01.GroundUnitStatus_cgd.OK, cmplib01.GroundUnitStatus_cgd.Alerted, cmplib01.GroundUnitStatus_cgd.Engaged, cmplib01.GroundUnitStatus_cgd.Moving, cmplib01.GroundUnitStatus_cgd.EnemyDisappeared
                        c.icon.MakeTransparent(Color.FromArgb(255, 0, 255))
                        If c.UnitType = GroundChitClass_cgd.Objective Then
                            g.DrawImage(CType(c, InstallationChit).ptrInstallation.Icon("Owner"), pnt.X, pnt.Y, c_iconsize, c_iconsize)
                        Else
                            ' Unit icons use their own size and integer division for centring: a
                            ' 40 by 30 icon at (100, 100) starts at (80, 85).
                            g.DrawImage(c.icon, c.Location.X - c.icon.Size.Width \ 2, c.Location.Y - c.icon.Size.Height \ 2, c.icon.Size.Width, c.icon.Size.Height)
                        End If

                    Case cmplib01.GroundUnitStatus_cgd.Dead
                        If c.OwningFaction.Equals(selectedfaction) Then
                            Dim skullimage As Bitmap = CampaignerImages.deadFriendly
                            skullimage.MakeTransparent(Color.Magenta)
                            g.DrawImage(skullimage, pnt.X, pnt.Y, c_iconsize, c_iconsize)
                        Else
                            Dim skullimage As Bitmap = CampaignerImages.deadEnemy
                            skullimage.MakeTransparent(Color.Magenta)
                            g.DrawImage(skullimage, pnt.X, pnt.Y, c_iconsize, c_iconsize)
                        End If
                    Case Else
                        GoTo NextChit
                End Select

                ' UnitType 0 chits are framed with the fixed c_iconsize square at pnt; others with
                ' a frame matching their icon's size.
                If c.OwningFaction.Equals(selectedfaction) Then
                    'draw as owned chit
                    If c.UnitType = 0 Then


                        g.DrawRectangle(moderatorRedPen, pnt.X, pnt.Y, c_iconsize, c_iconsize)
                    Else
                        g.DrawRectangle(moderatorRedPen, CInt(c.Location.X - c.icon.Size.Width / 2), _
                        CInt(c.Location.Y - c.icon.Size.Height / 2), c.icon.Size.Width, c.icon.Size.Height)
                    End If
                Else
                    If c.UnitType = 0 Then


                        g.DrawRectangle(moderatorBluePen, pnt.X, pnt.Y, c_iconsize, c_iconsize)
                    Else
                        g.DrawRectangle(moderatorBluePen, CInt(c.Location.X - c.icon.Size.Width / 2), _
                        CInt(c.Location.Y - c.icon.Size.Height / 2), c.icon.Size.Width, c.icon.Size.Height)
                    End If
                End If

                If c.Equals(SelectedChit) Then

                    If c.UnitType = 0 Then

                        g.DrawRectangle(moderatorSelectedPen, pnt.X, pnt.Y, c_iconsize, c_iconsize)
                    Else
                        g.DrawRectangle(moderatorSelectedPen, CInt(c.Location.X - c.icon.Size.Width / 2), _
                        CInt(c.Location.Y - c.icon.Size.Height / 2), c.icon.Size.Width, c.icon.Size.Height)
                    End If
                End If
NextChit:
            Next
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    Private Sub DrawEnemyDetected(ByRef g As Graphics)
        If m_cmp Is Nothing Then Exit Sub

    End Sub


    ''' <summary>
    ''' Replay drawing for one phase: the phase index selects a key from ReplayPhaseKeysCol, and
    ''' each chit's playbackEntries entry under that key supplies its recorded position, status and
    ''' detection level. A chit whose lookup gives Nothing is skipped. Failures are reported through
    ''' HandleException and the ReplayError event.
    ''' </summary>
    Private Sub DrawChitsForReplay(ByRef g As Graphics, ByVal phase As Integer)

        Try

            Dim CurrentItem As cmplib01.HistoricalEntry
            Dim pnt As Point
            Dim blue2 As New Pen(Color.Red, 3)
            Dim yellow2 As New Pen(Color.Gold, 3)
            Dim showFOW As Boolean = False
            Dim iscontrolled As Boolean = False
            Dim phasekey As String
            phasekey = m_cmp.ReplayPhaseKeysCol(phase)

            For Each c As cmplib01.ChitMember In m_cmp.Chits
                'Execute for each chit in array
                Try
                    CurrentItem = c.playbackEntries.Item(phasekey)
                Catch ex As Exception

                End Try


                If Not CurrentItem Is Nothing Then

                    ' pnt is the corner of a c_iconsize square centred on the recorded location;
                    ' unit icons are centred using their own size instead.
                    pnt = New Point(CurrentItem.location.X - (c_iconsize / 2), _
                           CurrentItem.location.Y - (c_iconsize / 2))

                    If c.OwningFaction.Equals(m_cmp.selectedFaction) Then
                        'This chit is owned by the player expect for the hidden reinforcements
                        Select Case CurrentItem.unitStatus
                            Case cmplib01.GroundUnitStatus_cgd.Dead
                                Dim skullimage As Bitmap = CampaignerImages.deadFriendly
                                skullimage.MakeTransparent(Color.Magenta)
                                g.DrawImage(skullimage, pnt.X, pnt.Y, c_iconsize, c_iconsize)
                            Case Else
                                c.icon.MakeTransparent(Color.FromArgb(255, 0, 255))
                                If c.UnitType = cmplib01.GroundChitClass_cgd.Objective Then
                                    g.DrawImage(CType(c, InstallationChit).ptrInstallation.Icon("Owner"), pnt.X, pnt.Y, c_iconsize, c_iconsize)

                                    ' Installations show the inactive-rule marker when the first
                                    ' inactive rule in chitRules does not apply at EndOfTurn; the
                                    ' loop stops at the first inactive rule either way, so later
                                    ' rules are not checked.
                                    Dim r As cmplib01.Rule
                                    For Each r In c.chitRules
                                        If r.Active = False Then

                                            If r.ptrRule.AppliesDuring = cmplib01.RuleApplies_cgd.EndOfTurn Then
                                                Exit For
                                            Else
                                                g.DrawImage(_campImages.inactiveRule, pnt)
                                                Exit For
                                            End If
                                        End If
                                    Next
                                Else
                                    g.DrawImage(c.icon, _
                                    CInt(CurrentItem.location.X - c.icon.Size.Width / 2), _
                                    CInt(CurrentItem.location.Y - c.icon.Size.Height / 2), c.icon.Size.Width, c.icon.Size.Height)
                                End If
                                ' The bolt follows the chit's current Status, while the icon
                                ' choice above follows the recorded unitStatus.
                                If c.Status = cmplib01.GroundUnitStatus_cgd.Engaged Or c.Status = cmplib01.GroundUnitStatus_cgd.VictoryPoint Then
                                    Dim bltIMG As Bitmap = CampaignerImages.lightningBolt
                                    bltIMG.MakeTransparent(System.Drawing.Color.Magenta)
                                    g.DrawImage(bltIMG, pnt.X, pnt.Y)
                                End If
                        End Select
                    Else
                        ' Other factions' chits are drawn only when their recorded detection level
                        ' is above 0.
                        If CurrentItem.detectionStatus > 0 Then
                            'enemy unit detected only

                            Select Case CurrentItem.unitStatus
                                Case cmplib01.GroundUnitStatus_cgd.Dead
                                    Dim skullimage As Bitmap = CampaignerImages.deadEnemy
                                    skullimage.MakeTransparent(Color.Magenta)
                                    g.DrawImage(skullimage, pnt.X, pnt.Y, c_iconsize, c_iconsize)
                                Case Else

                                    ' Below Sighted, only installations get the generic spotted
                                    ' marker; a battlegroup at that level draws nothing except a
                                    ' possible bolt.
                                    If CurrentItem.detectionStatus < cmplib01.ChitDetectionLevel_cdl.Sighted Then
                                        If c.UnitType = cmplib01.GroundChitClass_cgd.Objective Then
                                            g.DrawImage(CampaignerImages.spottedEnemy, pnt.X, pnt.Y, c_iconsize, c_iconsize)

                                        End If
                                    Else
                                        c.icon.MakeTransparent(Color.FromArgb(255, 0, 255))

                                        If c.UnitType = cmplib01.GroundChitClass_cgd.Objective Then
                                            g.DrawImage(CType(c, InstallationChit).ptrInstallation.Icon("Owner"), pnt.X, pnt.Y, c_iconsize, c_iconsize)
                                        Else
                                            g.DrawImage(c.icon, _
                                            CInt(CurrentItem.location.X - c.icon.Size.Width / 2), _
                                            CInt(CurrentItem.location.Y - c.icon.Size.Height / 2), c.icon.Size.Width, c.icon.Size.Height)
                                        End If
                                    End If
                                    If c.Status = cmplib01.GroundUnitStatus_cgd.Engaged Or c.Status = cmplib01.GroundUnitStatus_cgd.VictoryPoint Then
                                        Dim bltIMG As Bitmap = CampaignerImages.lightningBolt
                                        bltIMG.MakeTransparent(System.Drawing.Color.Magenta)
                                        g.DrawImage(bltIMG, pnt.X, pnt.Y)
                                    End If
                            End Select
                        End If
                    End If

                    ' The debug number shows the recorded detection level at the recorded location
                    ' for every chit that had an entry.
                    If _debugshowDetectionLevel = True Then
                        g.DrawString(CStr(CurrentItem.detectionStatus), Font, Brushes.Yellow, CurrentItem.location.X, CurrentItem.location.Y)
                    End If

                End If
            Next
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
            ' Raised after reporting, so listeners learn that this replay frame is incomplete.
            RaiseEvent ReplayError()
        End Try


    End Sub
    ''' <summary>
    ''' Follows the same rules for own and other factions' chits as DrawChitsForReplay, but reads
    ''' the entry without a separate Try or a Nothing check, and reports errors only through
    ''' HandleException, without raising ReplayError.
    ''' </summary>
    Private Sub DrawChitsForReplay2(ByRef g As Graphics, ByVal phase As Integer)

        Try


            Dim pnt As Point
            Dim chitBitmap As Bitmap
            Dim blue2 As New Pen(Color.Red, 3)
            Dim yellow2 As New Pen(Color.Gold, 3)
            Dim showFOW As Boolean = False
            Dim iscontrolled As Boolean = False
            Dim CurrentItem As cmplib01.HistoricalEntry
            Dim phasekey As String
            phasekey = m_cmp.ReplayPhaseKeysCol(phase)


            For Each c As cmplib01.ChitMember In m_cmp.Chits

                CurrentItem = c.playbackEntries.Item(phasekey)

                If c.OwningFaction.Equals(m_cmp.selectedFaction) Then
                    'This chit is owned by the player expect for the hidden reinforcements
                    chitBitmap.MakeTransparent(Color.Magenta)
                    Select Case CurrentItem.unitStatus
                        Case cmplib01.GroundUnitStatus_cgd.Dead
                            Dim skullimage As Bitmap = CampaignerImages.deadFriendly
                            skullimage.MakeTransparent(Color.Magenta)
                            g.DrawImage(skullimage, pnt.X, pnt.Y, c_iconsize, c_iconsize)
                        Case Else
                            c.icon.MakeTransparent(Color.FromArgb(255, 0, 255))
                            If c.UnitType = cmplib01.GroundChitClass_cgd.Objective Then
                                g.DrawImage(CType(c, InstallationChit).ptrInstallation.Icon("Owner"), pnt.X, pnt.Y, c_iconsize, c_iconsize)

                                Dim r As cmplib01.Rule
                                For Each r In c.chitRules
                                    If r.Active = False Then

                                        If r.ptrRule.AppliesDuring = cmplib01.RuleApplies_cgd.EndOfTurn Then
                                            Exit For
                                        Else
                                            g.DrawImage(_campImages.inactiveRule, pnt)
                                            Exit For
                                        End If
                                    End If
                                Next
                            Else
                                g.DrawImage(c.icon, _
                                CInt(CurrentItem.location.X - c.icon.Size.Width / 2), _
                                CInt(CurrentItem.location.Y - c.icon.Size.Height / 2), c.icon.Size.Width, c.icon.Size.Height)
                            End If
                            If c.Status = cmplib01.GroundUnitStatus_cgd.Engaged Or c.Status = cmplib01.GroundUnitStatus_cgd.VictoryPoint Then
                                Dim bltIMG As Bitmap = CampaignerImages.lightningBolt
                                bltIMG.MakeTransparent(System.Drawing.Color.Magenta)
                                g.DrawImage(bltIMG, pnt.X, pnt.Y)
                            End If
                    End Select
                Else
                    If CurrentItem.detectionStatus > 0 Then

                        Select Case CurrentItem.unitStatus
                            Case cmplib01.GroundUnitStatus_cgd.Dead
                                Dim skullimage As Bitmap = CampaignerImages.deadEnemy
                                skullimage.MakeTransparent(Color.Magenta)
                                g.DrawImage(skullimage, pnt.X, pnt.Y, c_iconsize, c_iconsize)
                            Case Else

                                If CurrentItem.detectionStatus < cmplib01.ChitDetectionLevel_cdl.Sighted Then
                                    If c.UnitType = cmplib01.GroundChitClass_cgd.Objective Then
                                        g.DrawImage(CampaignerImages.spottedEnemy, pnt.X, pnt.Y, c_iconsize, c_iconsize)

                                    End If
                                Else
                                    c.icon.MakeTransparent(Color.FromArgb(255, 0, 255))

                                    If c.UnitType = cmplib01.GroundChitClass_cgd.Objective Then
                                        g.DrawImage(CType(c, InstallationChit).ptrInstallation.Icon("Owner"), pnt.X, pnt.Y, c_iconsize, c_iconsize)
                                    Else
                                        g.DrawImage(c.icon, _
                                        CInt(CurrentItem.location.X - c.icon.Size.Width / 2), _
                                        CInt(CurrentItem.location.Y - c.icon.Size.Height / 2), c.icon.Size.Width, c.icon.Size.Height)
                                    End If
                                End If
                                If c.Status = cmplib01.GroundUnitStatus_cgd.Engaged Or c.Status = cmplib01.GroundUnitStatus_cgd.VictoryPoint Then
                                    Dim bltIMG As Bitmap = CampaignerImages.lightningBolt
                                    bltIMG.MakeTransparent(System.Drawing.Color.Magenta)
                                    g.DrawImage(bltIMG, pnt.X, pnt.Y)
                                End If
                        End Select
                    End If
                End If
            Next
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try


    End Sub

    Private Sub DrawEnemyForReplay(ByRef g As Graphics, ByVal phase As Integer)
    End Sub
    ''' <summary>
    ''' Draws each battle as a 16 by 16 icon centred on BattleLocation; only NotShown hides battles.
    ''' </summary>
    Private Sub DrawBattles(ByRef g As Graphics)

        Try


            Dim b As cmplib01.Battle
            ' The library's battle icon is copied, so making magenta transparent changes only this
            ' copy.
            Dim battleIMG As New Bitmap(CampaignerImages.battleIcon)
            Dim key As String
            If m_showBattles = DisplayType_dt.NotShown Then
                Exit Sub
            End If
            battleIMG.MakeTransparent(Color.FromArgb(255, 0, 255))

            For Each key In m_cmp.Battles_g.HT.Keys
                b = m_cmp.Battles_g.Item(key)
                g.DrawImage(battleIMG, b.BattleLocation.X - 8, b.BattleLocation.Y - 8, 16, 16)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DrawWaypoints(ByRef g As Graphics, ByVal mem As cmplib01.ChitMember)
        'Draws a line from the chit to the current waypoint series, from the last waypoint
        'to the next waypoint, etc.


        Dim wd, wz As Integer
        ' Installations have no waypoints; any other chit is treated as a BattlegroupChit from
        ' here on.
        If mem.UnitType = cmplib01.GroundChitClass_cgd.Objective Then Exit Sub
        If m_cmp.selectedPlayer Is Nothing Then Exit Sub
        Dim chit As cmplib01.BattlegroupChit
        chit = mem
        If chit.waypoints.Count > 0 Then
            Dim FriendlyChitLine As New WaypointLine
            Dim SelectedChitLine As New SelectedUnitWaypointLine
            Dim EnemyChitLine As New FriendlyPlayerWaypoint
            Dim InvalidWaypointLine As New InvalidWaypoint
            Dim wayline As IWaypointLine

            wz = chit.waypoints.Count

            ' Line style: the selected chit uses the selected or invalid style; other chits of the
            ' viewing player use the friendly or invalid style; any other player's chits use
            ' EnemyChitLine, a FriendlyPlayerWaypoint. With no selection, only the last two rules
            ' apply.
            If Not (SelectedChit Is Nothing) Then


                If chit.Equals(SelectedChit) Then
                    If chit.invalidWaypoint Then
                        wayline = InvalidWaypointLine
                    Else
                        wayline = SelectedChitLine
                    End If
                Else 'Not selected chit
                    If chit.OwningPlayer.Equals(m_cmp.selectedPlayer) Then
                        If chit.invalidWaypoint Then
                            wayline = InvalidWaypointLine
                        Else
                            wayline = FriendlyChitLine
                        End If
                    Else
                        wayline = EnemyChitLine
                    End If
                End If

            Else
                If chit.OwningPlayer.Equals(m_cmp.selectedPlayer) Then
                    If chit.invalidWaypoint Then
                        wayline = InvalidWaypointLine
                    Else
                        wayline = FriendlyChitLine
                    End If
                Else
                    wayline = EnemyChitLine
                End If
            End If

            ' Points are the chit's location, the first waypoint, then, when there is more than
            ' one, every waypoint from index 0 again. Three waypoints W0, W1, W2 give L, W0, W0,
            ' W1, W2; a single waypoint gives L, W0.
            wayline.pnts.Add(chit.Location)
            wayline.pnts.Add(chit.waypoints.Item(0).LOC)

            If wz > 1 Then
                For wd = 0 To (wz - 1)
                    wayline.pnts.Add(chit.waypoints.Item(wd).LOC)
                Next wd
            End If
            ' The chosen line object draws its own point list, so colour and pattern come from the
            ' waypoint line class, not from this method.
            wayline.Draw(g)
        End If
    End Sub

    Public Property showDisbanded() As Boolean
        Get
            Return m_showDisbanded
        End Get
        Set(ByVal Value As Boolean)
            m_showDisbanded = Value
        End Set
    End Property

    Public Property debugShowDetectionLevel() As Boolean
        Get
            Return _debugshowDetectionLevel
        End Get
        Set(ByVal Value As Boolean)
            _debugshowDetectionLevel = Value
        End Set
    End Property

    Public Property ShowCombatRanges() As Boolean
        Get
            Return _debugShowCombatRanges
        End Get
        Set(ByVal Value As Boolean)
            _debugShowCombatRanges = Value
        End Set
    End Property

    ''' <summary>
    ''' Normal, Medium and Small map to icon scales of 1, 0.75 and 0.5; any other value is stored
    ''' but leaves the previous scale in place.
    ''' </summary>
    Public Property UnitSize() As IconSize
        Get
            Return _unitSize
        End Get
        Set(ByVal Value As IconSize)
            _unitSize = Value
            Select Case Value
                Case IconSize.Normal
                    _iconSizeModifier = 1.0F
                Case IconSize.Medium
                    _iconSizeModifier = 0.75F
                Case IconSize.Small
                    _iconSizeModifier = 0.5F
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Takes effect at the next full redraw; while True, CreateBMP skips every game layer.
    ''' </summary>
    Public Property ShowMapOnly() As Boolean
        Get
            Return _showMapOnly
        End Get
        Set(ByVal Value As Boolean)
            _showMapOnly = Value
        End Set
    End Property

    Public Property ShowBorders() As Boolean
        Get
            Return m_showBorders
        End Get
        Set(ByVal Value As Boolean)
            m_showBorders = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the reference is stored; drawing code matches chits against it with Equals.
    ''' </summary>
    Public Property SelectedChit() As cmplib01.ChitMember
        Get
            Return _SelectedChit
        End Get
        Set(ByVal Value As cmplib01.ChitMember)
            _SelectedChit = Value
        End Set
    End Property


    Public Property ShowAllChits() As Boolean
        Get
            Return m_showAllChits
        End Get
        Set(ByVal Value As Boolean)
            m_showAllChits = Value
        End Set
    End Property

    Public Property showBattles() As DisplayType_dt
        Get
            Return m_showBattles
        End Get
        Set(ByVal Value As DisplayType_dt)
            m_showBattles = Value
        End Set
    End Property

    Public Property showReinforcementRange() As DisplayType_dt
        Get
            Return m_showReinforcementRange
        End Get
        Set(ByVal Value As DisplayType_dt)
            m_showReinforcementRange = Value
        End Set
    End Property

    Public Property showWaypoints() As DisplayType_dt
        Get
            Return m_showWaypoints
        End Get
        Set(ByVal Value As DisplayType_dt)
            m_showWaypoints = Value
        End Set
    End Property


    Public Property showZOC() As DisplayType_dt
        Get
            Return m_showZOC
        End Get
        Set(ByVal Value As DisplayType_dt)
            m_showZOC = Value
        End Set
    End Property

    Public Property showLOS() As DisplayType_dt
        Get
            Return m_showLOS
        End Get
        Set(ByVal Value As DisplayType_dt)
            m_showLOS = Value
        End Set
    End Property

    Public Property showObjectives() As DisplayType_dt
        Get
            Return m_showObjectives
        End Get
        Set(ByVal Value As DisplayType_dt)
            m_showObjectives = Value
        End Set
    End Property

    Public Property showDeploymentZones() As DisplayType_dt
        Get
            Return m_showDeploymentZones
        End Get
        Set(ByVal Value As DisplayType_dt)
            m_showDeploymentZones = Value
        End Set
    End Property

    Public Property ShowGrid() As DisplayType_dt
        Get
            Return m_showGrid
        End Get
        Set(ByVal Value As DisplayType_dt)
            m_showGrid = Value
        End Set
    End Property

    ''' <summary>
    ''' Replacing the library changes the images used from the next redraw on.
    ''' </summary>
    Public Property CampaignerImages() As CampaignerImageLibrary
        Get
            Return _campImages
        End Get
        Set(ByVal Value As CampaignerImageLibrary)
            _campImages = Value
        End Set
    End Property

    ''' <summary>
    ''' Em size passed to GraphicsPath.AddString for map, game and temporary labels alike.
    ''' </summary>
    Public Property LabelSize() As Short
        Get
            Return m_labelSize
        End Get
        Set(ByVal Value As Short)
            m_labelSize = Value
        End Set
    End Property
    Public Property LabelColor() As Color
        Get
            Return m_labelColor
        End Get
        Set(ByVal Value As Color)
            m_labelColor = Value
        End Set
    End Property

    Public Property ShowLabels() As Boolean
        Get
            Return m_showLabels
        End Get
        Set(ByVal Value As Boolean)
            m_showLabels = Value
        End Set
    End Property

    ' CErtain classes inherit and do not allow direct access to these properties.
    ' So protect them. Classes that inherit can use them and modify them.
    Protected ReadOnly Property FMP() As FMPLib01.FlexMapData
        Get
            Return m_FMP
        End Get
    End Property
    Protected Property Rendered_b() As Boolean
        Get
            Return m_Rendered
        End Get
        Set(ByVal Value As Boolean)
            m_Rendered = Value
        End Set
    End Property
    ''' <summary>
    ''' Lets subclasses replace the finished image directly; MapBitmap returns whatever is stored
    ''' here.
    ''' </summary>
    Protected Property BMP() As Bitmap
        Get
            Return m_BMP
        End Get
        Set(ByVal Value As Bitmap)
            m_BMP = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting map data triggers a full redraw. Nothing is ignored and keeps the current map;
    ''' otherwise a blank bitmap of the new map's size is stored first, then CreateBMP replaces it
    ''' with the drawn map.
    ''' </summary>
    Public Property FMPData() As FMPLib01.FlexMapData
        Get
            Return m_FMP
        End Get
        Set(ByVal Value As FMPLib01.FlexMapData)
            If Value Is Nothing Then Exit Property
            m_FMP = Value
            m_BMP = New Bitmap(m_FMP.Width, m_FMP.Height)
            m_Rendered = True
            CreateBMP()
        End Set
    End Property
    Public ReadOnly Property MapBitmap() As Bitmap
        Get
            Return m_BMP
        End Get
    End Property

    ''' <summary>
    ''' Only stored here; DrawBaseTerrain reads it when calling Render, so it affects the next
    ''' redraw.
    ''' </summary>
    Public Property MapOpened() As Boolean
        Get
            Return m_MapOpened
        End Get
        Set(ByVal Value As Boolean)
            m_MapOpened = Value


        End Set
    End Property

    ''' <summary>
    ''' Stretches the current bitmap to fill the visible clip, whatever its aspect ratio; with no
    ''' bitmap yet, the exception is swallowed and nothing is drawn.
    ''' </summary>
    Public Sub DrawScaledMap(ByVal g As Graphics)


        Try
            g.DrawImage(m_BMP, g.VisibleClipBounds)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Fills an approximate line-of-sight area around pnt. Four fans of rays sweep the
    ''' quarter-turns around the point; each ray walks outward, spending terrain LOS cost from
    ''' FMPData until a budget of half the range in pixels is used, and its stopping point becomes a
    ''' polygon vertex. Each fan is shifted by offset and filled with translucent white.
    ''' </summary>
    Public Sub DrawLOSRays(ByRef g As Graphics, ByVal pnt As Point, ByVal LOSRange As Integer, ByVal offset As Point, Optional ByVal Power As Single = 1)
        Try

            Dim llen As Single
            Dim tempCost As Single
            Dim MovementCost As Single
            Dim movementLOS As Single


            ' Every sample step costs PlainsMovement times the terrain cost, so open terrain with
            ' cost 1 spends 5 per step.
            Dim PlainsMovement As Single = 5
            Dim CurrentMovement As Single
            ' Ray targets shift 20 pixels per ray, which sets how many rays each fan has.
            Dim rowIncr As Integer = 20
            Dim brush As Boolean
            Dim newPoint, checkPoint As PointF
            Dim vectorBank As New SMVector
            Dim colIncr As Single
            Dim rowtest As Integer
            Dim pathBLcol As New Drawing2D.GraphicsPath
            Dim reversePathBLcol As New Drawing2D.GraphicsPath
            Dim pathTLcol As New Drawing2D.GraphicsPath
            Dim reversePathTLcol As New Drawing2D.GraphicsPath

            'all points stored here

            Dim pntCoverageBL As New System.Collections.ArrayList(10)
            Dim pntCoverageTR As New System.Collections.ArrayList(10)
            Dim pntCoverageTL As New System.Collections.ArrayList(10)
            Dim pntCoverageBR As New System.Collections.ArrayList(10)
            checkPoint = New PointF(pnt.X + LOSRange, pnt.Y)
            ' Range in pixels. A range of 4 at 50 pixels per mile gives llen 200: the budget is
            ' 100, and colIncr runs 200, 180, ..., 0, giving 11 rays per fan plus the origin
            ' vertex.
            llen = LOSRange * FMPData.PixelsPerOneMile
            colIncr = llen

            colIncr = llen
            rowtest = 0
            ' Each fan's vertex list starts at the origin, so the filled polygon covers the wedge
            ' between the origin and the ray ends.
            pntCoverageBL.Add(New PointF(pnt.X, pnt.Y))

            ' First fan: targets move from straight along +x toward +y (down on screen) as colIncr
            ' falls and rowtest grows.
            Do Until colIncr < 0
                newPoint.X = pnt.X + colIncr
                newPoint.Y = pnt.Y + rowtest
                newPoint = vectorBank.GeneratePtOnVector(New PointF(pnt.X, pnt.Y), newPoint, llen / 2)
                brush = False
                movementLOS = 0
                CurrentMovement = 0
                Do Until brush
                    movementLOS += PlainsMovement
                    ' Each step asks for the point movementLOS along the ray and reads the LOS
                    ' cost there.
                    checkPoint = vectorBank.GeneratePtOnVector(New PointF(pnt.X, pnt.Y), newPoint, movementLOS)
                    tempCost = FMPData.LOSCost(New Point(checkPoint.X, checkPoint.Y))

                    ' Only the part of a cost above 1 is scaled by Power, and the result never
                    ' drops below 1: cost 3 with Power 0.5 becomes 1 + 2 * 0.5 = 2; cost 1.5 with
                    ' Power 0 becomes 1.
                    If tempCost > 1 Then
                        MovementCost = tempCost - 1
                        MovementCost = (MovementCost * Power)
                        tempCost = MovementCost + 1
                        If tempCost < 1 Then tempCost = 1
                    End If
                    CurrentMovement += (tempCost * PlainsMovement)
                    ' The ray stops once spent movement reaches llen/2. With llen 200 on cost-1
                    ' terrain that takes 20 steps of 5; with cost 2 throughout it stops after 10
                    ' steps, so rougher terrain gives a shorter ray.
                    If CurrentMovement >= (llen / 2) Then
                        pntCoverageBL.Add(New PointF(checkPoint.X, checkPoint.Y))
                        brush = True
                    End If
                Loop
                colIncr = colIncr - rowIncr
                rowtest += rowIncr
            Loop
            'TR here
            colIncr = llen
            rowtest = 0
            pntCoverageTR.Add(New PointF(pnt.X, pnt.Y))

            ' Second fan: the same walk with rowtest falling, so targets move from +x toward -y
            ' (up on screen).
            Do Until colIncr < 0
                newPoint.X = pnt.X + colIncr
                newPoint.Y = pnt.Y + rowtest
                newPoint = vectorBank.GeneratePtOnVector(New PointF(pnt.X, pnt.Y), newPoint, llen / 2)
                brush = False
                movementLOS = 0
                CurrentMovement = 0
                Do Until brush
                    movementLOS += PlainsMovement
                    checkPoint = vectorBank.GeneratePtOnVector(New PointF(pnt.X, pnt.Y), newPoint, movementLOS)
                    tempCost = FMPData.LOSCost(New Point(checkPoint.X, checkPoint.Y))
                    If tempCost > 1 Then
                        MovementCost = tempCost - 1
                        MovementCost = (MovementCost * Power)
                        tempCost = MovementCost + 1
                        If tempCost < 1 Then tempCost = 1
                    End If
                    CurrentMovement += (tempCost * PlainsMovement)
                    If CurrentMovement >= (llen / 2) Then
                        pntCoverageTR.Add(New PointF(checkPoint.X, checkPoint.Y))
                        brush = True
                    End If
                Loop
                colIncr = colIncr - rowIncr
                rowtest -= rowIncr


            Loop
            'TL here
            colIncr = -llen
            rowtest = 0
            pntCoverageTL.Add(New PointF(pnt.X, pnt.Y))

            ' Third fan: colIncr starts at -llen and rises while rowtest rises, sweeping from -x
            ' toward +y; the loop stops once colIncr reaches rowIncr, so the last ray uses colIncr
            ' 0.
            Do Until colIncr >= rowIncr
                newPoint.X = pnt.X + colIncr
                newPoint.Y = pnt.Y + rowtest
                newPoint = vectorBank.GeneratePtOnVector(New PointF(pnt.X, pnt.Y), newPoint, llen / 2)
                brush = False
                movementLOS = 0
                CurrentMovement = 0
                Do Until brush
                    movementLOS += PlainsMovement
                    checkPoint = vectorBank.GeneratePtOnVector(New PointF(pnt.X, pnt.Y), newPoint, movementLOS)
                    tempCost = FMPData.LOSCost(New Point(checkPoint.X, checkPoint.Y))
                    If tempCost > 1 Then
                        MovementCost = tempCost - 1
                        MovementCost = (MovementCost * Power)
                        tempCost = MovementCost + 1
                        If tempCost < 1 Then tempCost = 1
                    End If
                    CurrentMovement += (tempCost * PlainsMovement)
                    If CurrentMovement >= (llen / 2) Then
                        pntCoverageTL.Add(New PointF(checkPoint.X, checkPoint.Y))
                        brush = True
                    End If
                Loop
                colIncr += rowIncr
                rowtest += rowIncr


            Loop
            'BR here
            colIncr = -llen
            rowtest = 0
            pntCoverageBR.Add(New PointF(pnt.X, pnt.Y))

            ' Fourth fan: colIncr rises from -llen while rowtest falls, sweeping from -x toward
            ' -y.
            Do Until colIncr >= rowIncr
                newPoint.X = pnt.X + colIncr
                newPoint.Y = pnt.Y + rowtest
                newPoint = vectorBank.GeneratePtOnVector(New PointF(pnt.X, pnt.Y), newPoint, llen / 2)
                brush = False
                movementLOS = 0
                CurrentMovement = 0
                Do Until brush
                    movementLOS += PlainsMovement
                    checkPoint = vectorBank.GeneratePtOnVector(New PointF(pnt.X, pnt.Y), newPoint, movementLOS)
                    tempCost = FMPData.LOSCost(New Point(checkPoint.X, checkPoint.Y))
                    If tempCost > 1 Then
                        MovementCost = tempCost - 1
                        MovementCost = (MovementCost * Power)
                        tempCost = MovementCost + 1
                        If tempCost < 1 Then tempCost = 1
                    End If
                    CurrentMovement += (tempCost * PlainsMovement)
                    If CurrentMovement >= (llen / 2) Then
                        pntCoverageBR.Add(New PointF(checkPoint.X, checkPoint.Y))
                        brush = True
                    End If
                Loop
                colIncr += rowIncr
                rowtest -= rowIncr

            Loop

            ' One white brush at alpha 155 of 255 fills all four fans.
            Dim br As New SolidBrush(Color.FromArgb(155, 255, 255, 255))
            Dim i As Integer
            For i = 0 To (pntCoverageBL.Count - 1)
                ' Vertices are moved by -offset into the caller's coordinates and rounded to
                ' whole-pixel Points, replacing the PointF items in each list.
                pntCoverageBL(i) = New Point(pntCoverageBL(i).x - offset.x, pntCoverageBL(i).y - offset.y)
            Next i
            For i = 0 To (pntCoverageBR.Count - 1)
                pntCoverageBR(i) = New Point(pntCoverageBR(i).x - offset.x, pntCoverageBR(i).y - offset.y)
            Next i
            For i = 0 To (pntCoverageTL.Count - 1)
                pntCoverageTL(i) = New Point(pntCoverageTL(i).x - offset.x, pntCoverageTL(i).y - offset.y)
            Next i
            For i = 0 To (pntCoverageTR.Count - 1)
                pntCoverageTR(i) = New Point(pntCoverageTR(i).x - offset.x, pntCoverageTR(i).y - offset.y)
            Next i

            ' Consecutive vertices become segments; FillPath closes each open figure back to its
            ' start, the origin, so each fan fills as a wedge.
            For i = 1 To (pntCoverageBL.Count - 1)
                pathBLcol.AddLine(pntCoverageBL.Item(i - 1), pntCoverageBL.Item(i))
            Next i

            g.FillPath(br, pathBLcol)
            For i = 1 To (pntCoverageTR.Count - 1)
                reversePathBLcol.AddLine(pntCoverageTR.Item(i - 1), pntCoverageTR.Item(i))
            Next i

            g.FillPath(br, reversePathBLcol)

            For i = 1 To (pntCoverageTL.Count - 1)
                pathTLcol.AddLine(pntCoverageTL.Item(i - 1), pntCoverageTL.Item(i))
            Next i
            g.FillPath(br, pathTLcol)

            For i = 1 To (pntCoverageBR.Count - 1)
                reversePathTLcol.AddLine(pntCoverageBR.Item(i - 1), pntCoverageBR.Item(i))

            Next i
            g.FillPath(br, reversePathTLcol)

            br.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub checkeredBorder(ByRef g As Graphics, ByVal pnt As Point, ByVal size As Integer)
        'no longer used
        Try
            Dim yellow As New Pen(Color.Yellow, 3)
            Dim black As New Pen(Color.Black, 3)

            g.DrawRectangle(yellow, pnt.X - 1, pnt.Y - 1, CInt(size / 2), 1)
            g.DrawRectangle(black, pnt.X + CInt(size / 2) - 1, pnt.Y - 1, CInt(size / 2), 1)

            g.DrawRectangle(yellow, pnt.X + size - 1, CInt(pnt.Y - 1), 1, CInt(size / 2))
            g.DrawRectangle(black, pnt.X + size - 1, pnt.Y + CInt(size / 2) - 1, 1, CInt(size / 2))

            g.DrawRectangle(black, pnt.X - 1, pnt.Y - 1, 1, CInt(size / 2))
            g.DrawRectangle(yellow, pnt.X - 1, pnt.Y + CInt(size / 2) - 1, 1, CInt(size / 2))

            g.DrawRectangle(black, pnt.X - 1, pnt.Y + size - 1, CInt(size / 2), 1)
            g.DrawRectangle(yellow, pnt.X + CInt(size / 2) - 1, pnt.Y + size - 1, CInt(size / 2), 1)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Draws a 3-pixel ring just outside a circle around loc, filled with a dark green and blue
    ''' checkerboard and edged in black outside and light blue inside. radius is used as the
    ''' circle's width, so its true radius is half the value.
    ''' </summary>
    Private Sub drawReinforcementRange(ByRef g As Graphics, ByRef loc As Point, ByVal radius As Integer)

        Dim hb As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.SmallCheckerBoard, Color.DarkGreen, Color.Blue)

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim pth1 As New Drawing2D.GraphicsPath
        pth1.AddEllipse(New Rectangle(CInt(loc.X - radius / 2 - 3), _
                                         CInt(loc.Y - radius / 2 - 3), radius + 6, radius + 6))
        Dim pth2 As New Drawing2D.GraphicsPath
        pth2.AddEllipse(New Rectangle(CInt(loc.X - radius / 2), _
                                     CInt(loc.Y - radius / 2), radius, radius))

        ' A new Region is infinite; intersecting it with the outer ellipse and excluding the inner
        ' one leaves only the ring. For radius 40 at (100, 100) the outer square is (77, 77, 46,
        ' 46) and the inner one (80, 80, 40, 40).
        Dim reg As New Region
        reg.Intersect(pth1)
        reg.Exclude(pth2)
        g.FillRegion(hb, reg)

        g.DrawEllipse(Pens.Black, CInt(loc.X - radius / 2 - 3), _
                      CInt(loc.Y - radius / 2 - 3), radius + 6, radius + 6)

        g.DrawEllipse(Pens.LightBlue, New Rectangle(CInt(loc.X - radius / 2), _
                       CInt(loc.Y - radius / 2), radius, radius))

    End Sub

    ''' <summary>
    ''' Draws a translucent zone circle centred on pnt, with size and colour set by status; enemy
    ''' True uses red in place of the status colour. As with the other circle helpers, radius is the
    ''' circle's width.
    ''' </summary>
    Public Sub DrawZOC(ByVal gr As Graphics, ByVal pnt As Point, ByVal radius As Short, Optional ByVal enemy As Boolean = False, Optional ByVal status As cmplib01.GroundUnitStatus_cgd = 0)


        ' zone holds the red, green and blue channels of the zone colour chosen below.
        Dim zone() As Byte
        ReDim zone(2)

        Try
            ' A size of zero draws nothing.
            If radius = 0 Then Exit Sub


            Select Case status
                ' These statuses get no zone at all, so moving, engaged, retreating, dead and
                ' VictoryPoint chits show none.
                Case cmplib01.GroundUnitStatus_cgd.Moving, cmplib01.GroundUnitStatus_cgd.Retreating, cmplib01.GroundUnitStatus_cgd.Dead, cmplib01.GroundUnitStatus_cgd.DisorderedRetreat, cmplib01.GroundUnitStatus_cgd.Engaged, cmplib01.GroundUnitStatus_cgd.VictoryPoint
                    Exit Sub
                ' Only OK and EnemyDisappeared keep the full size, in green. Every other
                ' status that reaches the Select, including Case Else, halves the size and uses
                ' yellow.
                Case cmplib01.GroundUnitStatus_cgd.OK, cmplib01.GroundUnitStatus_cgd.EnemyDisappeared
                    zone(0) = 75 : zone(1) = 255 : zone(2) = 75 'green
                Case cmplib01.GroundUnitStatus_cgd.Alerted
                    radius = CShort(radius / 2)
                    zone(0) = 255 : zone(1) = 255 : zone(2) = 0
                Case Else
                    radius = CShort(radius / 2)
                    zone(0) = 255 : zone(1) = 255 : zone(2) = 0
            End Select


            ' Centring: Alerted with size 60 at (100, 100) halves to 30 and draws a 30 by 30
            ' circle from (85, 85).
            pnt.X = CInt(pnt.X - (radius / 2))
            pnt.Y = CInt(pnt.Y - (radius / 2))

            If enemy = True Then


                ' The outline is opaque and the fill uses alpha 100 of 255, so terrain shows
                ' through the zone.
                gr.DrawEllipse(New Pen(Color.FromArgb(255, 255, 75, 75)), pnt.X, pnt.Y, radius, radius)
                gr.FillEllipse(New SolidBrush(Color.FromArgb(100, 255, 75, 75)), pnt.X, pnt.Y, radius, radius)

            Else
                gr.DrawEllipse(New Pen(Color.FromArgb(255, zone(0), zone(1), zone(2))), pnt.X, pnt.Y, radius, radius)
                gr.FillEllipse(New SolidBrush(Color.FromArgb(100, zone(0), zone(1), zone(2))), pnt.X, pnt.Y, radius, radius)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Sub DrawFilledRectangle(ByVal gr As Graphics, ByVal x As Single, ByVal y As Single, _
    ByVal width As Single, ByVal height As Single)

        gr.FillRectangle(Brushes.Blue, x, y, width, height)

    End Sub
    ''' <summary>
    ''' Draws three concentric outlines, outer colour, inner colour, outer colour, each 1 pixel
    ''' further in; DrawOptions uses black and white for line of sight. radius is the outer width,
    ''' and the Graphics is left in anti-aliased mode.
    ''' </summary>
    Public Sub DrawBorderedCircle(ByVal gr As Graphics, ByVal pnt As Point, ByVal radius As Short, ByVal outterColor As Color, ByVal innerColor As Color)
        Dim p1, p2 As Pen
        p1 = New Pen(outterColor)
        p2 = New Pen(innerColor)
        gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        pnt.X = CInt(pnt.X - (radius / 2))
        pnt.Y = CInt(pnt.Y - (radius / 2))


        gr.DrawEllipse(p1, pnt.X, pnt.Y, radius, radius)
        gr.DrawEllipse(p2, pnt.X + 1, pnt.Y + 1, radius - 2, radius - 2)
        gr.DrawEllipse(p1, pnt.X + 2, pnt.Y + 2, radius - 4, radius - 4)

    End Sub


End Class
