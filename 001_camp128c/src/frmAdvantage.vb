' Edits one Advantage in a modal dialog: its name, description and expiration contract. The
' overloaded showdialog keeps the Advantage reference, fills the contract and status combo boxes,
' loads the current values into the controls, and then blocks in the base ShowDialog. Changing the
' contract combo shows the single panel that the chosen contract type needs. OK writes the
' controls back into the same Advantage and replaces its contract with a new object. Cancel closes
' without writing anything.
Imports cmplib01
Imports system.Enum

Public Class frmAdvantage
    Private ptrAdv As cmplib01.Advantage
    Private sVal() As Integer
    Private sName() As String
    ''' <summary>
    ''' The fill order matters here. Populate selects combo indexes and looks up status names, so
    ''' both combos must already hold their items.
    ''' </summary>
    Public Overloads Sub showdialog(ByVal value As Advantage)
        ptrAdv = value

        PopulateContracts()
        PopulateStatusBox()
        Populate()
        ShowDialog()
    End Sub

    Private Sub PopulateContracts()
        Try
            ' The item order fixes the index used everywhere else: 0 is never, 1 is status, 2 is
            ' turns and 3 is battle. Populate and UpdateAdvantage both depend on this order.
            cboExpiry.Items.Add(New NonExpiringContract)
            cboExpiry.Items.Add(New StatusExpiringContract)
            cboExpiry.Items.Add(New TurnNumberExpiringContract)
            cboExpiry.Items.Add(New BattleExpiringContract)
            ' Setting the index here fires cboExpiry_SelectedIndexChanged, which hides every
            ' expiry panel for the never-expiring default.
            cboExpiry.SelectedIndex = 0
        Catch ex As Exception
            HandleException("frmAdvantage", ex)
        End Try
    End Sub
    Private Sub PopulateStatusBox()
        Try
            ' sVal and sName are parallel because both enum calls return the members in the same
            ' order. One combo index therefore picks a name here and its value in UpdateAdvantage.
            sVal = System.Enum.GetValues(GetType(GroundUnitStatus_cgd))

            sName = System.Enum.GetNames(GetType(GroundUnitStatus_cgd))

            cboStatus.Items.Clear()

            For Each s As String In sName
                cboStatus.Items.Add(s)
            Next

            cboStatus.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Populate()
        Try
            txtName.Text = ptrAdv.name
            txtDescription.Text = ptrAdv.description

            'load up the existing expiry contract.  Each type has a different management screen.
            Select Case ptrAdv.contract.ExpirationContract
                Case ExpirationContractType.never_expires
                    cboExpiry.SelectedIndex = 0
                    Exit Sub

                Case ExpirationContractType.status_expire
                    cboExpiry.SelectedIndex = 1
                    Dim x As StatusExpiringContract = ptrAdv.contract

                    ' The stored status is matched by its name. If the name is not found,
                    ' GetIndexFromEnumName returns 0 and the first status is selected.
                    Dim sIndex As Integer = GetIndexFromEnumName(x.requiredStatus.ToString())
                    cboStatus.SelectedIndex = sIndex

                    Exit Sub

                Case ExpirationContractType.number_of_turns
                    cboExpiry.SelectedIndex = 2
                    Dim c As TurnNumberExpiringContract = ptrAdv.contract
                    numTurns.Value = c.numberTurns
                    Exit Sub

                Case ExpirationContractType.battle_expire
                    cboExpiry.SelectedIndex = 3

                    Dim c As BattleExpiringContract = ptrAdv.contract
                    ' The two option buttons mirror a single flag, so a contract that expires
                    ' after a loss checks optLose.
                    optWin.Checked = Not c.expiresAfterLoss
                    optLose.Checked = c.expiresAfterLoss
                    Exit Sub
                Case Else
                    cboExpiry.SelectedIndex = 0
            End Select
        Catch ex As Exception
                ' Any failure above is reported, and the name box keeps the loaded name.
                HandleException("frmAdvantage", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Walks sName, counting positions, until it finds an exact, case-sensitive match. If nothing
    ''' matches, the loop ends and the function returns the Integer default of 0.
    ''' </summary>
    Private Function GetIndexFromEnumName(ByVal sEnumName As String) As Integer
        Dim idx As Integer
        Dim sCheck As String
        Try
            idx = 0
            For Each sCheck In Me.sName
                If sCheck.Equals(sEnumName) Then
                    Return idx
                Else
                    idx += 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    Private Sub cboExpiry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExpiry.SelectedIndexChanged
        pnlStatusExpiration.Visible = False
        pnlTurnExpiration.Visible = False
        pnlBattleExpiry.Visible = False

        'don't know what to do here, safety!
        If cboExpiry.SelectedItem Is Nothing Then Exit Sub

        Try
            Dim contract As IExpirationContract = cboExpiry.SelectedItem

            ' Each combo item is a contract instance, so its own ExpirationContract value picks
            ' the panel. A never-expiring contract leaves all three panels hidden.
            Select Case contract.ExpirationContract
                Case ExpirationContractType.never_expires
                    Exit Sub
                Case ExpirationContractType.status_expire
                    pnlStatusExpiration.Visible = True 'show this panel 
                Case ExpirationContractType.number_of_turns
                    pnlTurnExpiration.Visible = True
                Case ExpirationContractType.battle_expire
                    pnlBattleExpiry.Visible = True
            End Select

        Catch ex As Exception
            HandleException("frmAdvantage", ex)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        UpdateAdvantage()
        Me.Close()

    End Sub
    
    Private Sub UpdateAdvantage()
        Try
            ptrAdv.name = txtName.Text
            ptrAdv.description = txtDescription.Text

            ' Always builds a fresh contract from the controls, so values of the old contract that
            ' are not shown on screen are not carried over.
            Select Case cboExpiry.SelectedIndex
                Case 0
                    ptrAdv.contract = New NonExpiringContract
                Case 1
                    Dim c As New StatusExpiringContract
                    Dim strSelected As String = cboStatus.SelectedText
                    ' For example, if the status combo shows its third name, sVal(2) is that
                    ' member's value.
                    c.requiredStatus = sVal(cboStatus.SelectedIndex)
                    ptrAdv.contract = c
                Case 2
                    Dim c As New TurnNumberExpiringContract
                    c.numberTurns = CLng(numTurns.Value)
                    ptrAdv.contract = c
                Case 3
                    Dim c As New BattleExpiringContract
                    ' This is the inverse of Populate: a checked win option means the contract
                    ' does not expire after a loss.
                    If optWin.Checked = True Then
                        c.expiresAfterLoss = False
                    Else
                        c.expiresAfterLoss = True
                    End If

                    ptrAdv.contract = c

            End Select
        Catch ex As Exception
            HandleException("frmAdvantage", ex)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing without calling UpdateAdvantage leaves the Advantage untouched.
        Me.Close()
    End Sub
End Class
