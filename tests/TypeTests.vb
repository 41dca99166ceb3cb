Imports System.Reflection
Imports Campaigner
Imports cmplib01
Imports Xunit

''' <summary>
''' Tests that the editors for objective, rule, resource, token and order types write what is
''' entered back into the objects they were given, and that those objects then take effect in the
''' game. Each dialog test shows a form, sets its controls by name, clicks a button and checks the
''' edited object after the form is disposed. The game data is built up in the test before the form
''' opens, because the forms read it when they are shown or when a check runs. Private checks are
''' reached through reflection.
''' </summary>
Public Class TypeTests

    <Fact>
    Public Sub PickedIconIsTheOnePlacedChitsOfTheTypeGet()
        Using b As New Builder
            b.NewGameWithSampleMap()
            Dim depot As New ObjectiveType With {.GroundChitClass = GroundChitClass_cgd.Objective}
            ' A solid magenta icon lets the final pixel check tell the picked image apart from
            ' whatever else is drawn on the sample map.
            Dim picked As New Bitmap(16, 16)
            Using g = Graphics.FromImage(picked)
                g.Clear(Color.Magenta)
            End Using
            ' The dialog edits depot in place, so the asserts after this block read its new values
            ' straight from depot.
            Using f As New frmChitProperties(frmChitProperties.OpenMode.ObjectiveType, b.Game, depot, b.Map.FMPData.MoveTypeLookup, "units", False)
                f.Show()
                Ctl(Of TextBox)(f, "txtTypeName").Text = "Depot"
                Ctl(Of PictureBox)(f, "picOwner").Image = picked
                ' Either btnC1 or btnC2 may carry the "Add" caption, so the button is found by its
                ' text; First throws if neither does.
                Dim add = {"btnC1", "btnC2"}.Select(Function(n) Ctl(Of Button)(f, n)).First(Function(x) x.Text = "Add")
                add.PerformClick()
                Assert.False(f.actionCancelled)
            End Using
            Assert.Equal("Depot", depot.TypeName)
            ' The type is only drawn once it is registered in the game and a chit points at it
            ' through ptrInstallation.
            b.Game.ObjectiveTypes.add(depot)
            Dim chit = GameDataTests.Installation(b.Game.selectedFaction, 300, 500)
            chit.ptrInstallation = depot
            b.Game.Chits.add(chit)
            b.Map.RedrawMap()
            ' The chit sits at (300, 500), so this pixel must come from the picked icon.
            Assert.Equal(Color.Magenta.ToArgb(), b.Map.MapBitmap.GetPixel(300, 500).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub RulePickerFillsTheNewRuleType()
        Dim game As New CampaignerGameData
        Dim rule As New ResourceConsumingRuleType
        Using f As New frmRulePicker(game, rule, "units", False)
            f.Show()
            Ctl(Of TextBox)(f, "txtRuleTypeName").Text = "Bridging"
            Ctl(Of TextBox)(f, "txtRuleText").Text = "Lays a bridge"
            ' The up-down gives the decimal 3, which is expected back in BasicRange as the single
            ' 3.0F.
            Ctl(Of NumericUpDown)(f, "NumRange").Value = 3
            Click(f, "btnOK")
            Assert.False(f.CancelPressed)
        End Using
        Assert.Equal("Bridging", rule.RuleName)
        Assert.Equal("Lays a bridge", rule.RuleText)
        Assert.Equal(3.0F, rule.BasicRange)
    End Sub

    <Fact>
    Public Sub ResourceCostPickerTakesOnlyOKAsAPick()
        Dim game As New CampaignerGameData
        Dim fuel As New ResourceType With {.ResourceName = "Fuel"}
        game.ResourceTypes_g.Add(fuel, fuel.ResourceName)
        ' Each pass uses a new form: with OK, CancelPressed must be False; with a plain Close, it
        ' must be True.
        For Each confirm In {True, False}
            Using f As New frmResourceCostPicker With {.CGD = game}
                f.Show()
                Ctl(Of ListBox)(f, "lstResourceTypes").SelectedIndex = 0
                If confirm Then Click(f, "btnOK") Else f.Close()
                Assert.Equal(Not confirm, f.CancelPressed)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ResourceTypeInUseCannotBeDeleted()
        Dim game As New CampaignerGameData
        Dim fuel As New ResourceType With {.ResourceName = "Fuel"}
        game.ResourceTypes_g.Add(fuel, fuel.ResourceName)
        Using editor As New frmNewEmptyCampaign(game)
            ' The lambda calls the private check again each time, so every assert sees the game
            ' data as it stands at that moment.
            Dim check = Function() CBool(GetType(frmNewEmptyCampaign).GetMethod("IsResourceValidToDelete", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(editor, {fuel}))
            Assert.True(check())
            Dim inst As New ObjectiveType
            ' This objective type uses Fuel by ResourceTypeID, which must block deletion.
            inst.ObjectiveResources.Add(New Resource With {.ResourceTypeID = fuel.ResourceTypeID, .ResourceName = "Fuel"}, "RESO1")
            game.ObjectiveTypes.add(inst)
            Assert.False(check())
            ' The objective type is removed so the next assert depends only on the rule's cost,
            ' which refers to Fuel by name.
            game.ObjectiveTypes.remove(inst)
            Dim rule As New ResourceConsumingRuleType
            rule.Costs.Add(New ResourceCost With {.ResourceTypeName = "Fuel", .ResourceCost = 2})
            game.RuleTypes_g.Add(rule, rule.Key)
            Assert.False(check())
        End Using
    End Sub

    <Fact>
    Public Sub NewResourceTypeTakesAnUnusedIdAndNeedsAnUnusedName()
        Dim game As New CampaignerGameData
        ' A reopened campaign's types hold the IDs that this process's counter gives next.
        Dim loaded = {New ResourceType With {.ResourceName = "Deployment Point"}, New ResourceType With {.ResourceName = "Fuel"}}
        For Each t In loaded
            ' After the shift of 2, the first loaded type holds the ID that the next new type
            ' receives, as the following assert confirms.
            t.ResourceTypeID += 2S
            game.ResourceTypes_g.Add(t, t.ResourceName)
        Next
        Dim spare As New ResourceType With {.ResourceName = "Spare Parts"}
        Assert.Equal(loaded(0).ResourceTypeID, spare.ResourceTypeID)
        ' AddNew must move spare to an ID that no loaded type holds.
        game.ResourceTypes_g.AddNew(spare)
        Assert.DoesNotContain(spare.ResourceTypeID, loaded.Select(Function(t) t.ResourceTypeID))
        ' A second "Fuel" is refused with ArgumentException, and the first one stays under that
        ' key.
        Assert.Throws(Of ArgumentException)(Sub() game.ResourceTypes_g.AddNew(New ResourceType With {.ResourceName = "Fuel"}))
        Assert.Same(loaded(1), game.ResourceTypes_g.Item("Fuel"))
    End Sub

    <Fact>
    Public Sub DefinedItemsListTheTokenTypesAndOrders()
        Dim game As New CampaignerGameData
        For Each name In {"Smoke", "Mines"}
            Dim token As New TokenType With {.TypeName = name}
            game.TokenTypes.Add(token.Key, token)
        Next
        Dim hold As New OrderType With {.OrderName = "Hold"}
        game.Orders_g.Add(hold, hold.Key)
        Using obd As New ctlObjectDisplay
            obd.campaignerGameData = game
            obd.ListItems()
            ' The list view is read again on each call and sorted, so the order of the items does
            ' not matter and filter changes show up.
            Dim listed = Function(kind As CampaignerObjectType_cot) Ctl(Of ListView)(obd, "lstObjects").Items.Cast(Of CampaignerListViewItem)().Where(Function(i) i.CampaignerObjectType = kind).Select(Function(i) i.Text).OrderBy(Function(t) t).ToArray()
            Assert.Equal({"Mines", "Smoke"}, listed(CampaignerObjectType_cot.token))
            Assert.Equal({"Hold"}, listed(CampaignerObjectType_cot.order))
            ' Unchecking the order filter empties the order entries but leaves both token entries.
            Ctl(Of CheckBox)(obd, "chkFilterOrders").Checked = False
            Assert.Empty(listed(CampaignerObjectType_cot.order))
            Assert.Equal(2, listed(CampaignerObjectType_cot.token).Length)
        End Using
    End Sub
End Class
