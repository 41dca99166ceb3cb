' Decides, round by round, which capturable deployment zones are contested, captured or handed
' over, based on where chits sit. checkDeploymentZoneCaptures walks every zone and uses
' IsChitWithin to test each chit's precise location against the zone's boundary path. It sorts
' that presence into the zone's own faction and everyone else. When only the other side is
' present, HandleCaptureEvent advances the capture, possibly through FlipDeploymentZoneOwnership.
' Errors are reported to the shared exception handler rather than thrown.
Option Strict Off
Option Explicit On

Public Module deploymentZoneCaptureModule

    Private Const c_Module As String = "deploymentZoneCaptureModule"
    Public Enum presence_en
        friendly = 0
        enemy = 1
    End Enum

    Public Sub checkDeploymentZoneCaptures(ByRef game As CampaignerGameData)

        Dim i As Integer
        Dim j As Integer
        Dim dpname As String
        Dim mydp As DeploymentZone
        Dim mychit As ChitMember
        Dim factionPresence(1) As Boolean ' one bool for each faction (currently only 2 working)

        Try

            For Each dpname In game.DeploymentZones_g.HT.Keys
                mydp = game.DeploymentZones_g.Item(dpname)

                If mydp.Capturable Then
                    ' Captured is not reset here, so a capture carries over from one round into
                    ' the next.
                    mydp.Contested = False ' Reset the contested state for this round.

                    ' Now we check to see if a faction chit is within the capture zone boundaries.
                    factionPresence(0) = False ' faction is not present
                    factionPresence(1) = False ' faction is not present

                    ' first look for this faction's chits
                    For Each mychit In game.Chits
                        ' Every chit whose faction differs from the zone's owner counts as the
                        ' opposing side, so with more factions they would all be pooled into index
                        ' 1.
                        If mychit.OwningFaction.FactionID.Equals(mydp.FactionID) Then
                            factionPresence(0) = factionPresence(0) Or IsChitWithin(mydp, mychit)
                        Else
                            factionPresence(1) = factionPresence(1) Or IsChitWithin(mydp, mychit)
                        End If
                    Next

                    If factionPresence(0) And factionPresence(1) Then
                        mydp.Contested = True ' Both denizens are present.  Should never be the same denizen, of course.
                    End If

                    ' With no opposing chit inside, any pending capture is dropped, so the
                    ' opposing side must stay unopposed across consecutive checks.
                    If Not factionPresence(1) Then
                        'no billet - no capture!
                        mydp.Contested = False
                        mydp.Captured = False
                    End If

                    ' Capture only advances when the opposing side is present and the owner is
                    ' absent; a contested zone keeps its Captured value unchanged.
                    If Not factionPresence(0) And factionPresence(1) Then
                        Call HandleCaptureEvent(mydp, game)
                    End If
                End If

            Next dpname
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("deploymentZoneCaptureModule.CheckDeploymentZoneCaptures", ex)
        End Try
    End Sub 'checkDeploymentZoneCaptures

    Public Function IsChitWithin(ByRef dp As DeploymentZone, ByRef chit As ChitMember) As Boolean
        Try
            Dim isWithin As Boolean
            Dim myregion As Region
            isWithin = False
            ' The Region is rebuilt from the boundary path on every call and disposed by the Using
            ' block.
            myregion = New Region(dp.BoundaryGraphicsPath)
            Using myregion
                If myregion.IsVisible(chit.PreciseLocation.X, chit.PreciseLocation.Y) Then
                    isWithin = True
                End If
            End Using

            Return (isWithin)
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("deploymentZoneCaptureModule.IsChitTresspassing", ex)
            ' Any failure is reported and treated as the chit being outside the zone.
            Return (False)
        End Try
    End Function

    Friend Sub HandleCaptureEvent(ByRef zone As DeploymentZone, ByRef game As CampaignerGameData)
        Try
            ' The first unopposed check only sets Captured. A later one, with Captured still True,
            ' applies the zone's CaptureEvent.
            If zone.Captured Then
                ' Apply capture event penalty or benefit.
                Select Case zone.CaptureEvent
                    Case CaptureEvent_cgd.Hold
                        zone.Captured = True
                    Case CaptureEvent_cgd.Destroyed
                        zone.Active = False
                    Case CaptureEvent_cgd.ChangeOwnership
                        'zone is captured and now changes ownership
                        Call FlipDeploymentZoneOwnership(zone, game)
                End Select
            Else
                zone.Captured = True
            End If
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("deploymentZoneCaptureModule.HandleCaptureEvent", ex)
        End Try
    End Sub

    Friend Sub FlipDeploymentZoneOwnership(ByRef zone As DeploymentZone, ByRef game As CampaignerGameData)
        Try
            Dim i As Integer
            Dim IDs(1) As Short
            Dim factname As String
            ' Faction IDs are gathered in key order, and the zone moves to whichever of the first
            ' two it does not hold; with IDs (3, 7), owner 3 gives 7 and any other owner gives 3.
            For Each factname In game.Faction_g.HT.Keys
                IDs(i) = game.Faction_g.Item(factname).FactionID
                i += 1
            Next factname

            ' Clearing both flags makes a further capture start again from its first step.
            zone.Captured = False
            zone.Contested = False
            If zone.FactionID.Equals(IDs(0)) Then
                zone.FactionID = IDs(1)
            Else
                zone.FactionID = IDs(0)
            End If
        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException("deploymentZoneCaptureModule.FlipDeploymentZoneOwnership", ex)
        End Try

    End Sub

End Module
