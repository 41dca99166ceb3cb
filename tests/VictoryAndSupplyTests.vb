Imports System.Reflection
Imports Campaigner
Imports cmplib01
Imports Xunit

''' <summary>
''' Tests the victory-condition dialog, saving and reopening of a faction's order of battle, and the
''' resource consumption view. The victory test checks both the listed conditions and the final
''' condition the dialog appends on OK. The consumption test sets the form's private game and
''' faction fields through reflection and calls its private Populate, then reads the rows.
''' </summary>
Public Class VictoryAndSupplyTests

    ''' <summary>
    ''' Instance and non-public members of frmResourceConsumption are reached with these flags.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    <Fact>
    Public Sub VictoryDialogListsTheFactionsConditionsAndAddsTheFinalOne()
        Dim game As New CampaignerGameData
        game.selectedFaction = game.Faction_g.Item("FACT1")
        Dim conditions = game.selectedFaction.FactionVictoryConditions
        conditions.Add(New AttritionVictoryCondition With {.VPValue = 5, .Achieved = True, .VictoryConditionName = "Bleed"})
        conditions.Add(New ResourceVictoryCondition With {.VPValue = 10, .VictoryConditionName = "Stock"})
        Using f As New frmVictoryConditions(game)
            f.Show()
            Assert.Equal(2, Ctl(Of ListBox)(f, "lstVictoryConditions").Items.Count)
            ' The default target of 15 is 5 + 10, the VP values of the two listed conditions.
            Assert.Equal(15D, Ctl(Of NumericUpDown)(f, "numVPsToWin").Value)
            Ctl(Of NumericUpDown)(f, "numVPsToWin").Value = 12
            Click(f, "btnOK")
            Assert.False(f.Cancelled)
        End Using
        ' On OK, the dialog appends exactly one FinalVictoryCondition, which carries the 12
        ' entered.
        Dim final = conditions.Cast(Of IVictoryCondition).OfType(Of FinalVictoryCondition).Single()
        Assert.Equal(12, final.VPValue)
        ' The total of 5 is the VP of Bleed, the one achieved condition, so neither Stock's 10 nor
        ' the final 12 is counted.
        Assert.Equal(5, conditions.TotalVictoryPointValue())
    End Sub

    <Fact>
    Public Sub OrderOfBattleIsKeptAcrossSaveAndOpen()
        Dim game As New CampaignerGameData
        Dim bg As New BattlegroupChit With {.Name = "1st Brigade"}
        game.Faction_g.Item("FACT2").OrderOfBattle.add(bg)
        ' GetTempFileName creates the file, and the Finally block deletes it even if an assert
        ' fails.
        Dim path = IO.Path.GetTempFileName()
        Try
            game.Save(path)
            ' Open is called on a new instance, and the object it returns is the one checked.
            Dim back = New CampaignerGameData().Open(path)
            Dim oob = back.Faction_g.Item("FACT2").OrderOfBattle
            Assert.Equal(1, oob.Count)
            Assert.Equal("1st Brigade", CType(oob(0), BattlegroupChit).Name)
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub ConsumptionFlagsAResourceUsedButNotGenerated()
        Dim game As New CampaignerGameData
        Dim blue = game.Faction_g.Item("FACT1")
        Dim fuel As New ResourceType With {.ResourceName = "Fuel"}
        Dim ammo As New ResourceType With {.ResourceName = "Ammo"}
        game.ResourceTypes_g.Add(fuel, fuel.ResourceName)
        game.ResourceTypes_g.Add(ammo, ammo.ResourceName)
        Dim drive As New ResourceConsumingRuleType With {.AppliesDuring = RuleApplies_cgd.Constant}
        drive.Costs.Add(New ResourceCost With {.ResourceTypeName = "Fuel", .ResourceCost = 3})
        Dim depot = GameDataTests.Installation(blue, 10, 10)
        depot.chitRules.add(New Rule With {.ptrRule = drive})
        ' The depot consumes Fuel through its constant rule but only generates Ammo, at 2 per
        ' accrual.
        depot.Resources.add(New ResourcePoolItem With {.resourceTypeptr = ammo, .maxAmount = 20, .accrueAmount = 2})
        game.Chits.add(depot)
        ' The FACT2 installation belongs to another faction and adds no rows, since only blue is
        ' set as ptrFact.
        game.Chits.add(GameDataTests.Installation(game.Faction_g.Item("FACT2"), 50, 50))
        Using f As New frmResourceConsumption
            GetType(frmResourceConsumption).GetField("ptrGame", Flags).SetValue(f, game)
            GetType(frmResourceConsumption).GetField("ptrFact", Flags).SetValue(f, blue)
            GetType(frmResourceConsumption).GetMethod("Populate", Flags).Invoke(f, Nothing)
            ' The rows are keyed by the resource name in the first column.
            Dim rows = Ctl(Of ListView)(f, "lvwResources").Items.Cast(Of ListViewItem).ToDictionary(Function(r) r.SubItems(0).Text)
            Assert.Equal(2, rows.Count)
            ' Fuel is used but not generated, so its row is red; Ammo is generated, so its row is
            ' not.
            Assert.Equal(Color.Red.ToArgb(), rows("Fuel").ForeColor.ToArgb())
            Assert.NotEqual(Color.Red.ToArgb(), rows("Ammo").ForeColor.ToArgb())
        End Using
    End Sub
End Class
