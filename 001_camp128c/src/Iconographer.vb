Imports cmplib01
Public Class Iconographer


    ''' <summary>
    ''' Can return Nothing for an enemy that is not shown, so callers must allow for Nothing. When
    ''' forReplay is True, histo supplies the detection level and status.
    ''' </summary>
    Public Shared Function ChitIcon(ByRef chit As ChitMember, ByRef mapper As cCampaignerMapMaker, Optional ByVal forReplay As Boolean = False, _
                                    Optional ByVal histo As HistoricalEntry = Nothing, Optional ByVal forEnemy As Boolean = False) As Bitmap

        Dim detectionStatus As ChitDetectionLevel_cdl

        Try

            detectionStatus = chit.detectionLevelThisTurn
            If forReplay Then 'allow private vars to be overridden by passed histo event for the replay
                detectionStatus = histo.detectionStatus
            End If
            If forReplay Then
                If histo.unitStatus = GroundUnitStatus_cgd.disbanded Then
                    Return mapper.CampaignerImages.disbanded
                End If
            Else
                If chit.Status = GroundUnitStatus_cgd.disbanded Then
                    Return mapper.CampaignerImages.disbanded
                End If
            End If

            ' In replay only the entry's status counts, so a chit disbanded now shows as it was.
            If Not forReplay AndAlso chit.Status = GroundUnitStatus_cgd.disbanded Then
                Dim t As Image = mapper.CampaignerImages.disbanded
                Return t
            End If

            If forEnemy Then
                'replay or live
                If chit.Status = GroundUnitStatus_cgd.Dead Then 'crossed swords
                    Dim t As Bitmap = mapper.CampaignerImages.deadEnemy
                    ' Magenta pixels become transparent in the shared library bitmap itself, not
                    ' in a copy.
                    t.MakeTransparent(Color.Magenta)
                    Return t
                Else 'is the enemy alive
                    ' The first matching Case wins. The range 1 To DetectionByPlayerforFaction
                    ' already includes DetectionByPlayerforFaction, so the later Is >= case only
                    ' catches higher levels.
                    Select Case detectionStatus
                        Case ChitDetectionLevel_cdl.Dead
                            Return mapper.CampaignerImages.deadEnemy
                        Case ChitDetectionLevel_cdl.Undetected,
                        ChitDetectionLevel_cdl.Undetected
                            Return Nothing 'don't show this unit
                        Case 1 To ChitDetectionLevel_cdl.Detected 'the red eye
                            Return mapper.CampaignerImages.spottedEnemy


                        Case Is >= ChitDetectionLevel_cdl.Detected 'the normal bg
                            If chit.UnitType = GroundChitClass_cgd.Objective Then
                                Return CType(chit, InstallationChit).ptrInstallation.Icon("Owner")
                            Else
                                Return chit.icon
                            End If
                        Case Else 'if all else fails just return the undetected icon
                            Return Nothing
                    End Select
                End If
            Else 'the chit is for us
                ' Friendly chits are always shown, whatever their detection level.
                If chit.Status = GroundUnitStatus_cgd.Dead Then 'crossed swords
                    Dim t As Bitmap = mapper.CampaignerImages.deadFriendly
                    t.MakeTransparent(Color.Magenta)
                    Return t
                Else
                    If chit.UnitType = GroundChitClass_cgd.Objective Then
                        Return CType(chit, InstallationChit).ptrInstallation.Icon("Owner")
                    Else
                        Return chit.icon
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception, such as a failed cast, gives the '?' icon instead of leaving the map
            ' without an image.
            Return mapper.CampaignerImages.unknownIcon 'use '?' icon in case of error
        End Try
    End Function

End Class
