''' <summary>
''' Builds a plain-text report of every battle in the game data and shows it in a modal rich text
''' box. ShowDialog stores the game and map data in fields and then formats each battle through
''' WriteBattle. WriteBattle reads those fields and calls ListInvolvedUnits and ListAssignedRules
''' once for each side. Battlegroups are expanded recursively by GetBattlegroupText. The fields must
''' be set before any formatting runs, which is why ShowDialog assigns them first.
''' </summary>
Public Class frmBattlesListing

    'critical variables
    Private ptrGameData As cmplib01.CampaignerGameData
    Private ptrFMPData As FMPLib01.FlexMapData

    ''' <summary>
    ''' Shadows the form's parameterless ShowDialog. The whole report is built before the form
    ''' appears, so the text does not change while the dialog is open.
    ''' </summary>
    Public Sub ShowDialog(ByRef gameData As cmplib01.CampaignerGameData, ByRef fmp As FMPLib01.FlexMapData)

        Dim Batt As cmplib01.Battle
        Dim BattleID As String  'key in battle hashtable
        Dim BattleText As New System.Text.StringBuilder

        ' Stored before the loop because WriteBattle and its helpers read these fields instead of
        ' taking them as parameters.
        ptrGameData = gameData
        ptrFMPData = fmp

        'walk the collection of battles and write out battle information
        For Each BattleID In gameData.Battles_g.HT.Keys
            ' Battles are listed in the key enumeration order of HT, not sorted by name or ID.
            Batt = gameData.Battles_g.Item(BattleID)
            ' The separator has no line break, so each battle name follows the dashes on the same
            ' line.
            BattleText.Append("--------------------------------------------")
            BattleText.Append(WriteBattle(Batt))
        Next BattleID

        rtbBattlesListing.Text = BattleText.ToString
        MyBase.ShowDialog()
    End Sub

    Private Function WriteBattle(ByVal Batt As cmplib01.Battle) As String

        Dim lineText As New System.Text.StringBuilder
        Dim Fact As cmplib01.Faction

        Try
            lineText.Append(Batt.BattleName & vbCrLf)
            lineText.Append("Terrain Description: " & ptrFMPData.TerrainNameAtCoord(Batt.BattleLocation) & vbCrLf)

            ' Faction keys are "FACT" joined to the numeric ID, so faction 3 is looked up as
            ' "FACT3".
            Fact = ptrGameData.Faction_g.Item("FACT" & Batt.DefendingFactionID)
            lineText.Append("Defender: " & Fact.FactionName & vbCrLf)

            Fact = ptrGameData.Faction_g.Item("FACT" & Batt.AttackingFactionID)
            lineText.Append("Attacker: " & Fact.FactionName & vbCrLf)

            lineText.Append(vbCrLf)  'add space between "forward" info and who is involved

            lineText.Append("Defending Units" & vbCrLf)
            lineText.Append(ListInvolvedUnits(Batt, Batt.DefendingFactionID) & vbCrLf)

            lineText.Append("Defending Rules Assigned" & vbCrLf)
            lineText.Append(ListAssignedRules(Batt, DefenderPOV:=True) & vbCrLf)

            lineText.Append("Attacking Units" & vbCrLf)
            lineText.Append(ListInvolvedUnits(Batt, Batt.AttackingFactionID) & vbCrLf)

            lineText.Append("Attacking Rules Assigned" & vbCrLf)
            lineText.Append(ListAssignedRules(Batt, DefenderPOV:=False) & vbCrLf)
        Catch ex As Exception
            ' An exception stops formatting of the rest of this battle. The text appended so far
            ' is still returned, and ShowDialog goes on to the next battle.
            HandleException("battlelisting", ex)
        End Try


        Return lineText.ToString
    End Function
    Private Function ListInvolvedUnits(ByVal Batt As cmplib01.Battle, ByVal validFactionID As Integer) As String

        Dim output As New System.Text.StringBuilder
        Dim aChit As cmplib01.ChitMember
        Dim aPlayer As cmplib01.Player
        Dim playerID As String  'HT key
        Dim ReinforceString As String

        Try
            For Each aChit In Batt.InvolvedChits

                ' Reset for each chit so a reinforcement label never carries over to the next
                ' unit.
                ReinforceString = ""

                ' Both sides share InvolvedChits, so each call keeps only the chits of the
                ' requested faction.
                If aChit.OwningFaction.FactionID <> validFactionID Then
                    Continue For
                End If

                ' Objectives are listed without a player. Other units are printed only when their
                ' owning player is found in Players.
                If aChit.UnitType <> cmplib01.GroundChitClass_cgd.Objective Then 'ignore installations
                    For Each playerID In ptrGameData.Players.Keys
                        aPlayer = ptrGameData.Players.Item(playerID)

                        If aPlayer.PlayerID = aChit.OwningPlayer.PlayerID Then  'found a player to print

                            'check if this unit is in a reinforcing posture
                            If aChit.currentBattlePosture = cmplib01.BattlePosture_cgd.Arriving Or aChit.currentBattlePosture = cmplib01.BattlePosture_cgd.Reinforcing Then
                                ReinforceString = "Reinforcement"
                            End If

                            'write out the chit name and owning player
                            output.Append(" " & aChit.Name & " [" & aPlayer.PlayerName & "] " & ReinforceString & vbCrLf)

                            'if this is a BG we will print out the component units, too
                            If aChit.UnitType = cmplib01.GroundChitClass_cgd.Battlegroup Then
                                ' The battlegroup's members are appended directly beneath its own
                                ' line.
                                output.Append(GetBattlegroupText(aChit))

                            End If

                            ' Stops at the first matching player so each unit is printed once.
                            Exit For
                        End If
                    Next playerID
                Else
                    ' Dead installations are hidden. Dead non-objective units are still listed,
                    ' since no status check applies to them.
                    If aChit.Status <> cmplib01.GroundUnitStatus_cgd.Dead Then
                        output.Append(" " & aChit.Name & " - installation" & vbCrLf) 'print -- installation
                    End If

                End If
            Next aChit
        Catch ex As Exception
            HandleException("battlelisting.listinvolvedunits", ex)
        End Try

        Return output.ToString

    End Function

    Private Function GetBattlegroupText(ByRef bg As cmplib01.BattlegroupChit) As String

        Dim childChit As cmplib01.ChitMember
        Dim sb As New System.Text.StringBuilder

        'print subunits
        For Each childChit In bg.members
            ' Dead members are skipped at every nesting level.
            If childChit.Status = cmplib01.GroundUnitStatus_cgd.Dead Then
                Continue For
            End If

            If childChit.UnitType = cmplib01.GroundChitClass_cgd.Battlegroup Then

                ' The nested battlegroup's own name is not printed. Only its living members
                ' appear, followed by an extra blank line from the added vbCrLf.
                sb.Append(GetBattlegroupText(childChit) & vbCrLf)

            Else
                sb.Append(" ==" & childChit.Name & vbCrLf)
            End If

        Next childChit

        Return sb.ToString

    End Function

    Private Function ListAssignedRules(ByVal Batt As cmplib01.Battle_2, ByVal DefenderPOV As Boolean) As String

        Dim thisRule As cmplib01.Rule
        Dim assignedRules As cmplib01.ChitRules_c
        Dim sb As New System.Text.StringBuilder

        ' Selects one side's rule collection. WriteBattle lists the other side's rules with a
        ' second call.
        If DefenderPOV = True Then
            assignedRules = Batt.DefenderAssigned
        Else
            assignedRules = Batt.AttackerAssigned
        End If

        For Each thisRule In assignedRules
            sb.Append(" *" & thisRule.ptrRule.RuleName)
            sb.Append("   " & thisRule.ptrRule.RuleText & vbCrLf)
        Next thisRule

        If assignedRules.Count = 0 Then
            sb.Append("<none>" & vbCrLf)
        End If

        Return sb.ToString

    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing a modal form ends ShowDialog without disposing this instance.
        Me.Close()
    End Sub
End Class
