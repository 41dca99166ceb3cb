''' <summary>
''' Shows a map held in a FlexMapData object as a scrollable picture inside a bordered panel, with
''' bridges, labels, a scale bar and roads drawn over it. OpenMap or the FMPData setter loads the
''' map and sets m_Rendered. RenderToDisplay then composes the map and its overlays into m_BMP and
''' the display's background, and SetPosition copies m_BMP, shifted by the offsets, into the display
''' image. Arrow keys change the offsets through properties that clamp them with SetMaxScroll. A
''' right-drag moves the display control itself, limited by CheckExtents. Mouse events are raised
''' again with the offsets subtracted, so listeners receive map coordinates rather than display
''' coordinates.
''' </summary>
Public Class FlexMapViewerC

#Region " Member Variables "

    ''' <summary>
    ''' Module name passed to HandleException so logged errors identify this viewer.
    ''' </summary>
    Private c_Module As String = "FlexMapViewerC"
    Private c_DefaultVertexSize As Short = 3
    Private c_SelectionColor As Color = Color.Yellow
    ''' <summary>
    ''' Bounds enforced by the ZoomFactor setter; any requested zoom is clamped into 0.1 through 2.
    ''' </summary>
    Private c_MinimumZoom As Single = 0.1
    Private c_MaximumZoom As Single = 2
    Private zoom As Single

    ''' <summary>
    ''' Scale passed to FlexMapData.Render on every redraw; 1 draws the map at its own size.
    ''' </summary>
    Private m_ZoomFactor As Single = 1
    ''' <summary>
    ''' Pixel shift applied when copying m_BMP into the display; SetMaxScroll keeps both offsets at
    ''' zero or below, so the map only moves up or left.
    ''' </summary>
    Private m_OffsetX As Integer
    Private m_OffsetY As Integer
    ''' <summary>
    ''' Gate for rendering and scrolling; false until a map is loaded, and while false SetMaxScroll
    ''' forces the offsets to zero.
    ''' </summary>
    Private m_Rendered As Boolean
    ''' <summary>
    ''' Last fully composed map with all overlays, unshifted; SetPosition and DrawScaledMap read
    ''' from it.
    ''' </summary>
    Private m_BMP As Bitmap
    Private m_FMP As New FMPLib01.FlexMapData
    Private m_Map As Image
    Private m_WaypointColor As Color = Color.Beige
    Private m_FeaturePathOutlineColor As Color = Color.Yellow
    Private m_VertexColor As Color = Color.AntiqueWhite
    Private m_VertexSize As Short = c_DefaultVertexSize
    Private m_showPaths As Boolean = False
    Private m_showLabels As Boolean = False
    Private m_ShowScale As Boolean = False
    Private m_ShowGrid As Boolean = False
    Private m_labelColor As Color = Color.Yellow
    Private m_labelSize As Short = 16
    Private m_selectedBridge As FMPLib01.FlexMapData.Bridge
    ''' <summary>
    ''' Normally kept in step with m_selectedBridge by the SelectedBridge setter, but the
    ''' BridgeSelected property can set it on its own.
    ''' </summary>
    Private m_bridgeSelected As Boolean = False
    Private m_selectionColor As Color = c_SelectionColor
    Private m_GridColorOne As Color = Color.DarkBlue
    Private dx As Single
    Private dy As Single

#End Region

#Region " Constructor "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region
#Region " Non-Dialog Methods "

#Region "FlexEvents"

    Public Event DisplayClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event MapScroll()

    Public Event Rendered()
    Public Event UndoRequest()
    Public Event EnterPressed()
    Public Event BackspacePressed()
    Public Event DisplayMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event DisplayMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

#End Region

    ''' <summary>
    ''' Offsets are never positive, so subtracting them converts display to map coordinates: with
    ''' OffSetX -100, a release at X 20 is reported as X 120.
    ''' </summary>
    Private Sub picDisplay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDisplay.MouseUp
        Dim e2 As MouseEventArgs

        Dim lastPt As New Point
        lastPt.X = e.X - Me.OffSetX
        lastPt.Y = e.Y - Me.OffSetY
        e2 = New MouseEventArgs(e.Button, e.Clicks, lastPt.X, lastPt.Y, e.Delta)
        RaiseEvent DisplayClick(sender, e2)
    End Sub
    Private Sub mouseScrollMap2(ByVal e As System.Windows.Forms.MouseEventArgs)
        dx += 1
        dy += 1
        Dim g As Graphics = Me.picDisplay.CreateGraphics
        g.TranslateTransform(dx, dy)
        Me.picDisplay.Invalidate()

    End Sub
    Private Sub picDisplay_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDisplay.MouseMove

        MouseScrollMap(e)

    End Sub
    ''' <summary>
    ''' The Left and Top terms cancel, so curX and curY are simply the mouse movement since the
    ''' previous call, read from the static lastPt. Negative movement shifts the control by half its
    ''' size, e.g. -6 moves it 3 pixels left. Positive movement that would push the edge past 2 is
    ''' reduced to a 1-pixel step. lastPt is updated on every move, buttons or not, so a drag
    ''' measures from the last hover point.
    ''' </summary>
    Private Sub MouseScrollMap(ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim e2 As MouseEventArgs
        Static lastPt As Point
        If e.Button = MouseButtons.Right Then
            Dim curX As Integer
            Dim curY As Integer
            curX = Me.picDisplay.Left + e.X - lastPt.X - Me.picDisplay.Left
            curY = Me.picDisplay.Top + e.Y - lastPt.Y - Me.picDisplay.Top

            If curX < 0 Then
                Me.picDisplay.Left -= Math.Abs(curX) / 2
            ElseIf curX <> 0 Then

                If Me.picDisplay.Left + (Math.Abs(curX) / 2) > 2 Then curX = 2
                Me.picDisplay.Left += Math.Abs(curX) / 2
            End If
            If curY < 0 Then
                Me.picDisplay.Top -= Math.Abs(curY) / 2
            ElseIf curY <> 0 Then
                If Me.picDisplay.Top + (Math.Abs(curY) / 2) > 2 Then curY = 2
                Me.picDisplay.Top += Math.Abs(curY) / 2
            End If
            Me.CheckExtents()

        End If
        lastPt.X = e.X
        lastPt.Y = e.Y

        Dim lastPt2 As Point
        lastPt2.X = e.X - Me.OffSetX
        lastPt2.Y = e.Y - Me.OffSetY
        e2 = New MouseEventArgs(e.Button, e.Clicks, lastPt2.X, lastPt2.Y, e.Delta)
        RaiseEvent DisplayMouseMove(e2)

    End Sub
    ''' <summary>
    ''' Keeps a right-drag from pulling the display more than 2 pixels right of or below its
    ''' container's origin; there is no matching lower limit here.
    ''' </summary>
    Private Sub CheckExtents()
        If Me.picDisplay.Left > 2 Then Me.picDisplay.Left = 2
        If Me.picDisplay.Top > 2 Then Me.picDisplay.Top = 2

    End Sub

    Private Sub picDisplay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDisplay.MouseDown
        Dim e2 As MouseEventArgs

        Dim lastPt As New Point
        lastPt.X = e.X - Me.OffSetX
        lastPt.Y = e.Y - Me.OffSetY
        e2 = New MouseEventArgs(e.Button, e.Clicks, lastPt.X, lastPt.Y, e.Delta)
        RaiseEvent DisplayMouseDown(e2)
    End Sub

    ''' <summary>
    ''' Writes the fields directly, so neither SetMaxScroll nor the ZoomFactor setter runs;
    ''' RedrawMap then repaints once at zoom 1.
    ''' </summary>
    Public Sub ResetPosition()
        m_OffsetX = 0
        m_OffsetY = 0
        m_ZoomFactor = 1
        RedrawMap()
    End Sub

    ''' <summary>
    ''' Order matters: SetPosition copies m_BMP, which RenderToDisplay has just rebuilt.
    ''' </summary>
    Public Sub RedrawMap()
        RenderToDisplay()
        SetPosition()
    End Sub
    ''' <summary>
    ''' Does nothing until a map has been loaded. Overlays are painted in call order onto a bitmap
    ''' of the map's size, so roads end up above bridges, labels and the scale bar. The display gets
    ''' a copy as its background. The old background is disposed only after it has been replaced, so
    ''' the control never holds a disposed image.
    ''' </summary>
    Public Overridable Sub RenderToDisplay()
        If Not m_FMP Is Nothing Then
            If Not Me.m_Rendered Then Exit Sub
            Dim bmp As Image = New Bitmap(m_FMP.Width, m_FMP.Height)
            Dim g As Graphics = Graphics.FromImage(bmp)

            m_FMP.Render(g, g.VisibleClipBounds, m_showPaths, False, m_ZoomFactor, m_ZoomFactor, 0, 0, True, True, False)
            Me.DrawBridges(g)
            Me.DrawLabels(g)
            Me.DrawScale(g)
            Me.DrawRoads(g)
            Dim oldBackground As Image = Me.picDisplay.BackgroundImage
            Me.picDisplay.BackgroundImage = New Bitmap(bmp)
            If Not oldBackground Is Nothing Then oldBackground.Dispose()
            Me.m_BMP = bmp
            g.Dispose()
            GC.Collect()
            m_Rendered = True
            RaiseEvent Rendered()

        End If

    End Sub

    ''' <summary>
    ''' Every road is drawn twice: a wide black casing first, then a narrower coloured line over it.
    ''' Primary roads get a 5-pixel casing and a 1-pixel yellow line; other roads get 4 and 2-pixel
    ''' brown. A missing road collection is replaced by an empty one so the loop can run.
    ''' </summary>
    Protected Sub DrawRoads(ByRef g As Graphics)

        Dim p As New Pen(Color.Brown, 2)
        Dim p2 As New Pen(Color.Black, 4)
        If m_FMP.Roads Is Nothing Then m_FMP.Roads = New FMPLib01.Roads
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        For Each r As FMPLib01.Road In m_FMP.Roads
            If r.RoadType = FMPLib01.FlexMapData.RoadType.Primary Then
                p.Width = 1
                p2.Width = 5
                p.Color = Color.Yellow
                p2.Color = Color.Black
            Else
                p.Width = 2
                p2.Width = 4
                p.Color = Color.Brown
                p2.Color = Color.Black
            End If
            g.DrawLine(p2, r.StartPoint, r.EndPoint)
            g.DrawLine(p, r.StartPoint, r.EndPoint)
        Next
        g.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
        p.Dispose()
        p2.Dispose()

    End Sub

    ''' <summary>
    ''' With no display image, the offsets are zeroed through the properties and nothing is copied.
    ''' Otherwise m_BMP is drawn at the current offsets into a fresh map-sized bitmap, so an offset
    ''' of -50 hides the first 50 columns. MapScroll is raised even when the copy fails.
    ''' </summary>
    Protected Sub SetPosition()
        If Me.picDisplay.Image Is Nothing Then
            Me.OffSetX = 0
            Me.OffSetY = 0
            Exit Sub
        End If
        If Not Me.m_Rendered Then Exit Sub

        Dim bmp As Image = New Bitmap(m_FMP.Width, m_FMP.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Try
            g.DrawImage(m_BMP, OffSetX, OffSetY)
            Me.picDisplay.Image = bmp.Clone
            g.Dispose()
            bmp.Dispose()
            GC.Collect()
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
        RaiseEvent MapScroll()

    End Sub

    ''' <summary>
    ''' Labels are only drawn when ShowLabels is on. Each label's text is turned into a path at its
    ''' x and y so its exact bounds are known. The box is widened by 1 pixel left and top and 2
    ''' right and bottom, filled with the label's background colour and outlined. A 6-pixel red
    ''' square centred on the box's top-left corner marks the label's anchor. The text is filled
    ''' last, anti-aliased.
    ''' </summary>
    Public Overridable Sub DrawLabels(ByVal g As Graphics)
        If Not Me.ShowLabels Then Exit Sub
        Dim f As New Font("arial", m_labelSize)
        Dim sb As New SolidBrush(m_labelColor)
        Try

            For Each l As FMPLib01.FlexMapData.MapLabel In FMPData.Labels
                Dim gp As New System.Drawing.Drawing2D.GraphicsPath
                Dim pt3 As New PointF(l.x, l.y)
                gp.AddString(l.text, FontFamily.GenericSerif, 0, m_labelSize, pt3, StringFormat.GenericDefault)
                Dim textRec As RectangleF = gp.GetBounds
                Dim br As New SolidBrush(l.backgroundColor)
                textRec.X -= 1
                textRec.Y -= 1
                textRec.Width += 3
                textRec.Height += 3
                'Start point
                Dim dotRect As New RectangleF(textRec.X - 3, textRec.Y - 3, 6, 6)
                Dim rb As New SolidBrush(Color.Red)
                Dim dotRect2 As New Rectangle(dotRect.X, dotRect.Y, dotRect.Width, dotRect.Height)
                g.FillRectangle(rb, dotRect)
                g.DrawRectangle(Pens.Black, dotRect2)
                rb.Dispose()
                Dim recOffset As New Rectangle(textRec.X, textRec.Y, _
                        textRec.Width, textRec.Height)

                g.FillRectangle(br, textRec)
                g.DrawRectangle(Pens.Black, recOffset)

                br.Dispose()
                Dim foreColorBrush As New SolidBrush(l.foreColor)

                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g.FillPath(foreColorBrush, gp)
                g.SmoothingMode = Drawing2D.SmoothingMode.Default
                foreColorBrush.Dispose()

            Next
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
        f.Dispose()

    End Sub
    ''' <summary>
    ''' Each bridge type has its own image taken from a picture box on the control, with magenta
    ''' made transparent. The draw point is moved back by half the image size so the image is
    ''' centred on the bridge. A 32 by 20 image at (100, 50) is drawn from (84, 40). The selected
    ''' bridge gets a filled ellipse behind it, starting 3 pixels up and left and 5 pixels larger
    ''' than the image.
    ''' </summary>
    Public Overridable Sub DrawBridges(ByVal g As Graphics)
        Dim b As FMPLib01.FlexMapData.Bridge
        Dim bmp As Bitmap
        Dim pnt As Object
        Try
            For Each b In FMPData.Bridges
                Dim pnt2 As New PointF(b.x, b.y)
                pnt = pnt2
                Select Case b.type
                    Case FMPLib01.FlexMapData.BridgeType.Eng_Temp
                        bmp = CType(Me.picTempBridge.Image, Bitmap)
                    Case FMPLib01.FlexMapData.BridgeType.Short_Span
                        bmp = CType(Me.picSmallBridge.Image, Bitmap)
                    Case FMPLib01.FlexMapData.BridgeType.Br_Heavy
                        bmp = CType(Me.picBridge.Image, Bitmap)
                    Case FMPLib01.FlexMapData.BridgeType.Ext_Heavy
                        bmp = CType(Me.picHeavyBridge.Image, Bitmap)
                End Select
                bmp.MakeTransparent(Color.FromArgb(255, 0, 255))
                pnt.x = pnt.x - (bmp.Width / 2)
                pnt.y = pnt.y - (bmp.Height / 2)
                If Me.BridgeSelected AndAlso Me.SelectedBridge.Equals(b) Then

                    Dim br As New SolidBrush(m_selectionColor)
                    Dim pnt3 As New PointF(pnt.x - 3, pnt.y - 3)
                    g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    g.FillEllipse(br, pnt3.X, pnt3.Y, bmp.Width + 5, bmp.Height + 5)
                    g.SmoothingMode = Drawing2D.SmoothingMode.Default
                End If
                g.DrawImage(bmp, pnt.x, pnt.y)

            Next
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try

    End Sub

    ''' <summary>
    ''' The bar runs from x 40 to 40 + PixelCount at y 40. Its translucent backing starts at x 30
    ''' and is PixelCount + 20 wide, with 60 as the minimum. With PixelCount 100, the bar spans 40
    ''' to 140 and the backing 30 to 150. The caption shows MilesPerPixelCount converted to a whole
    ''' number, followed by the unit name.
    ''' </summary>
    Public Overridable Sub DrawScale(ByRef g As Graphics)
        If Not m_ShowScale Then Exit Sub
        Try

            Dim pntZero As New Point(40, 40)
            Dim pntOffset As New Point(FMPData.MapScale.PixelCount + 40, 40)
            Dim scaleP As New Pen(Color.Yellow, 4)
            Dim recbg As New RectangleF(30, 30, pntOffset.X - 20, 30)
            If recbg.Width < 60 Then recbg.Width = 60
            Dim br As New SolidBrush(Color.FromArgb(100, 0, 0, 0))
            Dim milesVisible As Integer = FMPData.MapScale.MilesPerPixelCount
            g.FillRectangle(br, recbg)
            g.DrawRectangle(Pens.Black, New Rectangle(recbg.X, recbg.Y, recbg.Width, recbg.Height))
            g.DrawLine(scaleP, pntZero, pntOffset)
            g.DrawString(milesVisible & " " & FMPData.unitName, Me.Font, Brushes.Yellow, 45, 45)
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Lines are drawn every PixelCount pixels starting at 1, each as a 3-pixel translucent grey
    ''' band with a 1-pixel dark blue line over it. Cells are numbered from 0, and each number is
    ''' placed half a cell before its line. With PixelCount 50, lines fall at 1, 51, 101 and labels
    ''' 1 and 2 sit at x 26 and 76.
    ''' </summary>
    Public Overridable Sub DrawGrid(ByRef g As Graphics)
        If Not m_ShowGrid Then Exit Sub
        Try

            Dim lblText As Integer = 0
            Dim f As New Font(Me.Font.FontFamily, 12, FontStyle.Bold)
            Dim p As New Pen(Color.FromArgb(100, 210, 210, 210), 3)
            Dim currLine As Integer
            For currLine = 1 To FMPData.Width Step FMPData.MapScale.PixelCount
                g.DrawLine(p, currLine, 0, currLine, FMPData.Height)
                g.DrawLine(Pens.DarkBlue, currLine, 0, currLine, FMPData.Height)
                g.DrawString(lblText, f, Brushes.DarkBlue, currLine - (FMPData.MapScale.PixelCount / 2), 10)
                lblText += 1

            Next
            lblText = 0
            Dim currRow As Integer
            For currRow = 1 To FMPData.Height Step FMPData.MapScale.PixelCount
                g.DrawLine(p, 0, currRow, FMPData.Width, currRow)
                g.DrawLine(Pens.DarkBlue, 0, currRow, FMPData.Width, currRow)
                g.DrawString(lblText, f, Brushes.DarkBlue, 10, currRow - (FMPData.MapScale.PixelCount / 2))

                lblText += 1

            Next
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try


    End Sub
    ''' <summary>
    ''' Arrow keys pan by 10 pixels only while the border panel is active, and only those keys
    ''' return True and are consumed. Left raises OffSetX, which moves the map right to show its
    ''' left part. Going through the properties lets SetMaxScroll clamp the offset before
    ''' SetPosition redraws. The panel's gold colour means it has focus and black means it does not.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If Me.ActiveControl Is pnlBorder Then
            Select Case keyData

                Case Keys.Left
                    Me.OffSetX = Me.OffSetX + 10
                    Me.SetPosition()
                    Return True
                Case Keys.Right
                    Me.OffSetX = Me.OffSetX - 10
                    Me.SetPosition()
                    Return True
                Case Keys.Down
                    Me.OffSetY = Me.OffSetY - 10
                    Me.SetPosition()
                    Return True
                Case Keys.Up
                    Me.OffSetY = Me.OffSetY + 10
                    Me.SetPosition()
                    Return True
                Case Keys.Add
                Case Keys.Subtract
                ' Tab is not consumed, so the base class still moves focus onward after the
                ' highlight is cleared.
                Case Keys.Tab
                    Me.pnlBorder.BackColor = Color.Black
                Case Keys.Enter
                    RaiseEvent EnterPressed()
                Case Keys.Back
                    RaiseEvent BackspacePressed()
            End Select
        Else
            Me.pnlBorder.BackColor = Color.Black

        End If


        ' Tab from txtZoom or Shift+Tab from txtX lands focus on the panel, so keyboard panning
        ' can be reached from both directions of the tab order.
        If Me.ActiveControl Is txtZoom AndAlso keyData = Keys.Tab Then
            Me.pnlBorder.BackColor = Color.Gold
            pnlBorder.Select()
            Return True
        ElseIf Me.ActiveControl Is txtX AndAlso keyData.ToString = "Tab, Shift" Then
            Me.pnlBorder.BackColor = Color.Gold
            pnlBorder.Select()
            Return True
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If


    End Function

    Private Sub pnlBorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlBorder.Click
        Me.pnlBorder.BackColor = Color.Gold
        pnlBorder.Select()
    End Sub

    Private Sub picDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDisplay.Click
        Me.pnlBorder.BackColor = Color.Gold
        pnlBorder.Focus()
        pnlBorder.Select()

    End Sub

    ''' <summary>
    ''' Turns the highlight off when the panel loses focus.
    ''' </summary>
    Private Sub pnlBorder_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles pnlBorder.Validating
        Me.pnlBorder.BackColor = Color.Black

    End Sub

    ''' <summary>
    ''' Draws straight onto the screen through CreateGraphics, so the line lasts only until the
    ''' display next repaints.
    ''' </summary>
    Friend Sub DrawSimpleLine(ByVal fromPt As PointF, ByVal toPt As PointF, _
        ByVal lineColor As Color, ByVal width As Integer)
        Dim g As Graphics = Me.picDisplay.CreateGraphics()
        DrawSimpleLine(g, fromPt, toPt, lineColor, width)
        g.Dispose()
    End Sub
    ''' <summary>
    ''' The translation by the offsets lines map coordinates up with the shifted image. It stays on
    ''' g after return and adds to any earlier translation, so reusing the same g would shift twice.
    ''' </summary>
    Friend Sub DrawSimpleLine(ByVal g As Graphics, ByVal fromPt As PointF, _
           ByVal toPt As PointF, ByVal lineColor As Color, ByVal width As Integer)

        Try
            Dim p As New Pen(lineColor, width)
            g.TranslateTransform(Me.OffSetX, Me.OffSetY)
            g.DrawLine(p, fromPt.X, fromPt.Y, toPt.X, toPt.Y)
            p.Dispose()
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    Friend Sub DrawFeaturePath(ByVal gPath As System.Drawing.Drawing2D.GraphicsPath, _
        ByVal pathCol As Color, ByVal vertexColor As Color, ByVal vertexSize As Short)
        Dim g As Graphics = Me.picDisplay.CreateGraphics
        DrawFeaturePath(g, gPath, pathCol, vertexColor, vertexSize)
    End Sub
    ''' <summary>
    ''' On success g is disposed here, so the caller must not use it afterwards. Every point of the
    ''' path also gets a vertex square in vertexColor.
    ''' </summary>
    Friend Sub DrawFeaturePath(ByRef g As Graphics, ByVal gPath As System.Drawing.Drawing2D.GraphicsPath, _
        ByVal pathCol As Color, ByVal vertexColor As Color, ByVal vertexSize As Short)

        Try
            Dim p As New Pen(pathCol)
            g.TranslateTransform(Me.OffSetX, Me.OffSetY)
            g.DrawPath(p, gPath) 'Draw the whole path
            p.Color = vertexColor
            For Each pnt As PointF In gPath.PathPoints
                Me.DrawVertex(g, pnt, vertexSize, vertexColor)

            Next
            g.Dispose()
        Catch ex As ArgumentException
            'Silently ignore argument exceptions caused by partially deleted, or zero-point paths
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the viewer's configured outline colour, vertex colour and vertex size.
    ''' </summary>
    Public Sub DrawFeaturePath(ByVal gPath As System.Drawing.Drawing2D.GraphicsPath)
        DrawFeaturePath(gPath, m_FeaturePathOutlineColor, m_VertexColor, m_VertexSize)
    End Sub
    ''' <summary>
    ''' The square is centred on the point: size 3 at (10, 10) gives a box from (8.5, 8.5), 3 pixels
    ''' on each side.
    ''' </summary>
    Public Sub DrawVertex(ByVal g As Graphics, ByVal pnt As _
        PointF, ByVal vertexSize As Short, ByVal vertexColor As Color)
        Dim p As New Pen(vertexColor)
        g.DrawRectangle(p, CSng(pnt.X - vertexSize / 2), CSng(pnt.Y - vertexSize / 2), vertexSize, vertexSize)
    End Sub
#End Region

#Region " Properties "

    ''' <summary>
    ''' Only stored; the grid is not redrawn by this setter.
    ''' </summary>
    Public Property ShowGrid() As Boolean
        Get
            Return m_ShowGrid
        End Get
        Set(ByVal Value As Boolean)
            m_ShowGrid = Value
        End Set
    End Property

    ''' <summary>
    ''' Out-of-range values are clamped, not rejected, e.g. 5 becomes 2, and every set redraws the
    ''' map.
    ''' </summary>
    Protected Property ZoomFactor() As Single
        Get
            Return m_ZoomFactor
        End Get
        Set(ByVal Value As Single)

            If Value > c_MaximumZoom Then Value = c_MaximumZoom
            If Value < c_MinimumZoom Then Value = c_MinimumZoom
            m_ZoomFactor = Value
            RedrawMap()
        End Set
    End Property

    Public Property ShowScale() As Boolean
        Get
            Return m_ShowScale
        End Get
        Set(ByVal Value As Boolean)
            m_ShowScale = Value
            RedrawMap()

        End Set
    End Property
    ''' <summary>
    ''' Setting this alone does not change SelectedBridge; DrawBridges highlights only when both
    ''' agree.
    ''' </summary>
    Public Property BridgeSelected() As Boolean
        Get
            Return m_bridgeSelected
        End Get
        Set(ByVal Value As Boolean)
            m_bridgeSelected = Value
        End Set
    End Property
    ''' <summary>
    ''' Assigning Nothing clears the selection flag and any bridge sets it, keeping the two in step.
    ''' </summary>
    Public Property SelectedBridge() As FMPLib01.FlexMapData.Bridge
        Get
            Return m_selectedBridge
        End Get
        Set(ByVal Value As FMPLib01.FlexMapData.Bridge)
            m_selectedBridge = Value
            If m_selectedBridge Is Nothing Then m_bridgeSelected = False Else m_bridgeSelected = True

        End Set
    End Property

    ''' <summary>
    ''' Label settings take effect at the next RenderToDisplay, since these setters do not redraw.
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

    Public Property ShowPaths() As Boolean
        Get
            Return m_showPaths
        End Get
        Set(ByVal Value As Boolean)
            m_showPaths = Value
            RedrawMap()
        End Set
    End Property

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

    Protected Property BMP() As Bitmap
        Get
            Return m_BMP
        End Get
        Set(ByVal value As Bitmap)
            m_BMP = value
        End Set
    End Property
    ''' <summary>
    ''' Every change is clamped by SetMaxScroll, so a value read back may differ from the one
    ''' assigned.
    ''' </summary>
    Friend Property OffSetX() As Integer
        Get
            Return m_OffsetX
        End Get
        Set(ByVal Value As Integer)
            m_OffsetX = Value
            SetMaxScroll()
        End Set
    End Property
    ''' <summary>
    ''' Exposed as Short while stored as Integer, so the value is narrowed to Short when read.
    ''' </summary>
    Friend Property OffSetY() As Short
        Get
            Return CType(m_OffsetY, Short)
        End Get
        Set(ByVal Value As Short)
            m_OffsetY = Value
            SetMaxScroll()
        End Set
    End Property
    ''' <summary>
    ''' Nothing is ignored and the current map is kept. A new map gets a blank m_BMP and is marked
    ''' rendered so RenderToDisplay will draw it; unlike OpenMap, the display size is left as it is.
    ''' </summary>
    Public Property FMPData() As FMPLib01.FlexMapData
        Get
            Return m_FMP
        End Get
        Set(ByVal Value As FMPLib01.FlexMapData)
            If Value Is Nothing Then Exit Property
            m_FMP = Value
            m_BMP = New Bitmap(m_FMP.Width, m_FMP.Height)
            Me.m_Rendered = True
            RenderToDisplay()

        End Set
    End Property
    Public Property FeaturePathOutlineColor() As Color
        Get
            Return m_FeaturePathOutlineColor
        End Get
        Set(ByVal Value As Color)
            m_FeaturePathOutlineColor = Value
        End Set
    End Property
    Public Property VertexColor() As Color
        Get
            Return m_VertexColor
        End Get
        Set(ByVal Value As Color)
            m_VertexColor = Value
        End Set
    End Property
    Public Property VertexSize() As Short
        Get
            Return m_VertexSize
        End Get
        Set(ByVal Value As Short)
            m_VertexSize = Value
        End Set
    End Property

    Public ReadOnly Property MapBitmap() As Bitmap
        Get
            Return m_BMP
        End Get
    End Property

#End Region

#Region " Subs "

    ''' <summary>
    ''' A fresh FlexMapData is created only to call OpenMap, and the object that OpenMap returns
    ''' replaces it.
    ''' </summary>
    Public Sub OpenMap(ByVal filePath As String)

        m_FMP = New FMPLib01.FlexMapData
        m_FMP = m_FMP.OpenMap(filePath, True)
        m_BMP = New Bitmap(m_FMP.Width, m_FMP.Height)
        ' The display takes the map's size; SetMaxScroll limits the arrow-key offsets by the
        ' visible part of it, and a right-drag moves the display itself.
        Me.picDisplay.Width = m_BMP.Width
        Me.picDisplay.Height = m_BMP.Height
        Me.m_Rendered = True
        RenderToDisplay()

    End Sub

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Selecting the panel at load lets the arrow keys pan straight away.
    ''' </summary>
    Private Sub FlexMapViewerC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pnlBorder.Select()
    End Sub

    ''' <summary>
    ''' Stretches the whole composed map to fill g's visible area, ignoring the offsets and zoom;
    ''' any failure is swallowed and nothing is drawn.
    ''' </summary>
    Public Sub DrawScaledMap(ByVal g As Graphics)
        Try
            g.DrawImage(m_BMP, g.VisibleClipBounds)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs on every OffSetX or OffSetY assignment. The first clamp rejects positive offsets, so
    ''' the map's top-left corner never moves right of or below the panel's.
    ''' </summary>
    Public Overridable Sub SetMaxScroll()
        If Not (Me.m_Rendered) Then
            Me.m_OffsetX = 0
            Me.m_OffsetY = 0
            Exit Sub
        End If
        If m_OffsetX > 0 Then m_OffsetX = 0
        If m_OffsetY > 0 Then m_OffsetY = 0
        ' Offsets stay within -(map size - visible area)..0, so the map edge never moves inside
        ' the border panel's edge. Example: a map 1000 wide in a panel 462 wide allows OffsetX
        ' from -538 to 0.
        Dim visible As Size = pnlBorder.ClientSize
        If m_OffsetX < (-1 * (m_FMP.Width - visible.Width)) Then m_OffsetX = -1 * (m_FMP.Width - visible.Width)
        If m_OffsetY < (-1 * (m_FMP.Height - visible.Height)) Then m_OffsetY = -1 * (m_FMP.Height - visible.Height)
        ' This must come after the lower-bound check. When the visible area is larger than the
        ' map, that bound is positive and pushes the offset above zero, so it is reset here.
        If visible.Width > m_FMP.Width Then m_OffsetX = 0
        If visible.Height > m_FMP.Height Then m_OffsetY = 0
    End Sub

    ''' <summary>
    ''' Resets the highlight to black on any layout pass, whatever the current focus.
    ''' </summary>
    Private Sub pnlBorder_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles pnlBorder.Layout
        Me.pnlBorder.BackColor = Color.Black
    End Sub

#End Region
End Class
