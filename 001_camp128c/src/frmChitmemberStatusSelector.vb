''' <summary>
''' Lets the user pick a new status for a chit member and logs the change. showdialog stores the
''' game and member, fills the combo with the status enum's names, preselects the current status and
''' then blocks until the form closes; the combo handler keeps newStatus in step with the selection;
''' OK applies and logs only a real change, while Cancel discards it.
''' </summary>
Public Class frmChitmemberStatusSelector

    Private ptrMember As cmplib01.ChitMember
    Private ptrGame As cmplib01.CampaignerGameData
    Private eNames As String()
    Private eValues As Integer()
    Private previousStatus As cmplib01.GroundUnitStatus_cgd
    Private newStatus As cmplib01.GroundUnitStatus_cgd

    Public Overloads Sub showdialog( _
        ByRef game As cmplib01.CampaignerGameData, _
        ByRef member As cmplib01.ChitMember _
            )
        Dim sName As String
        Dim i As Integer

        Try
            ' store reference to member
            ptrMember = member
            ptrGame = game

            ' get the types of status
            eNames = _
                [Enum].GetNames(GetType(cmplib01.GroundUnitStatus_cgd))
            ' Names and values come back in the same order, so combo index i maps to eValues(i).
            eValues = _
                [Enum].GetValues(GetType(cmplib01.GroundUnitStatus_cgd))

            For Each sName In eNames
                cboStatus.Items.Add(sName.Replace("_", ""))
            Next sName
            ' Both start at the current status, so pressing OK without changing the selection
            ' writes and logs nothing.
            previousStatus = member.Status
            newStatus = member.Status
            For i = 0 To eValues.GetUpperBound(0)
                If eValues(i).Equals(member.Status) Then
                    ' Setting SelectedIndex raises SelectedIndexChanged, which sets newStatus to
                    ' this same value.
                    cboStatus.SelectedIndex = i
                    Exit For
                End If
            Next i
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException( _
                "frmChitmemberStatusSelector.showDialog", ex)
        End Try

        ' Reached even when setup above threw, since the exception is handled and not rethrown.
        Me.ShowDialog()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The log entry records the old and new status names, the selected player's name and the
        ' elapsed time.
        If previousStatus.Equals(newStatus) = False Then
            ' update status
            ptrMember.Status = newStatus
            ' create log event
            ptrGame.LogEvents.Add( _
                New cmplib01.CampaignerLogEvent( _
                    "Item '" & ptrMember.Name & _
                    "' status changed to " & newStatus.ToString & _
                    " from " & previousStatus.ToString, _
                    ptrGame.selectedPlayer.PlayerName, _
                    ptrGame.ElapsedTime.ToString, _
                    "<none>", _
                    0))
        End If
        ' close dialog
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub cboStatus_SelectedIndexChanged( _
            ByVal sender As Object, _
                ByVal e As System.EventArgs) _
                    Handles cboStatus.SelectedIndexChanged
        ' set new status for member
        newStatus = CType(eValues(cboStatus.SelectedIndex), cmplib01.GroundUnitStatus_cgd)
    End Sub
End Class
