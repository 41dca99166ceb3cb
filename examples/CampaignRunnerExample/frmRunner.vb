' The example host of camp128c: opens a campaign saved by Campaigner and runs the library's
' controls and dialogs on it, wired to each other as their names say.
Public Class frmRunner
    Inherits Form

    Private game As CampaignerGameData
    Private WithEvents map As New ctlCampaignerMapControl
    Private WithEvents props As New ctlSelectedChitProperties
    Private WithEvents assets As New ctlCampaignerAssets
    Private combats As New ctlCombats
    Private WithEvents resolve As New ctlCombatResolution
    Private msgs As New ctlMessageCenter
    Private mnuDeploy As New ToolStripMenuItem("Deploy mode") With {.CheckOnClick = True}
    Private split As New SplitContainer With {.Dock = DockStyle.Fill, .FixedPanel = FixedPanel.Panel2}
    ''' <summary>
    ''' Width the tab side keeps. It is worked out in New but applied in OnLoad.
    ''' </summary>
    Private tabsWidth As Integer

    <STAThread()> Shared Sub Main(args() As String)
        Application.EnableVisualStyles()
        Dim f As New frmRunner
        ' A path on the command line opens before the window shows. OpenCampaign asks for a player
        ' first, so the player dialog comes up ahead of the main form.
        If args.Length > 0 Then f.OpenCampaign(args(0))
        Application.Run(f)
    End Sub

    Public Sub New()
        Text = "Campaign runner example"
        Size = New Size(1200, 800)
        ' The tab side is as wide as the widest tab's control (the message centre) and the tab border.
        tabsWidth = msgs.Width + 20
        map.Dock = DockStyle.Fill
        split.Panel1.Controls.Add(map)
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        ' Each control fills its own page, and the tabs appear in the order of this array.
        For Each page In {New KeyValuePair(Of String, Control)("Properties", props), New KeyValuePair(Of String, Control)("Assets", assets),
                          New KeyValuePair(Of String, Control)("Combats", combats), New KeyValuePair(Of String, Control)("Resolution", resolve),
                          New KeyValuePair(Of String, Control)("Messages", msgs)}
            Dim tp As New TabPage(page.Key)
            page.Value.Dock = DockStyle.Fill
            tp.Controls.Add(page.Value)
            tabs.TabPages.Add(tp)
        Next
        split.Panel2.Controls.Add(tabs)
        Controls.Add(split)

        Dim menu As New MenuStrip
        Dim file As New ToolStripMenuItem("File")
        file.DropDownItems.Add("Open...", Nothing, Sub() OpenCampaignDialog())
        file.DropDownItems.Add("Save...", Nothing, Sub() SaveCampaign())
        ' Does nothing until a campaign is open. If a player is chosen, every view is rebuilt for
        ' that player.
        file.DropDownItems.Add("Change player", Nothing, Sub() If game IsNot Nothing AndAlso SelectPlayer(game) Then ShowCampaign())
        Dim run As New ToolStripMenuItem("Campaign")
        ' The menu check and the map's deployment mode are kept equal on every toggle.
        AddHandler mnuDeploy.CheckedChanged, Sub() map.Deployment = mnuDeploy.Checked
        run.DropDownItems.Add(mnuDeploy)
        run.DropDownItems.Add("Battle listing", Nothing, Sub() If game IsNot Nothing Then Call New frmBattlesListing().ShowDialog(game, map.FlexMap))
        run.DropDownItems.Add("Log", Nothing, Sub() If game IsNot Nothing Then Call New frmLog().showdialog(game))
        run.DropDownItems.Add("End of game", Nothing, Sub() If game IsNot Nothing Then Call New frmEndGame().showDialog(game))
        ' Both dialogs are made for one unit member: these list the members of the selected battlegroup.
        Dim elements As New ToolStripMenuItem("Elements of selected unit")
        Dim tree As New ToolStripMenuItem("Chit tree of selected chit")
        ' Both submenus are rebuilt each time the Campaign menu opens, so they list the members of
        ' whatever chit is selected at that moment.
        AddHandler run.DropDownOpening, Sub()
                                            ListUnitMembers(elements, Sub(u) Call New camp128c.frmElementManager(game, u, False).ShowDialog())
                                            ListUnitMembers(tree, Sub(u) Call New frmChitTreeHierarchy().ShowDialog(u))
                                        End Sub
        run.DropDownItems.Add(elements)
        ' Does nothing while no chit is selected on the map.
        run.DropDownItems.Add("Status of selected chit", Nothing, Sub() If map.SelectedChit IsNot Nothing Then Call New frmChitmemberStatusSelector().showdialog(game, map.SelectedChit))
        run.DropDownItems.Add(tree)
        menu.Items.Add(file)
        menu.Items.Add(run)
        MainMenuStrip = menu
        Controls.Add(menu)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' The map gets what is left of the split after the tab side. A split 1180 wide with
        ' tabsWidth 420 puts the splitter at 760.
        split.SplitterDistance = split.Width - tabsWidth
    End Sub

    Private Sub ListUnitMembers(item As ToolStripMenuItem, open As Action(Of ChitUnitTypeMember))
        item.DropDownItems.Clear()
        ' Only a selected battlegroup yields entries. With any other chit or none, the item stays
        ' empty.
        If TypeOf map.SelectedChit Is BattlegroupChit Then AddUnitMembers(item, CType(map.SelectedChit, BattlegroupChit), open)
        ' An item with no entries is disabled, and that includes a battlegroup holding no unit
        ' members.
        item.Enabled = item.HasDropDownItems
    End Sub

    Private Sub AddUnitMembers(item As ToolStripMenuItem, bg As BattlegroupChit, open As Action(Of ChitUnitTypeMember))
        ' Recurses into nested battlegroups, so units at any depth are listed. Each entry is
        ' labelled with the battlegroup that holds it directly, such as "Alpha / Tank".
        For Each mem As ChitMember In bg.members
            If TypeOf mem Is BattlegroupChit Then
                AddUnitMembers(item, CType(mem, BattlegroupChit), open)
            ElseIf TypeOf mem Is ChitUnitTypeMember Then
                Dim unit = CType(mem, ChitUnitTypeMember)
                ' unit is declared inside the loop, so each entry's lambda opens its own member
                ' rather than the last one found.
                item.DropDownItems.Add(bg.Name & " / " & unit.Name, Nothing, Sub() open(unit))
            End If
        Next
    End Sub

    Private Sub OpenCampaignDialog()
        Using ofd As New OpenFileDialog With {.Filter = "Campaign (*.cgd)|*.cgd"}
            If ofd.ShowDialog() = DialogResult.OK Then OpenCampaign(ofd.FileName)
        End Using
    End Sub

    Friend Sub OpenCampaign(path As String)
        ' The file is read into a new object, and game is replaced only after a player is chosen.
        ' Cancelling therefore leaves the campaign already shown in place.
        Dim opened = New CampaignerGameData().Open(path)
        If Not SelectPlayer(opened) Then Return
        game = opened
        ' The map is loaded before ShowCampaign, which reads map.FlexMap, MapBMP and
        ' PixelsPerOneMile from it.
        map.OpenFlexMapFromGame(game)
        map.ShowMapOnly = False
        ShowCampaign()
    End Sub

    ' What the selected player sees: the map and every tab.
    Private Sub ShowCampaign()
        ' Clearing both selections first ensures nothing chosen under the previous player or
        ' campaign stays selected.
        map.ClearSelectedChit()
        props.ClearSelectedList()
        map.RedrawAndRender()
        props.GameData = game
        props.MapData = map.FlexMap
        props.PixelsPerOneMile = map.PixelsPerOneMile()
        props.PopulateStatisticBenchmarks()
        assets.CurrentGame = game
        assets.MainButtonsEnabled = True
        assets.Refresh()
        combats.FMVMap = map.FlexMap
        combats.MapBMP = map.MapBMP
        combats.Game = game
        resolve.ListBattles(game, map.FlexMap)
        msgs.ShowMessages(game)
    End Sub

    Private Function SelectPlayer(campaign As CampaignerGameData) As Boolean
        Dim p As New frmPlayerSelect(campaign)
        p.ShowDialog()
        ' On cancel or with no player chosen, the campaign is left untouched and False tells the
        ' caller not to switch.
        If p.Cancelled OrElse p.SelectedPlayer Is Nothing Then Return False
        campaign.selectedPlayer = p.SelectedPlayer
        ' The faction is the one stored under the player's FactionKey.
        campaign.selectedFaction = campaign.Faction_g.Item(p.SelectedPlayer.FactionKey)
        ' Only a player named exactly "<Moderator>" gets the moderator view. Every other player
        ' logs the map out of it.
        If p.SelectedPlayer.PlayerName = "<Moderator>" Then map.ModeratorLoggedIn() Else map.ModeratorLoggedOut()
        Return True
    End Function

    Private Sub SaveCampaign()
        If game Is Nothing Then Return
        Using sfd As New SaveFileDialog With {.Filter = "Campaign (*.cgd)|*.cgd"}
            If sfd.ShowDialog() = DialogResult.OK Then game.Save(sfd.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Enemy chits are shown in the same properties panel as the player's own.
    ''' </summary>
    Private Sub map_chitSelected(ByRef member As ChitMember) Handles map.chitSelected, map.enemySelected
        props.ShowSelectedChitProperties(member, game)
    End Sub

    Private Sub map_chitUnselected() Handles map.chitUnselected
        props.ClearSelectedList()
    End Sub

    ''' <summary>
    ''' All three events lead to the same full redraw of the map.
    ''' </summary>
    Private Sub Redraw() Handles map.waypointChange, props.RedrawRequest, resolve.AllBattlesFinished
        map.RedrawAndRender()
    End Sub

    Private Sub props_ShowRuleRange(r As cmplib01.Rule) Handles props.ShowRuleRange
        ' Converts the rule's range from map units to pixels. A BasicRange of 3 at 20 pixels per
        ' mile draws a radius of 60 pixels, centred on the chit selected in the properties panel.
        map.DrawRuleRange(CInt(r.ptrRule.BasicRange * map.PixelsPerOneMile()), props.SelectedChit.Location)
    End Sub

    Private Sub assets_UnitSelected(ByRef unit As BattlegroupChit) Handles assets.UnitSelected
        map.SelectedChit = unit
    End Sub

    Private Sub assets_InstallationSelected(ByRef inst As InstallationChit) Handles assets.InstallationSelected
        map.SelectedChit = inst
    End Sub

    Private Sub map_BattlegroupButtonPressed(ByRef member As ChitMember) Handles map.BattlegroupButtonPressed
        ' Only battlegroups open the advantage editor; a press on any other member is ignored.
        If TypeOf member Is BattlegroupChit Then Call New frmAdvantageEditor().showdialog(CType(member, BattlegroupChit))
    End Sub

    Private Sub map_DeployRequest(location As Point) Handles map.DeployRequest
        ' The map and the assets list are refreshed only when the deployment succeeds.
        If New cDeploymentManager().AttemptDeploy(game, map.FlexMap, location) Then
            map.RedrawAndRender()
            assets.Refresh()
        End If
    End Sub
End Class
