' Displays and edits the selected chit of a campaign game in a Windows Forms user control.
' Gradient bars compare the chit's size, zone of control, speed and point values against maxima
' gathered from every chit, and a tree lists its base properties, rules, resources, waypoints and
' members. The host sets GameData, MapData and PixelsPerOneMile, calls
' PopulateStatisticBenchmarks, then calls ShowSelectedChitProperties. That method builds the
' shared rows and hands off to the installation or battlegroup Populate overload. The orders combo
' box and the waypoint popup menu write changes straight into the battlegroup and its waypoints,
' kept in step through firstWaypointNode, and events ask the host to redraw or show rule ranges.
Option Strict Off
Imports System.Drawing.Drawing2D
Public Class ctlSelectedChitProperties
    'raised when a click on a rule occurs
    Event ShowRuleRange(ruleio As cmplib01.Rule)
    Event ResourceSelected(res As cmplib01.ResourcePoolItem)
    Event ShowRuleDetails(ruleio As cmplib01.Rule)
    Event ShowResourceDetails(res As cmplib01.ResourcePoolItem)
    ''' <summary>
    ''' Raised after waypoints are removed from the selected battlegroup so the host can repaint the
    ''' map.
    ''' </summary>
    Event RedrawRequest()

    ''' <summary>
    ''' Game whose chits are scanned for benchmarks and whose selected player and faction decide
    ''' which chits may be shown; it is replaced on every ShowSelectedChitProperties call.
    ''' </summary>
    Private ptrCurrentGame As cmplib01.CampaignerGameData
    ''' <summary>
    ''' Chit being shown. PopulateBaseProperties sets it back to Nothing when a non-moderator
    ''' player's selected faction does not own it, and the combo and menu handlers read it and cast
    ''' it to a battlegroup.
    ''' </summary>
    Private ptrSelectedChit As cmplib01.ChitMember
    Private _mapdata As FMPLib01.FlexMapData
    Private unitReadOnly As Boolean
    Private populatingOrdersList As Boolean
    ''' <summary>
    ''' Denominators for the bars, filled by PopulateStatisticBenchmarks; all four start at zero, so
    ''' that scan has to run before a chit is shown for the bar ratios to mean anything.
    ''' </summary>
    Private BiggestSize As Single
    Private FastestSpeed As Single
    Private BiggestZOC As Single
    Private HighestMaxPV As Integer
    ''' <summary>
    ''' Tree node of the first listed waypoint of the shown battlegroup, or Nothing; it lets the
    ''' orders combo box and the popup menu keep the unit order and the first waypoint's order text
    ''' in step.
    ''' </summary>
    Private firstWaypointNode As cmplib01.CampaignerItemTreeNode

    ''' <summary>
    ''' Also overwritten by ShowSelectedChitProperties; PopulateStatisticBenchmarks reads it, so it
    ''' must be set before that call.
    ''' </summary>
    Public Property GameData() As cmplib01.CampaignerGameData
        Get
            Return ptrCurrentGame
        End Get
        Set(ByVal Value As cmplib01.CampaignerGameData)
            ptrCurrentGame = Value
        End Set
    End Property
    ''' <summary>
    ''' When left Nothing, the terrain row is left out of the property tree.
    ''' </summary>
    Public WriteOnly Property MapData() As FMPLib01.FlexMapData
        Set(ByVal Value As FMPLib01.FlexMapData)
            _mapdata = Value
        End Set
    End Property
    ''' <summary>
    ''' Scans every chit in the game for the largest size and zone of control and, among
    ''' battlegroups only, the highest movement speed and deployed point value; these later serve as
    ''' the full-length mark of each bar. For example, chit sizes 200 and 1500 leave BiggestSize at
    ''' 1500, which the cap below turns into 1000.
    ''' </summary>
    Public Sub PopulateStatisticBenchmarks()
        Try
            ' Reset first so a rescan after chits change or are removed can lower the maxima.
            BiggestSize = 0.0
            FastestSpeed = 0.0
            BiggestZOC = 0.0
            HighestMaxPV = 0

            'Look through all chits and find the biggest deployed units, fastest movement speed and greatest zoc

            For Each mem As cmplib01.ChitMember In ptrCurrentGame.Chits
                If mem.Size > BiggestSize Then
                    BiggestSize = mem.Size
                End If

                If mem.ZOC > BiggestZOC Then
                    BiggestZOC = mem.ZOC
                End If
                ' Speed and deployed PV exist only on battlegroups, so installations and other
                ' chits leave those two maxima untouched.
                If mem.UnitType = cmplib01.GroundChitClass_cgd.Battlegroup Then
                    If CType(mem, cmplib01.BattlegroupChit).movementSpeed > FastestSpeed Then
                        FastestSpeed = CType(mem, cmplib01.BattlegroupChit).movementSpeed()
                    End If

                    If CType(mem, cmplib01.BattlegroupChit).deployedpointvalue > HighestMaxPV Then
                        HighestMaxPV = CType(mem, cmplib01.BattlegroupChit).deployedpointvalue
                    End If
                End If
            Next
        Catch ex As Exception
            ' An exception partway through leaves the maxima found so far in place.
            Call modUnexpectedExceptionHandler.HandleException(Me.Name, ex)
        End Try
        ' Applied after the Try so the cap holds even when the scan fails; larger chits then get a
        ' size ratio above 1, which PopulateBaseProperties clamps.
        If BiggestSize > 1000 Then BiggestSize = 1000.0
    End Sub

    ''' <summary>
    ''' Map scale used by WayLength to turn summed pixel distances into miles; it stays zero until
    ''' the host sets it.
    ''' </summary>
    Private m_PixelsPerOneMile As Single
    Public Property PixelsPerOneMile() As Single
        Get
            Return m_PixelsPerOneMile
        End Get
        Set(ByVal Value As Single)
            m_PixelsPerOneMile = Value
        End Set
    End Property
    ''' <summary>
    ''' Resets the panel to its empty state: the name box shows ChitNameText, the tree is emptied,
    ''' and each bar is repainted as a blank strip carrying only its caption.
    ''' </summary>
    Public Sub ClearSelectedList(Optional ByVal ChitNameText As String = "<none>")
        Try
            txtSelectedChitName.Text = ChitNameText
            tvwProperties.Nodes.Clear()
            ' The combo box is not disabled here; the installation Populate disables it and the
            ' battlegroup Populate re-enables it.
            cboOrders.Text = "<none>"
            Call ClearBar(picSize, "Size")
            Call ClearBar(picZOC, "Zone Of Control")
            Call ClearBar(picMaxPointValue, "Maximum PV")
            Call ClearBar(picCurrentPVPercent, "Current PV")
            Call ClearBar(picSpeed, "Movement Speed")
            lblDescription.Text = "No description"
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Paints a horizontal red-to-green gradient bar and writes text over it in yellow, then puts
    ''' the new bitmap into target. The bar's length is strength times the width of picSize, less 6
    ''' pixels. With picSize 206 pixels wide, a strength of 0.5 gives a 97-pixel bar and 1 gives
    ''' 200.
    ''' </summary>
    Private Sub drawBar(ByVal strength As Single, ByVal target As PictureBox, ByVal text As String)
        Dim rect As New RectangleF(1, 1, (picSize.Width * strength) - 6, 14)
        Dim display As Image = New Bitmap(target.Width, target.Height)
        Dim randomEnviron As Graphics = Graphics.FromImage(display)
        Dim fillbrush As System.Drawing.Drawing2D.LinearGradientBrush
        Try
            ' The gradient spans only the filled rectangle, so every bar runs from red to green
            ' whatever its length. A strength small enough to give a width of zero or less, such
            ' as 0.02 on a 206-pixel box, can make the brush constructor throw, and the empty
            ' Catch then leaves the old image showing.
            fillbrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.Red, Color.Green, LinearGradientMode.Horizontal)
            randomEnviron.FillRectangle(fillbrush, rect)
            randomEnviron.DrawString(text, Font, New SolidBrush(Color.Yellow), 2, 2)
            target.Image = display
        Catch ex As Exception
        End Try
        ' Disposed on both paths; the bitmap itself stays alive as the picture box's image.
        randomEnviron.Dispose()

    End Sub
    ''' <summary>
    ''' Same layout as drawBar, but the strip is filled with the picture box's own back colour and
    ''' the caption is dark gray, so the box looks empty.
    ''' </summary>
    Private Sub ClearBar(ByVal target As PictureBox, ByVal text As String)
        Dim rect As New RectangleF(1, 1, picSize.Width - 6, 14)
        Dim display As Image = New Bitmap(target.Width, target.Height)
        Dim randomEnviron As Graphics = Graphics.FromImage(display)
        Dim fillbrush As SolidBrush = New SolidBrush(target.BackColor)
        Try
            randomEnviron.FillRectangle(fillbrush, rect)
            randomEnviron.DrawString(text, Font, New SolidBrush(Color.DarkGray), 2, 2)
            target.Image = display
        Catch ex As Exception
        End Try
        randomEnviron.Dispose()

    End Sub
    ''' <summary>
    ''' Entry point for showing a chit. A Nothing chit just clears the panel; otherwise the game,
    ''' chit and read-only flag are stored, the shared rows are built, and the type-specific
    ''' Populate adds the rest.
    ''' </summary>
    Public Sub ShowSelectedChitProperties(ByRef selectedChit As cmplib01.ChitMember, ByRef GameData As cmplib01.CampaignerGameData, Optional ByVal ReadonlyUnit As Boolean = True)
        Try
            ' Cleared first so the orders combo box never writes into a waypoint node left over
            ' from the previously shown chit.
            firstWaypointNode = Nothing
            If selectedChit Is Nothing Then
                Call ClearSelectedList()
                Exit Sub
            End If
            ptrCurrentGame = GameData
            ptrSelectedChit = selectedChit
            unitReadOnly = ReadonlyUnit
            Call PopulateBaseProperties()
            ' PopulateBaseProperties sets the chit to Nothing when the current player may not see
            ' it; stopping here leaves the tree it already cleared empty.
            If ptrSelectedChit Is Nothing Then Exit Sub
            ' Chits of other unit types get only the base rows.
            If ptrSelectedChit.UnitType() = cmplib01.GroundChitClass_cgd.Objective Then Call Populate(CType(ptrSelectedChit, cmplib01.InstallationChit))
            If ptrSelectedChit.UnitType() = cmplib01.GroundChitClass_cgd.Battlegroup Then
                Call Populate(CType(ptrSelectedChit, cmplib01.BattlegroupChit))
            End If

        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the installation-specific parts. Bars that only battlegroups have are blanked and
    ''' orders are locked, then the tree gains the status, one node per rule and one per resource
    ''' pool.
    ''' </summary>
    Private Sub Populate(ByRef inst As cmplib01.InstallationChit)
        Try
            'Object speed, pv, and pv are not applicable to installation chits:
            Call ClearBar(picSpeed, "Movement Speed")
            Call ClearBar(picMaxPointValue, "Maximum PV")
            Call ClearBar(picCurrentPVPercent, "PV Percent")
            cboOrders.Enabled = False
            cboOrders.Text = "<N/A>"

            ' The status enum is shown as its integer value, not its name.
            tvwProperties.Nodes.Add("Status: " & CType(inst.Status, Integer))

            ' The rule collection may be Nothing and is then skipped.
            If Not inst.chitRules Is Nothing Then
                For Each rul As cmplib01.Rule In inst.chitRules
                    tvwProperties.Nodes.Add(CreateRuleNode(rul))
                Next
            End If
            For Each respool As cmplib01.ResourcePoolItem In inst.Resources
                tvwProperties.Nodes.Add(CreateResourceNode(respool))
            Next

            Exit Sub
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a clickable rule node titled with the rule name and remaining uses, coloured dark red
    ''' when inactive. Its plain child rows give active state, available uses, range, and one row
    ''' per resource cost when the rule type consumes resources. The Item and ItemType set here are
    ''' what tvwProperties_NodeMouseClick reads to show the rule text and raise ShowRuleRange.
    ''' </summary>
    Private Function CreateRuleNode(ByRef rul As cmplib01.Rule) As cmplib01.CampaignerItemTreeNode
        Try
            'Create outer node for rule name
            Dim tmr As New cmplib01.CampaignerItemTreeNode
            tmr.Item = rul
            tmr.ItemType = cmplib01.CampaignerItem_cgd.Rule
            If Not rul.Active Then
                tmr.ForeColor = Color.DarkRed
            Else
                tmr.ForeColor = Color.Black
            End If
            tmr.Text = rul.ptrRule.RuleName & " [" & CType(rul.usesRemaining, String) & "]"
            tmr.Tag = rul
            tmr.ImageIndex = 18
            tmr.SelectedImageIndex = 18
            'create active node
            Dim anode As New TreeNode
            If rul.Active Then
                anode.Text = "Active"
            Else
                anode.Text = "Inactive"
            End If
            anode.ImageIndex = 23
            anode.SelectedImageIndex = 23
            tmr.Nodes.Add(anode)
            'create used node
            Dim usednode As TreeNode
            Dim strremaining As String
            ' A MaxUses of zero means the rule has no use limit, so the child row says unlimited,
            ' while the title above still shows the raw usesRemaining value.
            If rul.ptrRule.MaxUses = 0 Then
                strremaining = "unlimited"
            Else
                strremaining = CType(rul.usesRemaining, String)
            End If
            usednode = New TreeNode
            Dim rangenode As New TreeNode
            usednode.Text = "Available uses: " & strremaining
            usednode.ImageIndex = 20
            usednode.SelectedImageIndex = 20
            rangenode.Text = "Range: " & CType(rul.ptrRule.BasicRange, String)
            rangenode.ImageIndex = 21
            rangenode.SelectedImageIndex = 21
            'Create range node
            tmr.Nodes.Add(usednode)
            tmr.Nodes.Add(rangenode)
            'Create nodes for resource requirements
            Dim rreq As cmplib01.ResourceConsumingRuleType
            If TypeOf rul.ptrRule Is cmplib01.ResourceConsumingRuleType Then
                rreq = CType(rul.ptrRule, cmplib01.ResourceConsumingRuleType)
                For Each reqcost As cmplib01.ResourceCost In rreq.Costs
                    ' A cost of 2 of a resource type named Fuel reads "Uses 2 Fuel".
                    Dim nod As New TreeNode("Uses " & CType(reqcost.ResourceCost, String) & " " & reqcost.ResourceTypeName)
                    nod.ImageIndex = 22
                    nod.SelectedImageIndex = 22
                    tmr.Nodes.Add(nod)
                Next
            End If
            Return tmr
        Catch ex As Exception
            Dim exnode As New cmplib01.CampaignerItemTreeNode
            exnode.Text = "error"
            Return exnode
        End Try
    End Function
    ''' <summary>
    ''' Builds a clickable resource node whose text reads the resource name, [current/maximum], then
    ''' + accrual; a pool holding 30 of 100 that accrues 5 shows as name [30/100] + 5. A failure
    ''' yields a bare error node, as in CreateRuleNode.
    ''' </summary>
    Private Function CreateResourceNode(ByVal respool As cmplib01.ResourcePoolItem) As cmplib01.CampaignerItemTreeNode
        Try
            Dim nnew As New cmplib01.CampaignerItemTreeNode
            nnew.ItemType = cmplib01.CampaignerItem_cgd.Resource
            nnew.Item = respool
            nnew.Text = respool.resourceTypeptr.ResourceName & " [" & CType(respool.localAmount, String) & "/" & CType(respool.maxAmount, String) & "] + " & CType(respool.accrueAmount, String)
            nnew.Tag = respool
            nnew.SelectedImageIndex = 19
            nnew.ImageIndex = 19
            Return nnew
        Catch ex As Exception
            Dim exnode As New cmplib01.CampaignerItemTreeNode
            exnode.Text = "error"
            Return exnode
        End Try
    End Function
    ''' <summary>
    ''' Fills the battlegroup-specific parts. It refreshes derived values, loads the order into the
    ''' combo box and draws the speed and point-value bars. It then adds movement, point value,
    ''' reinforcement range, status, a numbered waypoint list and the member hierarchy to the tree.
    ''' </summary>
    Private Sub Populate(ByRef batt As cmplib01.BattlegroupChit)
        Try
            ' Recalculated before any value below is read, so the bars and rows reflect the
            ' current members.
            batt.calculateProperties()
            cboOrders.Text = batt.order
            cboOrders.Enabled = True
            Dim newpercent As Single
            ' Own Try so a failure drawing the bars still lets the tree rows below be built.
            Try
                ' Each ratio is against the benchmark maxima; a battlegroup moving 20 when the
                ' fastest moves 40 gets a half-length speed bar.
                newpercent = batt.movementSpeed / FastestSpeed
                Call drawBar(newpercent, picSpeed, "Movement Speed")
                newpercent = batt.deployedpointvalue / HighestMaxPV
                Call drawBar(newpercent, picMaxPointValue, "Maximum PV")
                ' This bar compares the group with itself: current PV over deployed PV, so a group
                ' at 75 of 100 PV shows three quarters.
                newpercent = batt.CurrentPV / batt.deployedpointvalue
                Call drawBar(newpercent, picCurrentPVPercent, "Current PV %")
            Catch ex As Exception
                Call modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
            End Try
            'Add movement
            Dim speednode As New TreeNode
            speednode.Text = "Movement: " & CType(batt.movementSpeed, String)
            speednode.ImageIndex = 5
            speednode.SelectedImageIndex = 5
            tvwProperties.Nodes.Add(speednode)
            'Add max pv
            Dim pointnode As New TreeNode
            ' A positive override takes the place of the suggested value in the row and is
            ' flagged; the deployed value always follows in brackets.
            If batt.overridePointValue > 0 Then
                pointnode.Text = "Point Value: " & CType(batt.overridePointValue, String) & " [" & CType(batt.deployedpointvalue, String) & "] override"
            Else
                pointnode.Text = "Point Value: " & CType(batt.SuggestedPointValue, String) & " [" & CType(batt.deployedpointvalue, String) & "]"
            End If
            pointnode.ImageIndex = 6
            pointnode.SelectedImageIndex = 6
            tvwProperties.Nodes.Add(pointnode)
            'Add reinforcement range
            Dim reinforcmentnode As New TreeNode
            reinforcmentnode.Text = "Reinforcement Range: " & CType(batt.effectiveReinforcement, String)
            reinforcmentnode.ImageIndex = 14
            reinforcmentnode.SelectedImageIndex = 14
            tvwProperties.Nodes.Add(reinforcmentnode)
            'Add status
            Dim statusnode As New TreeNode
            statusnode.Text = "Status: " & batt.Status.ToString()
            statusnode.ImageIndex = 7
            statusnode.SelectedImageIndex = 7
            tvwProperties.Nodes.Add(statusnode)
            'Add waypoint list
            Dim waypointnode As New TreeNode
            ' ptrSelectedChit is declared as ChitMember; Option Strict Off lets it be passed where
            ' WayLength expects a battlegroup.
            waypointnode.Text = "Waypoint Length: " & WayLength(ptrSelectedChit)
            waypointnode.ImageIndex = 16
            waypointnode.SelectedImageIndex = 16
            ' Waypoints are numbered from 1; the number is kept in each node's Tag and reused by
            ' the menu handlers when they relabel a node.
            Dim i As Integer = 1
            For Each swap As cmplib01.SmartWaypoint In batt.waypoints
                Dim nNew As New cmplib01.CampaignerItemTreeNode
                If i = 1 Then
                    'This is the first waypoint.  Needs to be assigned to private member which will be updated with the select event
                    firstWaypointNode = nNew
                End If
                nNew.Tag = i
                nNew.ItemType = cmplib01.CampaignerItem_cgd.waypoint
                nNew.Item = swap
                nNew.Text = "[" & nNew.Tag & "] " & WaypointText(swap)
                nNew.SelectedImageIndex = 17
                nNew.ImageIndex = 17
                waypointnode.Nodes.Add(nNew)
                i = i + 1
            Next
            tvwProperties.Nodes.Add(waypointnode)
            'Add properties for each member
            tvwProperties.Nodes.Add(BGNode(batt))
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Formats a waypoint as its order text followed by its speed in parentheses. The unit is mph
    ''' unless the game's turn length has a numeric value of 5 or more, when it is mpd. A Hold
    ''' waypoint at speed 12 in a game with turn length 2 shows as Hold (12 mph).
    ''' </summary>
    Private Function WaypointText(ByRef swap As cmplib01.SmartWaypoint) As String
        Try
            Dim strspeed As String = " mph"
            If CInt(ptrCurrentGame.TurnLength) >= 5 Then
                strspeed = " mpd"
            End If
            Return swap.OrderText & " (" & swap.Speed & strspeed & ")"
        Catch ex As Exception
            Return "Error in text."
        End Try
    End Function
    ''' <summary>
    ''' Builds the member hierarchy of a battlegroup as a node named after the group. Each nested
    ''' battlegroup gets a recursive subtree and every other member a clickable unit node. Unit-type
    ''' members also list their elements and rules underneath, and dead members are drawn dark red
    ''' with their own icon.
    ''' </summary>
    Private Function BGNode(ByRef bg As cmplib01.BattlegroupChit) As TreeNode
        Dim ExceptionNode As TreeNode
        Try
            'The bg icon uses the first icon in the treeview set
            'the other icons are skipped to be used as status/rank/etc icons later
            ExceptionNode = New TreeNode
            ExceptionNode.Text = bg.Name
            ExceptionNode.SelectedImageIndex = 12
            ExceptionNode.ImageIndex = 12
            For Each mem As cmplib01.ChitMember In bg.members
                If mem.UnitType = cmplib01.GroundChitClass_cgd.Battlegroup Then
                    ' mem is typed as ChitMember; the implicit narrowing to BattlegroupChit relies
                    ' on Option Strict Off.
                    ExceptionNode.Nodes.Add(BGNode(mem))
                Else
                    Dim nodeNew As New cmplib01.CampaignerItemTreeNode
                    nodeNew.Text = mem.Name
                    nodeNew.ItemType = cmplib01.CampaignerItem_cgd.Unit
                    nodeNew.Item = mem
                    nodeNew.ImageIndex = 13
                    nodeNew.SelectedImageIndex = 13
                    ' The dead icon and colour replace the defaults set just above.
                    If mem.Status = cmplib01.GroundUnitStatus_cgd.Dead Then
                        nodeNew.ForeColor = Color.DarkRed
                        nodeNew.SelectedImageIndex = 15
                        nodeNew.ImageIndex = 15
                    End If
                    ' Only unit-type members are cast to ChitUnitTypeMember, so other kinds of
                    ' member show their name and nothing beneath.
                    If mem.UnitType = cmplib01.GroundChitClass_cgd.Unit Then
                        Dim utmem As cmplib01.ChitUnitTypeMember = CType(mem, cmplib01.ChitUnitTypeMember)
                        For Each enew As cmplib01.GroupableElement In utmem.elements
                            Dim nn As New TreeNode(enew.ElementTypeName)
                            nn.ImageIndex = 10
                            nn.SelectedImageIndex = 10
                            nodeNew.Nodes.Add(nn)
                        Next
                        For Each tmr As cmplib01.Rule In mem.chitRules
                            nodeNew.Nodes.Add(CreateRuleNode(tmr))
                        Next
                    End If
                    ExceptionNode.Nodes.Add(nodeNew)
                End If

            Next
            Return ExceptionNode
        Catch ex As Exception
            ' After reporting, a single Error node stands in for the whole subtree so the parent's
            ' build continues.
            Call modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
            Return New TreeNode("Error")
        End Try
    End Function
    Public ReadOnly Property SelectedChit() As cmplib01.ChitMember
        Get
            Return ptrSelectedChit
        End Get
    End Property
    ''' <summary>
    ''' Clears the tree and builds the rows every chit shares: name, size and zone of control bars,
    ''' then LOS, LOS power, size, terrain when map data exists, and ZOC. Players other than the
    ''' moderator may only see chits their selected faction owns; for any other chit the selection
    ''' is dropped and nothing else is drawn.
    ''' </summary>
    Private Sub PopulateBaseProperties()
        Try
            Dim propertyNode As New TreeNode
            ' Cleared before the ownership test, so a refused chit leaves an empty tree.
            tvwProperties.Nodes.Clear()
            'Mod unit:
            If ptrCurrentGame.selectedPlayer.PlayerName <> "<Moderator>" Then
                If Not ptrSelectedChit.OwningFaction.Equals(ptrCurrentGame.selectedFaction) Then
                    ptrSelectedChit = Nothing
                    Exit Sub
                End If
            End If
            txtSelectedChitName.Text = ptrSelectedChit.Name
            ' Battlegroup size and ZOC come from calculated properties, so they are refreshed
            ' before being read.
            If ptrSelectedChit.UnitType = cmplib01.GroundChitClass_cgd.Battlegroup Then
                Call CType(ptrSelectedChit, cmplib01.BattlegroupChit).calculateProperties()
            End If
            'SIZE
            Dim newpercent As Single = ptrSelectedChit.Size / BiggestSize
            ' Clamped because BiggestSize is capped at 1000: a chit of size 1500 gives 1.5 and is
            ' drawn as a full bar.
            If newpercent > 1 Then newpercent = 1
            Call drawBar(newpercent, picSize, "Size")

            'ZOC
            newpercent = ptrSelectedChit.ZOC / BiggestZOC
            ' The ZOC ratio is not clamped; the chit holding the largest ZOC found by the
            ' benchmark scan gives exactly 1.
            Call drawBar(newpercent, picZOC, "Zone Of Control")
            lblDescription.Text = "No description"
            With tvwProperties.Nodes
                propertyNode.Text = "LOS: " & CType(ptrSelectedChit.LOS, String)
                propertyNode.ImageIndex = 0
                propertyNode.SelectedImageIndex = 0
                .Add(propertyNode)

                propertyNode = New TreeNode
                propertyNode.Text = "LOS Power: " & ptrCurrentGame.TextForLOSPower(ptrSelectedChit.LOSPower)
                propertyNode.ImageIndex = 1
                propertyNode.SelectedImageIndex = 1
                .Add(propertyNode)

                propertyNode = New TreeNode
                propertyNode.Text = "Size : " & ptrCurrentGame.TextForSize(ptrSelectedChit.Size)
                propertyNode.ImageIndex = 2
                propertyNode.SelectedImageIndex = 2
                .Add(propertyNode)
                If _mapdata IsNot Nothing Then
                    propertyNode = New TreeNode
                    ' The chit's precise location is converted to a whole-pixel Point before the
                    ' map is asked for the terrain there.
                    propertyNode.Text = "Terrain: " & _mapdata.TerrainNameAtCoord(New Point(ptrSelectedChit.PreciseLocation.X, ptrSelectedChit.PreciseLocation.Y))
                    propertyNode.ImageIndex = 3
                    propertyNode.SelectedImageIndex = 3
                    .Add(propertyNode)
                End If
                propertyNode = New TreeNode
                propertyNode.Text = "ZOC: " & CType(ptrSelectedChit.ZOC, String)
                propertyNode.ImageIndex = 4
                propertyNode.SelectedImageIndex = 4
                .Add(propertyNode)

            End With

        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sums the path length of a battlegroup's waypoints in map pixels and converts it to miles
    ''' rounded to two places. The path runs from the chit's current location to the first waypoint,
    ''' then between each consecutive pair. With the chit at (0,0), waypoints at (300,0) and
    ''' (300,400), and 100 pixels per mile, the total is 300 plus 400 pixels, shown as 7 miles.
    ''' </summary>
    Private Function WayLength(ByRef ch As cmplib01.BattlegroupChit) As String
        Try
            ' A Long, so each running total is stored as a whole number of pixels.
            Dim totallength As Long
            Dim fullmiles As Single
            Dim newtext As String = "0 miles"
            Dim swapob As cmplib01.SmartWaypoint
            Dim newob As Object
            Dim i As Integer
            For Each newob In ch.waypoints
                swapob = CType(newob, cmplib01.SmartWaypoint)
                ' i counts the waypoints visited so far and indexes the list, so index i is the
                ' current waypoint and i - 1 the one before it.
                If i = 0 Then
                    'first waypoint
                    totallength = totallength + XYDistance(ch.Location, ch.waypoints(i).LOC)
                Else
                    totallength = totallength + XYDistance(ch.waypoints(i - 1).LOC, ch.waypoints(i).LOC)
                End If
                i = i + 1
            Next
            fullmiles = totallength / m_PixelsPerOneMile
            ' An empty waypoint list, or one whose legs add up to zero, keeps the 0 miles text.
            If totallength > 0 Then
                newtext = CType(Math.Round(fullmiles, 2), String) & " miles"
            End If
            Return newtext
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("ctlSelctedChitProperties", ex)
            Return "0 miles"
        End Try
    End Function
    ''' <summary>
    ''' Adds element rows for a unit under node. Each element group gets a node first. Each element
    ''' whose group name is &lt;Ungrouped&gt; then goes directly under node with its options and
    ''' costs as children, and each remaining element goes under the group node it belongs to.
    ''' </summary>
    Private Sub ListElements(ByRef unit As cmplib01.UnitType, ByRef node As TreeNode)
        Try
            Dim grElement As cmplib01.GroupableElement
            Dim grp As cmplib01.ElementGroup
            Dim elementOpt As cmplib01.ElementOption
            Dim newElement As TreeNode
            Dim ELements As cmplib01.GroupableElements = unit.ChitElements
            If unit.ChitElements.Count = 0 Then
                'THIS UNIT HAS NO ELEMENTS:
                Exit Sub
            End If
            'List unit group names.  The ui is crafted to allow subitems for each unit type element group within each unit
            For Each grp In ELements.Groups
                Dim newNode As New cmplib01.CampaignerItemTreeNode
                newNode.Text = grp.GroupName
                newNode.ItemType = cmplib01.CampaignerItem_cgd.ElementGroup
                newNode.Item = grp
                newNode.ImageIndex = 9
                newNode.SelectedImageIndex = 9
                node.Nodes.Add(newNode)
            Next
            'List and and all ungrouped items.
            For Each grElement In ELements
                If grElement.GroupName = "<Ungrouped>" Then
                    Dim newNode As New cmplib01.CampaignerItemTreeNode
                    For Each elementOpt In grElement.Options
                        newElement = New TreeNode
                        newElement.Text = elementOpt.ElementOptionTypeName & " (" & CType(elementOpt.ElementOptionPointCost, String) & ")"
                        newElement.SelectedImageIndex = 11
                        newElement.ImageIndex = 11
                        newNode.Nodes.Add(newElement)
                    Next
                    newNode.Text = CType(grElement.Count, String) & "x " & grElement.ElementTypeName & " (" & CType(grElement.TotalCost, String) & ")"
                    newNode.ImageIndex = 10
                    newNode.SelectedImageIndex = 10
                    newNode.ItemType = cmplib01.CampaignerItem_cgd.Element
                    newNode.Item = grElement
                    node.Nodes.Add(newNode)
                End If
            Next
            ' Grouped elements are matched to their parent by comparing the group name with the
            ' text of node's children, so any child whose text equals the name receives the
            ' element; unlike ungrouped ones, their option rows omit point costs.
            For Each grElement In ELements
                For Each newtree As TreeNode In node.Nodes
                    If grElement.GroupName = newtree.Text Then
                        Dim newNode As New cmplib01.CampaignerItemTreeNode
                        For Each elementOpt In grElement.Options
                            newElement = New TreeNode
                            newElement.Text = elementOpt.ElementOptionTypeName
                            newElement.SelectedImageIndex = 11
                            newElement.ImageIndex = 11
                            newNode.Nodes.Add(newElement)
                        Next
                        newNode.Text = CType(grElement.Count, String) & "x " & grElement.ElementTypeName & " (" & CType(grElement.TotalCost, String) & ")"
                        newNode.ImageIndex = 10
                        newNode.SelectedImageIndex = 10
                        newNode.ItemType = cmplib01.CampaignerItem_cgd.Element
                        newNode.Item = grElement
                        newtree.Nodes.Add(newNode)
                    End If
                Next
            Next
            Exit Sub
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("frmChitTreeHierarchy.BuildTree", ex)
        End Try
    End Sub

    Private Sub ShowRulesInRange(ByVal location As Point)
    End Sub
    ''' <summary>
    ''' Writes an order to the shown chit only when it is a battlegroup; other chits are left
    ''' unchanged.
    ''' </summary>
    Private Sub SetUnitOrder(ByVal newOrder As String)
        If ptrSelectedChit.UnitType <> cmplib01.GroundChitClass_cgd.Battlegroup Then Exit Sub
        Dim bg As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
        bg.order = newOrder
    End Sub
    ''' <summary>
    ''' Copies the chosen order to the battlegroup and to its first waypoint, then relabels that
    ''' waypoint's node, which is always number 1. Nothing happens while no chit is shown or the
    ''' chit is not a battlegroup.
    ''' </summary>
    Private Sub cboOrders_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOrders.SelectedIndexChanged
        If ptrSelectedChit Is Nothing Then Exit Sub
        If ptrSelectedChit.UnitType <> cmplib01.GroundChitClass_cgd.Battlegroup Then Exit Sub
        Dim bg As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
        bg.order = cboOrders.Text
        If Not firstWaypointNode Is Nothing Then
            Dim wp As cmplib01.SmartWaypoint = DirectCast(firstWaypointNode.Item, cmplib01.SmartWaypoint)
            wp.OrderText = cboOrders.Text
            firstWaypointNode.Text = "[1] " & WaypointText(wp)
        End If
    End Sub

    ''' <summary>
    ''' Sets the right-clicked waypoint's order to Hold, relabels its node from the number in its
    ''' Tag, and sets the battlegroup's order too; the combo box is changed only when that waypoint
    ''' is the first one. The node is the one tvwProperties_NodeMouseClick selected before showing
    ''' the menu, and any cast failure is reported by the Catch.
    ''' </summary>
    Private Sub mnuHold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHold.Click
        Try
            Dim swap As cmplib01.SmartWaypoint = CType(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item, cmplib01.SmartWaypoint)
            swap.OrderText = "Hold"
            tvwProperties.SelectedNode.Text = "[" & tvwProperties.SelectedNode.Tag & "] " & WaypointText(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item)
            'update the unit order list
            Dim un As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
            un.order = "Hold"
            If tvwProperties.SelectedNode.Equals(firstWaypointNode) Then cboOrders.Text = "Hold"
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("ctlSelectedChitProperties.menuclick", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as mnuHold_Click with the Dig-in order.
    ''' </summary>
    Private Sub mnuDigin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDigin.Click
        Try
            Dim swap As cmplib01.SmartWaypoint = CType(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item, cmplib01.SmartWaypoint)
            swap.OrderText = "Dig-in"
            tvwProperties.SelectedNode.Text = "[" & tvwProperties.SelectedNode.Tag & "] " & WaypointText(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item)
            'update the unit order list
            Dim un As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
            un.order = "Dig-in"
            If tvwProperties.SelectedNode.Equals(firstWaypointNode) Then cboOrders.Text = "Dig-in"
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("ctlSelectedChitProperties.menuclick", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as mnuHold_Click with the Engage order.
    ''' </summary>
    Private Sub mnuEngage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEngage.Click
        Try
            Dim swap As cmplib01.SmartWaypoint = CType(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item, cmplib01.SmartWaypoint)
            swap.OrderText = "Engage"
            tvwProperties.SelectedNode.Text = "[" & tvwProperties.SelectedNode.Tag & "] " & WaypointText(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item)
            'update the unit order list
            Dim un As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
            un.order = "Engage"
            If tvwProperties.SelectedNode.Equals(firstWaypointNode) Then cboOrders.Text = "Engage"
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("ctlSelectedChitProperties.menuclick", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as mnuHold_Click with the Withdraw order.
    ''' </summary>
    Private Sub mnuWithdraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWithdraw.Click
        Try
            Dim swap As cmplib01.SmartWaypoint = CType(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item, cmplib01.SmartWaypoint)
            swap.OrderText = "Withdraw"
            tvwProperties.SelectedNode.Text = "[" & tvwProperties.SelectedNode.Tag & "] " & WaypointText(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item)
            'update the unit order list
            Dim un As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
            un.order = "Withdraw"
            If tvwProperties.SelectedNode.Equals(firstWaypointNode) Then cboOrders.Text = "Withdraw"
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("ctlSelectedChitProperties.menuclick", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the selected waypoint's speed to the battlegroup's full movement speed and relabels the
    ''' node so the new speed shows.
    ''' </summary>
    Private Sub mnu100speed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu100speed.Click
        Try
            Dim cnew As cmplib01.CampaignerItemTreeNode = CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode)
            Dim un As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
            Dim newspeed As Single = un.movementSpeed

            CType(cnew.Item, cmplib01.SmartWaypoint).Speed = newspeed
            tvwProperties.SelectedNode.Text = "[" & tvwProperties.SelectedNode.Tag & "] " & WaypointText(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item)
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("ctlSelectedChitProperties.Speedmenuclick", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Quarter speed: a battlegroup with movement speed 40 gets a waypoint speed of 10.
    ''' </summary>
    Private Sub mnu25speed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu25speed.Click
        Try
            Dim cnew As cmplib01.CampaignerItemTreeNode = CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode)
            Dim un As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
            Dim newspeed As Single = un.movementSpeed * 0.25
            CType(cnew.Item, cmplib01.SmartWaypoint).Speed = newspeed
            tvwProperties.SelectedNode.Text = "[" & tvwProperties.SelectedNode.Tag & "] " & WaypointText(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item)
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("ctlSelectedChitProperties.Speedmenuclick", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Half of the battlegroup's movement speed, for example 20 for a speed of 40.
    ''' </summary>
    Private Sub mnu50speed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu50speed.Click
        Try
            Dim cnew As cmplib01.CampaignerItemTreeNode = CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode)
            Dim un As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
            Dim newspeed As Single = un.movementSpeed * 0.5
            CType(cnew.Item, cmplib01.SmartWaypoint).Speed = newspeed
            tvwProperties.SelectedNode.Text = "[" & tvwProperties.SelectedNode.Tag & "] " & WaypointText(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item)
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("ctlSelectedChitProperties.Speedmenuclick", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Three quarters of the movement speed, for example 30 for a speed of 40.
    ''' </summary>
    Private Sub mnu75speed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu75speed.Click
        Try
            Dim cnew As cmplib01.CampaignerItemTreeNode = CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode)
            Dim un As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
            Dim newspeed As Single = un.movementSpeed * 0.75
            CType(cnew.Item, cmplib01.SmartWaypoint).Speed = newspeed
            tvwProperties.SelectedNode.Text = "[" & tvwProperties.SelectedNode.Tag & "] " & WaypointText(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item)
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("ctlSelectedChitProperties.Speedmenuclick", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for a speed in a dialog and applies it to the selected waypoint only if it is numeric
    ''' and no higher than the battlegroup's movement speed. With a maximum of 30, entering 20 is
    ''' applied and 45 is refused with a message, leaving the waypoint unchanged.
    ''' </summary>
    Private Sub mnuEnterspeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnterspeed.Click
        Try
            Dim cnew As cmplib01.CampaignerItemTreeNode = CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode)
            Dim un As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
            Dim newspeed As Single = un.movementSpeed

            Dim newNamefrm As New frmBasicEntry("Enter new speed for this Battlegroup.", "[0-9]*")
            newNamefrm.ShowDialog()
            If IsNumeric(newNamefrm.Data) Then
                ' Option Strict Off converts the entered text to Single here.
                newspeed = newNamefrm.Data
                If newspeed > un.movementSpeed Then
                    MessageBox.Show("You must select a speed less than or equal to the maximum speed of the Battlegroup.", "Enter Speed", MessageBoxButtons.OK)
                    Exit Sub
                End If
                CType(cnew.Item, cmplib01.SmartWaypoint).Speed = newspeed
                tvwProperties.SelectedNode.Text = "[" & tvwProperties.SelectedNode.Tag & "] " & WaypointText(CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode).Item)
            Else
                MessageBox.Show("Please enter a valid speed between 0 and the maximum speed of the battlegroup", "Enter Speed", MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("ctlSelectedChitProperties.Speedmenuclick", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the selected waypoint from the battlegroup's list and from the tree, then asks the
    ''' host to redraw so the map path matches.
    ''' </summary>
    Private Sub mnuRemoveWaypoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveWaypoint.Click
        Try
            Dim cnew As cmplib01.CampaignerItemTreeNode = CType(tvwProperties.SelectedNode, cmplib01.CampaignerItemTreeNode)
            Dim un As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
            un.waypoints.remove(CType(cnew.Item, cmplib01.SmartWaypoint))
            tvwProperties.SelectedNode.Remove()
            RaiseEvent RedrawRequest()
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("mnuRemoveWaypoint", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Empties the battlegroup's waypoint list and clears every node under the selected node's
    ''' parent. It then rebuilds the whole panel for the same chit and asks the host to redraw.
    ''' Parent is Nothing when a top-level node is selected; the exception that follows is reported
    ''' by the Catch, and the rebuild and redraw are then skipped.
    ''' </summary>
    Private Sub mnuRemoveAllWaypoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveAllWaypoints.Click
        Try
            Dim un As cmplib01.BattlegroupChit = DirectCast(ptrSelectedChit, cmplib01.BattlegroupChit)
            un.waypoints.Clear()
            tvwProperties.SelectedNode.Parent.Nodes.Clear()
            ' The rebuild also resets firstWaypointNode, since the list is now empty.
            Call ShowSelectedChitProperties(un, ptrCurrentGame, True)
            RaiseEvent RedrawRequest()
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("ctlSelectedChitProperties.menuclick", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Draws the left cap image at the panel's top-left corner on every repaint.
    ''' </summary>
    Private Sub pnlSecondary_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSecondary.Paint
        e.Graphics.DrawImage(My.Resources.selectedchitleftCap, New Point(0, 0))
    End Sub
    ''' <summary>
    ''' One handler paints the same left cap image on all three header labels.
    ''' </summary>
    Private Sub lblStatsHeader_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblStatsHeader.Paint, lblOrders.Paint, lblChitDetails.Paint
        e.Graphics.DrawImage(My.Resources.subPropertyLeftCap, New Point(0, 0))
    End Sub
    Private Sub lblStatsHeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStatsHeader.Click
    End Sub
    ''' <summary>
    ''' Only CampaignerItemTreeNode nodes carry an item, so plain rows such as range or uses are
    ''' ignored. Unit, resource and rule clicks show the matching description, and rule clicks also
    ''' raise ShowRuleRange. A right click on a waypoint opens the waypoint menu.
    ''' </summary>
    Private Sub tvwProperties_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwProperties.NodeMouseClick
        'Here we need to take action based on the type of the clicked item (rule, resource, waypoint, etc)
        If TypeOf (e.Node) IsNot cmplib01.CampaignerItemTreeNode Then Exit Sub
        Dim ctemp As cmplib01.CampaignerItemTreeNode = DirectCast(e.Node, cmplib01.CampaignerItemTreeNode)
        Select Case ctemp.ItemType
            Case cmplib01.CampaignerItem_cgd.Unit
                Me.lblDescription.Text = DirectCast(ctemp.Item, cmplib01.ChitUnitTypeMember).ptrUnitType.Description
            Case cmplib01.CampaignerItem_cgd.Resource
                Me.lblDescription.Text = DirectCast(ctemp.Item, cmplib01.ResourcePoolItem).resourceTypeptr.ResourceDescription
            Case cmplib01.CampaignerItem_cgd.Rule
                Me.lblDescription.Text = DirectCast(ctemp.Item, cmplib01.Rule).ptrRule.RuleText
                RaiseEvent ShowRuleRange(DirectCast(ctemp.Item, cmplib01.Rule))
            Case cmplib01.CampaignerItem_cgd.waypoint
                ' Left clicks on a waypoint do nothing here.
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ' The menu's handlers act on the selected node.
                    tvwProperties.SelectedNode = e.Node
                    ' Shown at the click position relative to the tree control.
                    mnuWaypointPopup.Show(sender, e.X, e.Y)
                    Dim src As TreeNode = e.Node
                End If
        End Select
    End Sub
End Class
