' Provides a dialog for editing the GCRules list of a GroundChitType. The left list shows every
' entry from the game's RuleTypes_g, and the right list shows the objective's current rules. Add,
' Remove and Remove All change GCRules at once, along with the right list. OK only closes the
' dialog, and nothing is rolled back. Adding a rule that is already selected adds it a second
' time.
#Region " IMPORTS "
Imports cmplib01
#End Region

#Region " frmAssignRules "
Public Class frmAssignRules
#Region " CLASS MEMBERS "
    Private c_MODULE As String = "frmAssignRules"
    Private _objective As GroundChitType
    Private _game As CampaignerGameData
#End Region

#Region " CLASS CONSTRUCTOR "
    Public Sub New(ByRef obj As GroundChitType, ByRef ptrGame As CampaignerGameData)
        InitializeComponent()
        _objective = obj
        _game = ptrGame
        ListAvailableRules()
        ListExistingRules()
    End Sub
#End Region

#Region " CLASS METHODS "
    Private Sub ListAvailableRules()
        Dim key As String
        Try
            ' Each key is resolved through Item, so the left list holds the same rule objects that
            ' RuleTypes_g stores.
            For Each key In _game.RuleTypes_g.HT.Keys
                lstAvailable.Items.Add(_game.RuleTypes_g.Item(key))
            Next key
        Catch ex As Exception
            ' On an exception, the failure is reported under this form's module name, and any
            ' items already added stay in the list.
            HandleException(c_MODULE, ex)
        End Try
    End Sub

    Private Sub ListExistingRules()
        Dim rule As RuleType

        Try
            For Each rule In _objective.GCRules
                lstSelected.Items.Add(rule)
            Next rule
        Catch ex As Exception
            HandleException(c_MODULE, ex)
        End Try
    End Sub
#End Region

#Region " EVENT HANDLERS "
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If lstSelected.SelectedItem Is Nothing Then
            Return
        Else
            ' GCRules is changed first because removing the list item clears SelectedItem, and a
            ' second read of it would then give Nothing.
            _objective.GCRules.Remove(lstSelected.SelectedItem)
            lstSelected.Items.Remove(lstSelected.SelectedItem)
        End If
    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        _objective.GCRules.Clear()
        lstSelected.Items.Clear()
    End Sub

    ''' <summary>
    ''' The rule edits were already written to GCRules, so closing is all that is left to do.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If lstAvailable.SelectedItem Is Nothing Then
            Return
        Else
            ' The same object goes into both GCRules and the right list, so Remove can later take
            ' it out of both.
            _objective.GCRules.Add(CType(lstAvailable.SelectedItem, cmplib01.RuleType))
            lstSelected.Items.Add(lstAvailable.SelectedItem)
        End If
    End Sub
#End Region

End Class
#End Region
