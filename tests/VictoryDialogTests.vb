Imports cmplib01
Imports CVCForms
Imports Xunit

''' <summary>
''' Tests that the area-objective, chit-destruction, attrition and resource victory dialogs store
''' what is entered into the condition they were given. All of them share the name, description, VP
''' and automatic-victory controls, which Enter fills, and each test then sets its own target
''' controls before clicking OK. The targets are offered from a game with FACT1 selected, so the
''' combo contents depend on which faction owns each item.
''' </summary>
Public Class VictoryDialogTests

    Private Shared Function TwoSidedGame() As CampaignerGameData
        Dim game As New CampaignerGameData
        game.selectedFaction = game.Faction_g.Item("FACT1")
        Return game
    End Function

    ''' <summary>
    ''' Enter shows the form before it sets controls, and it always switches automatic victory on;
    ''' the area test checks that this switch is stored.
    ''' </summary>
    Private Shared Sub Enter(form As Form, name As String, desc As String, vp As Integer)
        form.Show()
        Ctl(Of TextBox)(form, "txtName").Text = name
        Ctl(Of TextBox)(form, "txtDescription").Text = desc
        Ctl(Of NumericUpDown)(form, "numVPValue").Value = vp
        Ctl(Of CheckBox)(form, "chkAutomaticVictory").Checked = True
    End Sub

    <Fact>
    Public Sub AreaObjectiveDialogStoresWhatIsEntered()
        Dim game = TwoSidedGame()
        Dim ao As New AreaObjective With {.BoundaryName = "Hill", .OwningFaction = 2}
        game.AreaObjectives.Add(ao)
        ' Of the two areas, the combo lists one; the Hill, owned by faction 2, is then expected as
        ' the chosen target.
        game.AreaObjectives.Add(New AreaObjective With {.BoundaryName = "Own", .OwningFaction = 1})
        Dim vc As New AreaObjectiveVictoryCondition With {.VPValue = 5}
        Using f As New frmAreaObjectiveProperties(vc, game)
            Dim cbo = Ctl(Of ComboBox)(f, "cboAreaObjective")
            Assert.Equal(1, cbo.Items.Count)
            Enter(f, "Take the hill", "Hold it", 15)
            cbo.SelectedIndex = 0
            Click(f, "btnOK")
            Assert.False(f.Cancelled)
        End Using
        Assert.Equal("Take the hill", vc.VictoryConditionName)
        Assert.Equal("Hold it", vc.Description)
        Assert.Equal(15, vc.VPValue)
        Assert.True(vc.AutomaticVictory)
        Assert.Same(ao, vc.TargetAreaObjective)
    End Sub

    <Fact>
    Public Sub ChitDestructionDialogOffersOnlyEnemyInstallations()
        Dim game = TwoSidedGame()
        Dim enemy = GameDataTests.Installation(game.Faction_g.Item("FACT2"), 10, 10)
        game.Chits.add(enemy)
        game.Chits.add(GameDataTests.Installation(game.selectedFaction, 20, 20))
        Dim vc As New ChitDestructionVictoryCondition With {.VPValue = 5}
        ' The area-objective form also edits chit destruction; here its combo lists only the FACT2
        ' installation, not the selected faction's own.
        Using f As New frmAreaObjectiveProperties(vc, game)
            Dim cbo = Ctl(Of ComboBox)(f, "cboAreaObjective")
            Assert.Equal(1, cbo.Items.Count)
            Enter(f, "Raze", "Burn the depot", 20)
            cbo.SelectedIndex = 0
            Click(f, "btnOK")
        End Using
        Assert.Equal("Raze", vc.VictoryConditionName)
        Assert.Same(enemy, vc.ChitToDestroy)
    End Sub

    <Fact>
    Public Sub AttritionDialogStoresLimitsAndSwitchedOffOnes()
        ' A value of -1 marks a limit as off: the deployed limit of 10 starts checked, and the
        ' total limit starts unchecked.
        Dim vc As New AttritionVictoryCondition With {.VPValue = 5, .DeployedReductionPercent = 10, .TotalPointValueReductionPercent = -1}
        Using f As New frmAttritionVictoryCondition(vc, TwoSidedGame())
            Assert.True(Ctl(Of CheckBox)(f, "chkTotalDeployedReduction").Checked)
            Enter(f, "Bleed them", "Attrition", 30)
            Ctl(Of CheckBox)(f, "chkTotalDeployedReduction").Checked = False
            Ctl(Of CheckBox)(f, "chkTotalPointValueReduction").Checked = True
            Ctl(Of NumericUpDown)(f, "numTotal").Value = 40
            Click(f, "btnOK")
        End Using
        Assert.Equal("Bleed them", vc.VictoryConditionName)
        Assert.Equal(30, vc.VPValue)
        ' Unchecking the deployed limit stores -1, and checking the total limit stores the 40
        ' entered.
        Assert.Equal(-1.0F, vc.DeployedReductionPercent)
        Assert.Equal(40, vc.TotalPointValueReductionPercent)
    End Sub

    <Fact>
    Public Sub ResourceDialogListsTheGamesResourceTypes()
        Dim game = TwoSidedGame()
        Dim fuel As New ResourceType With {.ResourceName = "Fuel"}
        game.ResourceTypes_g.Add(fuel, fuel.Key)
        Dim ammo As New ResourceType With {.ResourceName = "Ammo"}
        game.ResourceTypes_g.Add(ammo, ammo.Key)
        Dim vc As New ResourceVictoryCondition With {.VPValue = 5, .AmountNeeded = 500}
        Using f As New frmResourceVictoryCondition(vc, game)
            Dim cbo = Ctl(Of ComboBox)(f, "cboResourceType")
            ' The items are compared by their text after sorting, so the order in which the combo
            ' fills does not matter.
            Assert.Equal({"Ammo", "Fuel"}, cbo.Items.Cast(Of Object).Select(Function(o) o.ToString()).OrderBy(Function(s) s).ToArray())
            Enter(f, "Stockpile", "Gather fuel", 25)
            Ctl(Of NumericUpDown)(f, "numResourceAmount").Value = 750
            ' The item is selected by object, and Assert.Same later checks that this same
            ' ResourceType instance is stored.
            cbo.SelectedItem = fuel
            Click(f, "btnOK")
            Assert.False(f.Cancelled)
        End Using
        Assert.Equal("Stockpile", vc.VictoryConditionName)
        Assert.Equal(750, vc.AmountNeeded)
        Assert.Equal(25, vc.VPValue)
        Assert.Same(fuel, vc.TargetResourceType)
    End Sub
End Class
