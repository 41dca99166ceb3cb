Imports cmplib01
Imports Xunit

Public Class GameDataTests

    ''' <summary>
    ''' Builds a zone whose boundary is the given corners in order. Only the Points of the PathData
    ''' are set.
    ''' </summary>
    Friend Shared Function Zone(name As String, factionID As Short, ParamArray corners As PointF()) As DeploymentZone
        Dim dz As New DeploymentZone
        dz.ZoneName = name
        dz.FactionID = factionID
        Dim pd As New Drawing2D.PathData
        pd.Points = corners
        dz.BoundaryPath = pd
        Return dz
    End Function

    ''' <summary>
    ''' Places an installation for the given faction at (x, y), named after the faction followed by
    ''' " depot".
    ''' </summary>
    Friend Shared Function Installation(owner As Faction, x As Single, y As Single) As InstallationChit
        Dim c As New InstallationChit
        c.OwningFaction = owner
        c.PreciseLocation = New PointF(x, y)
        c.Name = owner.FactionName & " depot"
        Return c
    End Function

    ''' <summary>
    ''' Ordered by FactionID, so index 0 is always the lower ID whatever order the hashtable yields.
    ''' </summary>
    Private Shared Function Factions(game As CampaignerGameData) As Faction()
        Return game.Faction_g.HT.Values.Cast(Of Faction)().OrderBy(Function(f) f.FactionID).ToArray()
    End Function

    <Fact>
    Public Sub SaveAndOpenKeepTheCampaign()
        Dim game As New CampaignerGameData
        Dim sides = Factions(game)
        ' A new game already holds its two factions.
        Assert.Equal(2, sides.Length)
        sides(0).FactionName = "Blue"
        sides(1).FactionTotalPoints = 120
        Dim rt As New ResourceType With {.ResourceName = "Fuel"}
        ' This resource is keyed by its Key rather than its name, and is read back by the same
        ' key.
        game.ResourceTypes_g.Add(rt, rt.Key)
        game.DeploymentZones_g.Add(Zone("North", sides(0).FactionID, New PointF(0, 0), New PointF(100, 0), New PointF(100, 100), New PointF(0, 100)), "North")
        Dim chit = Installation(sides(1), 40, 60)
        chit.Name = "Depot"
        game.Chits.add(chit)
        game.ReinforcementRange = 30

        Dim path = IO.Path.GetTempFileName()
        Try
            game.Save(path)
            ' Open is called on a new instance, and its return value is the loaded game.
            Dim back = New CampaignerGameData().Open(path)
            IO.File.Delete(path) ' the file is closed again
            Dim backSides = Factions(back)
            Assert.Equal("Blue", backSides(0).FactionName)
            Assert.Equal(120S, backSides(1).FactionTotalPoints)
            Assert.Equal("Fuel", back.ResourceTypes_g.Item(rt.Key).ResourceName)
            Dim dz = back.DeploymentZones_g.Item("North")
            ' Faction links are compared by ID, since the loaded objects are not the ones that
            ' were saved.
            Assert.Equal(sides(0).FactionID, dz.FactionID)
            Assert.Equal(4, dz.BoundaryPath.Points.Length)
            Assert.Equal(1, back.Chits.Count)
            Dim c = CType(back.Chits(0), InstallationChit)
            Assert.Equal("Depot", c.Name)
            Assert.Equal(New PointF(40, 60), c.PreciseLocation)
            Assert.Equal(backSides(1).FactionID, c.OwningFaction.FactionID)
            Assert.Equal(30S, back.ReinforcementRange)

            ' A file that holds some other type is refused before that type is made.
            Using s = IO.File.Create(path)
                ' A serializable type that is not a campaign, written with the same formatter.
                Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(s, New NotACampaign)
            End Using
            Assert.Throws(Of Runtime.Serialization.SerializationException)(Function() New CampaignerGameData().Open(path))
            ' Made is set only by the type's OnDeserialized callback, so False shows no instance
            ' was built.
            Assert.False(NotACampaign.Made)

            ' A save that fails part-way still lets go of the file.
            IO.File.Delete(path)
            ' Component is not marked serializable, so Save fails while writing this value.
            game.SystemValue("unsaved") = New ComponentModel.Component
            Assert.Throws(Of Runtime.Serialization.SerializationException)(Sub() game.Save(path))
            ' Opening with FileShare.None throws if any handle to the file is still open, so
            ' getting past this line shows the failed save closed it.
            IO.File.Open(path, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None).Close()
        Finally
            ' The failing save may or may not have left a file behind, hence the check.
            If IO.File.Exists(path) Then IO.File.Delete(path)
        End Try
    End Sub

    <Serializable>
    Private Class NotACampaign
        ''' <summary>
        ''' Shared, so it records a deserialization whichever instance was made.
        ''' </summary>
        Friend Shared Made As Boolean
        <Runtime.Serialization.OnDeserialized>
        Private Sub Done(context As Runtime.Serialization.StreamingContext)
            Made = True
        End Sub
    End Class

    ' A game as the runner has it: saved by the builder and loaded again.
    Private Shared Function Reloaded(game As CampaignerGameData) As CampaignerGameData
        ' Zones and chits are looked up in the returned game afterwards, so the checks act on the
        ' objects the capture code works on.
        Return game.Clone()
    End Function

    <Fact>
    Public Sub ZoneIsCapturedAfterTwoRoundsOfOnlyTheOtherSide()
        Dim game As New CampaignerGameData
        Dim sides = Factions(game)
        ' The chit stands in the half of the square that the last corner closes.
        Dim z = Zone("Z", sides(0).FactionID, New PointF(0, 0), New PointF(100, 0), New PointF(100, 100), New PointF(0, 100))
        z.Capturable = True
        z.CaptureEvent = CaptureEvent_cgd.ChangeOwnership
        game.DeploymentZones_g.Add(z, "Z")
        game.Chits.add(Installation(sides(1), 20, 80))
        game = Reloaded(game)
        ' Looked up after the reload, since z belongs to the game as it was before.
        Dim dz = game.DeploymentZones_g.Item("Z")

        ' The first round marks the zone captured but leaves its owner. The second hands it to the
        ' side whose chit stands in it and clears Captured.
        checkDeploymentZoneCaptures(game)
        Assert.True(dz.Captured)
        ' sides(0) comes from the first game; comparing by FactionID works across the copy.
        Assert.Equal(sides(0).FactionID, dz.FactionID)
        checkDeploymentZoneCaptures(game)
        Assert.Equal(sides(1).FactionID, dz.FactionID)
        Assert.False(dz.Captured)
    End Sub

    <Fact>
    Public Sub ContestedZoneStaysWithItsOwner()
        Dim game As New CampaignerGameData
        Dim sides = Factions(game)
        Dim z = Zone("Z", sides(0).FactionID, New PointF(0, 0), New PointF(100, 0), New PointF(100, 100), New PointF(0, 100))
        z.Capturable = True
        game.DeploymentZones_g.Add(z, "Z")
        game.Chits.add(Installation(sides(1), 20, 80))
        ' (50, 50) is inside the square as well, so both sides hold chits in the zone.
        game.Chits.add(Installation(sides(0), 50, 50))
        game = Reloaded(game)
        Dim dz = game.DeploymentZones_g.Item("Z")

        checkDeploymentZoneCaptures(game)
        checkDeploymentZoneCaptures(game)
        ' Two rounds with both sides present leave the zone contested and its owner unchanged.
        Assert.True(dz.Contested)
        Assert.Equal(sides(0).FactionID, dz.FactionID)
    End Sub
    <Fact>
    Public Sub TemplateImportKeysTypesByTheNamesTheyAreReadBy()
        Dim source As New CampaignerGameData
        Dim fuel As New ResourceType With {.ResourceName = "Fuel"}
        source.ResourceTypes_g.Add(fuel, fuel.ResourceName)
        Dim rule As New ResourceConsumingRuleType With {.RuleName = "Bridging"}
        source.RuleTypes_g.Add(rule, rule.RuleName)
        Dim path = IO.Path.GetTempFileName()
        Try
            source.Save(path)
            Dim game As New CampaignerGameData
            game.ImportTemplate(path)
            ' Counts taken after the first import, to compare with the counts after the second.
            Dim counts = {game.ResourceTypes_g.Count, game.RuleTypes_g.Count}
            Assert.Equal("Fuel", game.ResourceTypes_g.Item("Fuel").ResourceName)
            Assert.Equal("Bridging", game.RuleTypes_g.Item("Bridging").RuleName)
            ' A second import finds both names defined and keeps them.
            game.ImportTemplate(path)
            Assert.Equal(counts, {game.ResourceTypes_g.Count, game.RuleTypes_g.Count})
        Finally
            IO.File.Delete(path)
        End Try
    End Sub
    <Fact>
    Public Sub GroupSightAndMovementClassFollowItsMembersInAnyOrder()
        ' Two unit types that differ in sight and in movement class.
        Dim near As New UnitType With {.LOS = 80, .MovementClassID = 1}
        Dim far As New UnitType With {.LOS = 100, .MovementClassID = 2}
        ' One battlegroup for each member order: far then near, and near then far.
        Dim groups = {({far, near}), ({near, far})}.Select(Function(types)
                                                            Dim bg As New BattlegroupChit
                                                            For Each t In types
                                                                bg.members.add(New ChitUnitTypeMember With {.ptrUnitType = t})
                                                            Next
                                                            bg.calculateProperties()
                                                            Return bg
                                                        End Function).ToArray()
        ' Both member orders give the same sight value.
        Assert.Equal(102, groups(0).LOS)
        Assert.Equal(102, groups(1).LOS)
        Assert.True(groups(1).mixedMovementClass)
        ' In groups(1) the first member is near, class 1. Removing it leaves only far, so the
        ' class is no longer mixed and becomes 2.
        groups(1).members.remove(groups(1).members.Item(0))
        groups(1).calculateProperties()
        Assert.False(groups(1).mixedMovementClass)
        Assert.Equal(2, groups(1).movementClassID)
    End Sub

    <Fact>
    Public Sub PlayersMadeTogetherHaveTheirOwnKeys()
        ' Twenty players made back to back. Distinct over the keys equals the count only if no two
        ' keys match.
        Dim keys = Enumerable.Range(0, 20).Select(Function(i) New Player().Key()).ToArray()
        Assert.Equal(keys.Length, keys.Distinct().Count())
    End Sub
End Class
