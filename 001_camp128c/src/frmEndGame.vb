Imports cmplib01

''' <summary>
''' Shows the end of a campaign. showDialog picks the turn-limit text, the victory text, or both,
''' from the game's gameEndDetails flags.
''' </summary>
Public Class frmEndGame
    'the campaign game that sends the end of game data.
    Private ptrGameData As CampaignerGameData

    ''' <summary>
    ''' Show's the end game details.
    ''' </summary>
    ''' <param name="game">CampaignGameData of the game.</param>
    ''' <remarks></remarks>
    Public Overloads Sub showDialog(ByRef game As CampaignerGameData)
        'set the reference...
        Me.ptrGameData = game
        ' With no game there is nothing to show, and the dialog stays hidden.
        If (Me.ptrGameData Is Nothing) Then Return

        If (game.gameEndDetails.turnRunOut) Then
            'this is a turn run-out end of game.
            Me.TurnRunOutEnd()
        End If

        ' This check is separate from the turn-limit one, so with both flags set the form is shown
        ' twice, turn-limit text first.
        If (game.gameEndDetails.VictoryWin) Then
            'victory condition was achieved. 
            Me.VictoryConditionEnd()
        End If

    End Sub

    ''' <summary>
    ''' End of game for turn run-out.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TurnRunOutEnd()
        Try
            Me.lblVictoryResult.Text = "The game has ended due to turn limit." & vbCrLf
            Me.lblVictoryResult.Text &= Me.VCStanding

            ' This is the base parameterless Form.ShowDialog, not the overload above, so it does
            ' not re-enter showDialog.
            Me.ShowDialog()

        Catch ex As Exception
            Call HandleException("frmEndGame.TurnRunOutEnd", ex)
        End Try
    End Sub

    ''' <summary>
    ''' End of game for victory condition.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VictoryConditionEnd()
        Try
            'assign factions.
            Dim f1 As Faction : Dim f2 As Faction
            ' The first faction key read goes to f1 and every later key overwrites f2, so key
            ' order decides which faction is which.
            Call Me.AssignFactions(f1, f2)

            'get standing
            Dim f1Score As Long
            Dim f2Score As Long

            ' Points are added onto the passed score, so both scores must start at zero. For
            ' example, achieved conditions worth 5 and 3 plus one unachieved condition give 8.
            Call VCStandingForFaction(f1, f1Score)
            Call VCStandingForFaction(f2, f2Score)

            ' Equal scores give the draw text.
            If (f1Score > f2Score) Then
                'faction 1 wins
                Me.lblVictoryResult.Text = f1.FactionName & " is victorious with " & f1Score & " victory points."
            ElseIf (f1Score < f2Score) Then
                'faction 2 wins
                Me.lblVictoryResult.Text = f2.FactionName & " is victorious with " & f2Score & " victory points."
            ElseIf (f1Score = f2Score) Then
                'draw
                Me.lblVictoryResult.Text = "Both factions have completed their victory conditions! The campaign is a draw."
            End If

            Me.ShowDialog()

        Catch ex As Exception
            Call HandleException("frmEndGame.VictoryConditionEnd", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Assigns the factions.
    ''' </summary>
    ''' <param name="f1"></param>
    ''' <param name="f2"></param>
    ''' <remarks></remarks>
    Private Sub AssignFactions(ByRef f1 As Faction, ByRef f2 As Faction)
        Try
            ' If there are no factions, both stay as passed in. If there is one faction, only f1
            ' is set.
            For Each FactionID As String In Me.ptrGameData.Faction_g.HT.Keys
                If (f1 IsNot Nothing) Then
                    'already has f1 ptr
                    f2 = Me.ptrGameData.Faction_g.Item(FactionID)
                Else
                    'we are assigning f1
                    f1 = Me.ptrGameData.Faction_g.Item(FactionID)
                End If
            Next

        Catch ex As Exception
            Call HandleException("frmEndGame.AssignFactions", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the VC standings.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function VCStanding() As String
        Try
            'save original
            Dim ret As String = "No data on victory condition standings."

            'zero the score.
            Dim f1score As Long
            Dim f2Score As Long

            'create temp factions.
            Dim f1 As Faction = Nothing : Dim f2 As New Faction
            ' f2 starts as a new Faction, so a lone faction is paired with an empty one.
            Call Me.AssignFactions(f1, f2)
            If (f1 Is Nothing) Then f1 = New Faction

            ' Gives text such as "North: 8, South: 3".
            ret = VCStandingForFaction(f1, f1score) & ", " & VCStandingForFaction(f2, f2Score)

            Return ret
        Catch ex As Exception
            'got invalid data.
            Return "Invalid Data Found"
        End Try
    End Function

    ''' <summary>
    ''' Returns the standing and the points for the faction.
    ''' </summary>
    ''' <param name="fact"></param>
    ''' <param name="points"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function VCStandingForFaction(ByRef fact As Faction, ByRef points As Long) As String
        Dim ret As String

        Try
            Dim vc As IVictoryCondition
            ' A Nothing faction throws here and returns "<Invalid Data>", with points left at
            ' whatever was summed so far.
            For Each vc In fact.FactionVictoryConditions
                If (vc.Achieved) Then
                    points += vc.VPValue
                End If
            Next

            'return the string.
            ret = fact.FactionName & ": " & points
            Return ret

        Catch ex As Exception
            Call HandleException("frmEndGame.VCStandingForFaction", ex)
            Return "<Invalid Data>"
        End Try
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing ends the modal loop but keeps the form, so it can be shown again.
        Me.Close()
    End Sub

    Private Sub chkIgnore_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIgnore.CheckedChanged
        ' Checkbox changes made before a game is set are not stored.
        If (Me.ptrGameData Is Nothing) Then Exit Sub
        Try
            'set if we are ignoring or not
            Me.ptrGameData.selectedPlayer.IgnoreEndGame = Me.chkIgnore.Checked
        Catch ex As Exception
            Call HandleException("frmEndGame.chkIgnore", ex)
        End Try
    End Sub
End Class
