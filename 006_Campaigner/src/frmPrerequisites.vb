' Shows, for a campaign item picked in the object browser, a diagram of the items linked to it.
' The item sits as a yellow label a third of the way across the picture box. Related rules,
' resources, objectives, units, installations or victory conditions are stacked in columns and
' joined to it by blue lines. Setting GameData hands the game data to the browser and fills it. A
' selection then reaches DrawForItem, which dispatches on the object's runtime type to an overload
' that rebuilds the two shared collections of labels and lines and invalidates the picture box.
' The Paint handler alone reads those collections, drawing the lines first and then the labels
' through DrawItem.
Imports cmplib01

Public Class frmPrerequisites
    ''' <summary>
    ''' Game data that the DrawForItem overloads search. It must be set through GameData before a
    ''' selection is drawn; otherwise reading its tables throws and the exception goes to
    ''' HandleException.
    ''' </summary>
    Private ptrCGD As CampaignerGameData
    ''' <summary>
    ''' Labels painted by picClient_Paint, each holding its text, position, colours and the object
    ''' it stands for. Every DrawForItem overload replaces this collection and adds the selected
    ''' item's own label last, so that label is painted over any label it overlaps.
    ''' </summary>
    Private HotPoints As New Collection
    ''' <summary>
    ''' Connector lines from the selected item's point to each related label. They are replaced
    ''' together with HotPoints and painted before them, so labels cover the line ends.
    ''' </summary>
    Private drawLines As New Collection
    Public Property GameData() As CampaignerGameData
        Get
            Return ptrCGD
        End Get
        Set(ByVal value As CampaignerGameData)
            ' The pointer is stored before the browser is filled, so the form holds the same game
            ' data the browser lists from.
            ptrCGD = value
            obdObjects.campaignerGameData = ptrCGD
            obdObjects.ListItems()
        End Set
    End Property

    Private Sub obdObjects_ItemSelected(ByRef obj As Object, ByRef objectType As CampaignerObjectType_cot) Handles obdObjects.ItemSelected
        ' A Nothing selection is ignored, leaving the last diagram on screen.
        If Not obj Is Nothing Then
            DrawForItem(obj)
        End If
    End Sub
    ''' <summary>
    ''' Dispatches on the runtime type. Each DirectCast gives the call a static type, so the
    ''' compiler binds it to the matching overload instead of back to this one. The first TypeOf
    ''' test that matches wins, and an object of any other type draws nothing, so the previous
    ''' diagram stays.
    ''' </summary>
    Private Sub DrawForItem(ByVal obj As Object)
        If TypeOf obj Is UnitType Then
            DrawForItem(DirectCast(obj, UnitType))
        ElseIf TypeOf obj Is ObjectiveType Then
            DrawForItem(DirectCast(obj, ObjectiveType))
        ElseIf TypeOf obj Is RuleType Then
            DrawForItem(DirectCast(obj, RuleType))
        ElseIf TypeOf obj Is ResourceType Then
            DrawForItem(DirectCast(obj, ResourceType))
        End If
    End Sub
    ''' <summary>
    ''' Lays out a unit type: its label at a third of the picture width and y 37, with the rules it
    ''' carries listed down the left edge from (5, 25), one every 24 pixels. For a 300-pixel-wide
    ''' box the unit sits at (100, 37) and its third rule at (5, 73).
    ''' </summary>
    Private Sub DrawForItem(ByVal unit As UnitType)

        Try
            ' Width / 3 is a Double, and CInt rounds it to the nearest integer, halves to even: a
            ' width of 400 gives 133.33, then 133.
            Dim tmploc As New Point(CInt(picClient.Width / 3), 37)
            Dim listLoc As New Point(5, 25)
            'draw the item's rules
            HotPoints = New Collection
            drawLines = New Collection()
            Dim g1 As GroundChitType = unit
            ' Each carried rule is matched by RuleName against every entry of the global rule
            ' table, so the label refers to the global RuleType rather than the unit's own
            ' instance. A name with no entry is not drawn, and a name held by several entries is
            ' drawn once per entry.
            For Each rul As RuleType In g1.GCRules
                Dim ky As String
                For Each ky In ptrCGD.RuleTypes_g.HT.Keys
                    Dim ruler As RuleType = ptrCGD.RuleTypes_g.Item(ky)
                    If rul.RuleName = ruler.RuleName Then
                        drawLines.Add(New line(tmploc, listLoc, Color.Blue))
                        Dim h As New HotPoint
                        h.obj = ruler
                        h.name = ruler.RuleName
                        h.location = listLoc
                        h.forecolor = Color.Black
                        h.backcolor = Color.AliceBlue
                        HotPoints.Add(h)
                        ' Steps down 24 pixels per label; nothing wraps, so a long list can run
                        ' past the bottom of a short picture box.
                        listLoc = New Point(listLoc.X, listLoc.Y + 24)
                    End If
                Next
            Next
            ' The selected item's label is added after all related ones so it is drawn last.
            Dim hot As New HotPoint
            With hot
                .backcolor = Color.Yellow
                .forecolor = Color.Black
                .location = tmploc
                .name = unit.Name
                .obj = unit
            End With
            HotPoints.Add(hot)
            ' Invalidate only schedules a repaint; picClient_Paint then draws from the new
            ' collections.
            picClient.Invalidate()
        Catch ex As Exception
            HandleException("frmPrerequisites.Draw", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Lays out an objective type in two columns. Its rules and then its resources share the left
    ''' column from (5, 37) in one run of 24-pixel steps. The installation chits built from it fill
    ''' a column starting at three quarters of the width. With two rules and one resource, the
    ''' resource lands at (5, 85).
    ''' </summary>
    Private Sub DrawForItem(ByVal inst As ObjectiveType)

        Try
            Dim tmploc As New Point(CInt(picClient.Width / 3), 25)
            Dim listLoc As New Point(5, 37)
            'draw the item's rules
            HotPoints = New Collection
            drawLines = New Collection()
            Dim g1 As GroundChitType = inst
            For Each rul As RuleType In g1.GCRules
                Dim ky As String
                For Each ky In ptrCGD.RuleTypes_g.HT.Keys
                    Dim ruler As RuleType = ptrCGD.RuleTypes_g.Item(ky)
                    If rul.RuleName = ruler.RuleName Then
                        drawLines.Add(New line(tmploc, listLoc, Color.Blue))
                        Dim h As New HotPoint
                        h.obj = ruler
                        h.name = ruler.RuleName
                        h.location = listLoc
                        h.forecolor = Color.Black
                        h.backcolor = Color.AliceBlue
                        HotPoints.Add(h)
                        listLoc = New Point(listLoc.X, listLoc.Y + 24)
                    End If
                Next
            Next
            'draw the resources
            For Each ky As String In inst.ObjectiveResources.HT.Keys
                ' The label keeps the objective's own Resource object, not the matching global
                ' ResourceType. The global table only decides whether a label is drawn, once per
                ' entry with the same name.
                Dim reso As Resource = inst.ObjectiveResources.Item(ky)
                For Each kr As String In ptrCGD.ResourceTypes_g.HT.Keys
                    Dim resot As ResourceType = ptrCGD.ResourceTypes_g.Item(kr)
                    If reso.ResourceName = resot.ResourceName Then
                        drawLines.Add(New line(tmploc, listLoc, Color.Blue))
                        Dim h As New HotPoint
                        h.obj = reso
                        h.name = reso.ResourceName
                        h.location = listLoc
                        h.forecolor = Color.Black
                        h.backcolor = Color.BlanchedAlmond
                        HotPoints.Add(h)
                        listLoc = New Point(listLoc.X, listLoc.Y + 24)
                    End If
                Next
            Next
            'draw the installations
            listLoc = New Point(CInt(picClient.Width - (picClient.Width / 4)), 37)
            For Each unt As ChitMember In ptrCGD.Chits
                ' Only chits of the Objective class are cast to InstallationChit. A chit is listed
                ' when its ptrInstallation equals this objective type by Equals.
                If unt.UnitType = GroundChitClass_cgd.Objective Then
                    Dim inob As InstallationChit = unt
                    If inob.ptrInstallation.Equals(inst) Then
                        drawLines.Add(New line(tmploc, listLoc, Color.Blue))
                        Dim h As New HotPoint
                        h.obj = unt
                        h.location = listLoc
                        h.name = unt.Name
                        h.forecolor = Color.Black
                        h.backcolor = Color.LightSeaGreen
                        HotPoints.Add(h)
                        listLoc = New Point(listLoc.X, listLoc.Y + 24)
                    End If
                End If
            Next
            Dim hot As New HotPoint
            With hot
                .backcolor = Color.Yellow
                .forecolor = Color.Black
                .location = tmploc
                .name = inst.Name
                .obj = inst
            End With
            HotPoints.Add(hot)
            picClient.Invalidate()
        Catch ex As Exception
            HandleException("frmPrerequisites.Draw", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Lays out a resource type with every related item in one column at three quarters of the
    ''' width from y 37. Its own label sits at a third of the width, so all lines run rightwards.
    ''' The order is consuming rules, then objective types holding the resource, then faction
    ''' victory conditions targeting it.
    ''' </summary>
    Private Sub DrawForItem(ByVal res As ResourceType)

        Try
            'draw the rules that use this resource
            Dim tmploc As New Point(CInt(picClient.Width / 3), 25)
            Dim listLoc As New Point(CInt(picClient.Width - (picClient.Width / 4)), 37)
            HotPoints = New Collection
            drawLines = New Collection
            Dim ky As String
            For Each ky In ptrCGD.RuleTypes_g.HT.Keys
                Dim ruler As RuleType = ptrCGD.RuleTypes_g.Item(ky)
                If TypeOf ruler Is ResourceConsumingRuleType Then
                    Dim crt As ResourceConsumingRuleType = CType(ruler, ResourceConsumingRuleType)
                    ' A rule is listed once per cost naming this resource, so a rule with two such
                    ' costs appears twice.
                    For Each ct As ResourceCost In crt.Costs
                        If ct.ResourceTypeName = res.ResourceName Then
                            drawLines.Add(New line(tmploc, listLoc, Color.Blue))
                            Dim h As New HotPoint
                            h.obj = ruler
                            h.location = listLoc
                            h.name = ruler.RuleName
                            h.forecolor = Color.Black
                            h.backcolor = Color.LightSeaGreen
                            HotPoints.Add(h)
                            listLoc = New Point(listLoc.X, listLoc.Y + 24)
                        End If
                    Next
                End If
            Next
            For Each inst As ObjectiveType In ptrCGD.ObjectiveTypes
                For Each kr As String In inst.ObjectiveResources.HT.Keys
                    Dim resot As Resource = inst.ObjectiveResources.Item(kr)
                    If resot.ResourceName = res.ResourceName Then
                        drawLines.Add(New line(tmploc, listLoc, Color.Blue))
                        Dim h As New HotPoint
                        h.obj = inst
                        h.name = inst.Name
                        h.location = listLoc
                        h.forecolor = Color.Black
                        h.backcolor = Color.LightSeaGreen
                        HotPoints.Add(h)
                        listLoc = New Point(listLoc.X, listLoc.Y + 24)
                    End If
                Next
            Next
            'draw the victory conditions
            For Each ky In ptrCGD.Faction_g.HT.Keys
                Dim fact As Faction = ptrCGD.Faction_g.Item(ky)
                For Each vc As IVictoryCondition In fact.FactionVictoryConditions
                    ' Only resource-class victory conditions are cast to ResourceVictoryCondition.
                    ' They are matched on the name of their target resource type, and the label
                    ' keeps the condition itself.
                    If vc.VCType = VictoryConditionClass_cgd.Resource Then
                        Dim rvc As ResourceVictoryCondition = CType(vc, ResourceVictoryCondition)
                        If rvc.TargetResourceType.ResourceName = res.ResourceName Then
                            drawLines.Add(New line(tmploc, listLoc, Color.Blue))
                            Dim h As New HotPoint
                            h.obj = vc
                            h.location = listLoc
                            h.name = vc.VictoryConditionName
                            h.forecolor = Color.Black
                            h.backcolor = Color.LightSkyBlue
                            HotPoints.Add(h)
                            listLoc = New Point(listLoc.X, listLoc.Y + 24)
                        End If
                    End If
                Next
            Next
            Dim hot As New HotPoint
            With hot
                .backcolor = Color.Yellow
                .forecolor = Color.Black
                .location = tmploc
                .name = res.ResourceName
                .obj = res
            End With
            HotPoints.Add(hot)
            picClient.Invalidate()
        Catch ex As Exception
            HandleException("frmPrerequisites.Draw", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out a rule. The resource types it consumes come first, only when it is a
    ''' resource-consuming rule. The objective types and then the unit types that carry a rule of
    ''' the same name follow in the same left column. Labels for objectives and units differ only in
    ''' background colour.
    ''' </summary>
    Private Sub DrawForItem(ByVal rul As RuleType)

        Try
            Dim tmploc As New Point(CInt(picClient.Width / 3), 25)
            Dim listLoc As New Point(5, 37)
            'draw the item's resources
            'draw the objectives and units that use this rule
            HotPoints = New Collection
            drawLines = New Collection
            If TypeOf rul Is ResourceConsumingRuleType Then
                Dim crt As ResourceConsumingRuleType = CType(rul, ResourceConsumingRuleType)
                For Each ct As ResourceCost In crt.Costs
                    Dim ky As String
                    For Each ky In ptrCGD.ResourceTypes_g.HT.Keys
                        Dim ruler As ResourceType = ptrCGD.ResourceTypes_g.Item(ky)
                        If ct.ResourceTypeName = ruler.ResourceName Then
                            drawLines.Add(New line(tmploc, listLoc, Color.Blue))
                            Dim h As New HotPoint
                            h.obj = ruler
                            h.name = ruler.ResourceName
                            h.forecolor = Color.Black
                            h.backcolor = Color.AliceBlue
                            h.location = listLoc
                            HotPoints.Add(h)
                            listLoc = New Point(listLoc.X, listLoc.Y + 24)
                        End If
                    Next
                Next
            End If
            ' Matching is by RuleName, so any type holding a rule with this name is listed,
            ' whichever instance it holds.
            For Each inst As ObjectiveType In ptrCGD.ObjectiveTypes
                Dim g1 As GroundChitType = inst
                For Each ru As RuleType In g1.GCRules
                    If ru.RuleName = rul.RuleName Then
                        drawLines.Add(New line(tmploc, listLoc, Color.Blue))
                        Dim h As New HotPoint
                        h.obj = inst
                        h.name = inst.Name
                        h.backcolor = Color.LightSeaGreen
                        h.forecolor = Color.Black
                        h.location = listLoc
                        HotPoints.Add(h)
                        listLoc = New Point(listLoc.X, listLoc.Y + 24)
                    End If
                Next
            Next
            For Each unt As UnitType In ptrCGD.UnitTypes
                Dim g1 As GroundChitType = unt
                For Each ru As RuleType In g1.GCRules
                    If ru.RuleName = rul.RuleName Then
                        drawLines.Add(New line(tmploc, listLoc, Color.Blue))
                        Dim h As New HotPoint
                        h.obj = unt
                        h.name = unt.Name
                        h.backcolor = Color.AntiqueWhite
                        h.forecolor = Color.Black
                        h.location = listLoc
                        HotPoints.Add(h)
                        listLoc = New Point(listLoc.X, listLoc.Y + 24)
                    End If
                Next
            Next
            Dim hot As New HotPoint
            With hot
                .backcolor = Color.Yellow
                .forecolor = Color.Black
                .location = tmploc
                .name = rul.RuleName
                .obj = rul
            End With
            HotPoints.Add(hot)
            picClient.Invalidate()
        Catch ex As Exception
            HandleException("frmPrerequisites.Draw", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Paints one label. The text is turned into a 12-unit serif path at the location, and its
    ''' bounds, grown 1 pixel left and up and 2 right and down, give the filled and outlined box. A
    ''' 6 by 6 red square is centred on the box's top-left corner and painted first, so the box
    ''' covers its lower-right quarter. The text is filled last with anti-aliasing on.
    ''' </summary>
    Private Sub DrawItem(ByRef g As Graphics, ByVal text As String, ByVal location As Point, ByVal forecolor As Color, ByVal backcolor As Color, ByRef obj As Object)
        Try
            Dim p As New Drawing2D.GraphicsPath
            Dim sf As New PointF(CSng(location.X), CSng(location.Y))
            ' Style 0 is the regular font style; GetBounds then measures the path of the drawn
            ' glyphs.
            p.AddString(text, FontFamily.GenericSerif, 0, 12, location, StringFormat.GenericDefault)
            Dim bounds As RectangleF = p.GetBounds
            Dim sb2 As New SolidBrush(backcolor)
            bounds.X = bounds.X - 1
            bounds.Y = bounds.Y - 1
            bounds.Width = bounds.Width + 3
            bounds.Height = bounds.Height + 3
            Dim redsq As New RectangleF(bounds.X - 3, bounds.Y - 3, 6, 6)
            Dim redb2 As New SolidBrush(Color.Red)
            Dim redr As New Rectangle(CInt(redsq.X), CInt(redsq.Y), CInt(redsq.Width), CInt(redsq.Height))
            g.FillRectangle(redb2, redsq)
            g.DrawRectangle(Pens.Black, redr)
            redb2.Dispose()
            ' The fill uses the float bounds while the outline uses a copy rounded to integers, so
            ' the border can sit up to half a pixel off the fill.
            Dim namerect As New Rectangle(CInt(bounds.X), CInt(bounds.Y), CInt(bounds.Width), CInt(bounds.Height))
            g.FillRectangle(sb2, bounds)
            g.DrawRectangle(Pens.Black, namerect)
            sb2.Dispose()
            Dim b As New SolidBrush(forecolor)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.FillPath(b, p)
            ' Resetting the smoothing mode keeps anti-aliasing from spreading to the lines and
            ' boxes painted after this label.
            g.SmoothingMode = Drawing2D.SmoothingMode.Default
            b.Dispose()
            p.Dispose()
        Catch ex As Exception
            HandleException("frmPrerequisites.Draw", ex)
        End Try
    End Sub
    Private Sub DrawItem(ByRef g As Graphics, ByVal hot As HotPoint)
        Me.DrawItem(g, hot.name, hot.location, hot.forecolor, hot.backcolor, hot.obj)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing a modal form keeps this instance and its data for the next time it is
        ' shown.
        Me.Close()
    End Sub
    Private Sub JumpToHotPoint(ByVal location As Point)
        Try
        Catch ex As Exception
            HandleException("frmPrerequisites.Jump", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Repaints the whole diagram on every Paint: clear, then all lines, then all labels in the
    ''' order they were added. Labels therefore cover line ends, and the selected item, added last,
    ''' is on top.
    ''' </summary>
    Private Sub picClient_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picClient.Paint
        Dim g As Graphics = e.Graphics
        g.Clear(picClient.BackColor)
        Dim ln As line
        For Each ln In drawLines
            ' Each pen is disposed right after its line, since the colour can differ per line.
            Using linePen As New Pen(ln.lineColor)
                g.DrawLine(linePen, ln.endLocation, ln.startLocation)
            End Using
        Next
        Dim h As HotPoint
        For Each h In HotPoints
            DrawItem(g, h)
        Next
    End Sub
End Class
