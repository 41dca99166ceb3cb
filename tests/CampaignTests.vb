Imports Campaigner
Imports cmplib01
Imports Xunit

Public Class CampaignTests

    <Fact>
    Public Sub SavedCampaignOpensWithItsSettingsFactionsAndPlacedItems()
        ' GetTempFileName creates an empty file, which Save overwrites. The Finally removes it
        ' whether or not an assertion fails.
        Dim path = IO.Path.GetTempFileName()
        Try
            Using b As New Builder
                b.NewGameWithSampleMap()
                b.Game.GameName = "Valley"
                b.Game.MaxTurns = 12
                b.Game.ModeratorPassword = "secret"
                ' The two default factions are keyed "FACT1" and "FACT2".
                b.Game.Faction_g.Item("FACT2").FactionName = "Red"
                ' The installation helper names the chit after its owner, which is where the
                ' "Faction 1 depot" looked for below comes from.
                Dim depot = GameDataTests.Installation(b.Game.Faction_g.Item("FACT1"), 100, 500)
                depot.ptrInstallation = New ObjectiveType
                b.Game.Chits.add(depot)
                b.Game.DeploymentZones_g.Add(GameDataTests.Zone("West", 1, New PointF(0, 400), New PointF(200, 400), New PointF(200, 600)), "West")
                b.Game.Save(path)
            End Using
            ' A second, separate Builder, so only the file carries anything over from the first
            ' form.
            Using b As New Builder
                b.OpenGame(path)
                Assert.Equal("Valley", b.Game.GameName)
                Assert.Equal(12S, b.Game.MaxTurns)
                Assert.Equal("secret", b.Game.ModeratorPassword)
                Dim factions = Ctl(Of ListBox)(b.Form, "lstFactions")
                Assert.Contains("Red", factions.Items.Cast(Of Object).Select(Function(f) f.ToString()))
                Dim tree = Ctl(Of TreeView)(b.Form, "tvwPlacedItems")
                ' Flattens the tree one level deep: for each top node, its children's texts
                ' followed by its own text.
                Dim names = tree.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text).Concat({n.Text})).ToArray()
                Assert.Contains("Faction 1 depot", names)
                Assert.Equal(3, b.Game.DeploymentZones_g.Item("West").BoundaryPath.Points.Length)
                Assert.Contains("Valley", b.Form.Text)
            End Using
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub TemplateCarriesTheTypesOfOneGameToAnother()
        ' A fresh path with the template extension. Unlike with GetTempFileName, no file exists
        ' there yet.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".ctemplate")
        Dim source As New CampaignerGameData
        Dim fuel As New ResourceType With {.ResourceName = "Fuel"}
        source.ResourceTypes_g.Add(fuel, fuel.ResourceName)
        Dim inst As New ObjectiveType With {.TypeName = "Depot"}
        source.ObjectiveTypes.add(inst)
        Dim save As New CampaignerTemplate With {.installations = source.ObjectiveTypes, .Resources = source.ResourceTypes_g,
                                                 .rules = source.RuleTypes_g, .Units = source.UnitTypes, .elements = source.ElementMan}
        ' Saved twice to the same path, so Load reads a file written over one that already
        ' existed.
        save.Save(path)
        save.Save(path)
        Dim loaded = New CampaignerTemplate().Load(path)
        IO.File.Delete(path)
        Assert.Equal("Fuel", loaded.Resources.Item("Fuel").ResourceName)
        ' Single also checks that exactly one installation type came back.
        Assert.Equal("Depot", loaded.installations.Cast(Of ObjectiveType).Single().TypeName)
    End Sub

    <Fact>
    Public Sub FactionEditorStoresTheEditedSides()
        Dim game As New CampaignerGameData
        ' The form edits the collection it is given, so the game's factions show the edits once OK
        ' is clicked.
        Using f As New frmEditFactions(game.Faction_g)
            f.Show()
            Ctl(Of TextBox)(f, "txtFactionOneName").Text = "Blue"
            Ctl(Of TextBox)(f, "txtFactionTwoName").Text = "Red"
            Ctl(Of TextBox)(f, "txtFactionTwoPoints").Text = "250"
            Ctl(Of TextBox)(f, "txtFactionOneDescription").Text = "Defenders"
            Click(f, "btnOK")
        End Using
        ' Sorted by name so the check does not depend on the hashtable's order.
        Dim names = game.Faction_g.HT.Values.Cast(Of Faction).Select(Function(x) x.FactionName).OrderBy(Function(x) x).ToArray()
        Assert.Equal({"Blue", "Red"}, names)
        Dim red = game.Faction_g.HT.Values.Cast(Of Faction).Single(Function(x) x.FactionName = "Red")
        Assert.Equal(250S, red.FactionTotalPoints)
    End Sub
    <Fact>
    Public Sub MainEditorKeepsTheCampaignsSettings()
        Dim game As New CampaignerGameData With {.AllowPlayerManageChits = False, .AllowReinforcements = False, .MaxTurns = 10}
        Using f As New frmNewEmptyCampaign(game)
            f.Show()
            ' The checkbox showing the game's off setting shows the form read the settings it was
            ' given.
            Assert.False(Ctl(Of CheckBox)(f, "chkAllowReinforcements").Checked)
            Click(f, "btnOK")
        End Using
        ' Clicking OK without changes leaves both off settings off.
        Assert.False(game.AllowPlayerManageChits)
        Assert.False(game.AllowReinforcements)
    End Sub
End Class
