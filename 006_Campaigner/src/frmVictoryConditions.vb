''' <summary>
''' Lets the user view and change the victory conditions of the selected faction in the shared game
''' data, editing that faction's collection in place. ListExistingVictoryConditions rebuilds the
''' list from the collection, holds the faction's final condition in ptrFinal, and creates one if
''' none exists. The handlers that change the collection call it afterwards so the list and the
''' points threshold stay in step. Each add button builds a condition with default values, shows its
''' property dialog, and adds it only if that dialog was not cancelled.
''' </summary>
Public Class frmVictoryConditions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes made here go straight into this object's faction collection, so they remain even
    ''' when Cancelled stays True.
    ''' </summary>
    Private ptrGameData As cmplib01.CampaignerGameData
    ''' <summary>
    ''' The final condition is kept out of the list; its VPValue is the threshold shown and edited
    ''' in numVPsToWin.
    ''' </summary>
    Private ptrFinal As cmplib01.FinalVictoryCondition
    Private bPopulating As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor first so the controls exist before
    ''' ListExistingVictoryConditions fills them.
    ''' </summary>
    Public Sub New(ByRef GameData As cmplib01.CampaignerGameData)
        Me.New()

        ptrGameData = GameData
        ListExistingVictoryConditions()
    End Sub

    ''' <summary>
    ''' Starts True so that closing the form any way other than OK reports a cancellation.
    ''' </summary>
    Private bCancelled As Boolean = True
    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return bCancelled
        End Get
    End Property

    ''' <summary>
    ''' Splits the collection into listed conditions and the final one, summing the listed VP values
    ''' along the way. For example, with conditions worth 5 and 10 and no final condition, a new
    ''' automatic final condition worth 15 is added to the collection and the spinner shows 15. If
    ''' several final conditions exist, the last one found is used.
    ''' </summary>
    Private Sub ListExistingVictoryConditions()
        Dim bNeedFinality As Boolean = True
        Dim iTotalVP As Integer

        bPopulating = True
        lstVictoryConditions.Items.Clear()
        For Each vc As cmplib01.IVictoryCondition In ptrGameData.selectedFaction.FactionVictoryConditions
            If TypeOf vc Is cmplib01.FinalVictoryCondition Then
                bNeedFinality = False
                ptrFinal = CType(vc, cmplib01.FinalVictoryCondition)
            Else
                lstVictoryConditions.Items.Add(vc)
                iTotalVP += vc.VPValue
            End If
        Next
        If bNeedFinality Then
            Dim vcf As New cmplib01.FinalVictoryCondition
            vcf.AutomaticVictory = True
            vcf.VPValue = iTotalVP
            ptrGameData.selectedFaction.FactionVictoryConditions.Add(vcf)
            ptrFinal = vcf
        End If
        ' Setting Value raises ValueChanged, which writes the same number back into ptrFinal. The
        ' spinner's Minimum and Maximum must allow this value, or the assignment throws.
        numVPsToWin.Value = ptrFinal.VPValue

        bPopulating = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' CInt rounds the spinner's Decimal value to the nearest integer.
        ptrFinal.VPValue = CInt(numVPsToWin.Value)
        bCancelled = False
        ' Closing a modal form leaves it undisposed, so the caller can still read Cancelled.
        Me.Close()
    End Sub

    Private Sub btnAreaObjective_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAreaObjective.Click
        Try
            Dim vc As New cmplib01.AreaObjectiveVictoryCondition
            With vc
                .VictoryConditionName = "New Area Objective VC"
                .Description = "Enter a description"
                .AutomaticVictory = False
                .VPValue = 5
            End With
            ' The dialog edits vc directly. A cancelled condition is simply dropped because it was
            ' never added to the collection.
            Dim vcForm As New CVCForms.frmAreaObjectiveProperties(vc, ptrGameData)
            vcForm.ShowDialog()
            If vcForm.Cancelled Then
                Exit Sub
            End If
            ptrGameData.selectedFaction.FactionVictoryConditions.Add(vc)
            ListExistingVictoryConditions()
        Catch ex As Exception
            ' The condition is not added if anything above throws.
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub


    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If lstVictoryConditions.SelectedItem Is Nothing Then
            Exit Sub
        End If
        ' The list holds the condition objects themselves, so the dialog edits the faction's
        ' condition in place.
        Dim vc As cmplib01.IVictoryCondition = CType(lstVictoryConditions.SelectedItem, cmplib01.IVictoryCondition)
        ' A ChitDestruction condition opens the area objective dialog. Any other type opens
        ' nothing, but the list is still refreshed. The dialog's Cancelled flag is not checked
        ' here.
        Select Case vc.VCType
            Case cmplib01.VictoryConditionClass_cgd.AreaObjective
                Dim vcForm As New CVCForms.frmAreaObjectiveProperties(vc, ptrGameData)
                vcForm.ShowDialog()
            Case cmplib01.VictoryConditionClass_cgd.AttritionObjective
                Dim vcForm As New CVCForms.frmAttritionVictoryCondition(vc, ptrGameData)
                vcForm.ShowDialog()
            Case cmplib01.VictoryConditionClass_cgd.ChitDestruction
                Dim vcForm As New CVCForms.frmAreaObjectiveProperties(vc, ptrGameData)
                vcForm.ShowDialog()
            Case cmplib01.VictoryConditionClass_cgd.Resource
                Dim vcForm As New CVCForms.frmResourceVictoryCondition(vc, ptrGameData)
                vcForm.ShowDialog()
        End Select
        ListExistingVictoryConditions()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lstVictoryConditions.SelectedItem Is Nothing Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you wish to delete this Victory Condition?", _
         "Confirm Delete", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Removes the object held by the list. The final condition is never listed, so it
            ' cannot be deleted here.
            ptrGameData.selectedFaction.FactionVictoryConditions.Remove(lstVictoryConditions.SelectedItem)
            ListExistingVictoryConditions()
        End If
    End Sub

    Private Sub btnChitDestruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChitDestruction.Click
        Dim vc As New cmplib01.ChitDestructionVictoryCondition
        Try
            With vc
                .VictoryConditionName = "New Area Objective VC"
                .Description = "Enter a description"
                .AutomaticVictory = False
                .VPValue = 5
            End With
            ' A chit destruction condition is edited with the area objective properties dialog.
            Dim vcForm As New CVCForms.frmAreaObjectiveProperties(vc, ptrGameData)
            vcForm.ShowDialog()
            If vcForm.Cancelled Then
                Exit Sub
            End If
            ptrGameData.selectedFaction.FactionVictoryConditions.Add(vc)
            ListExistingVictoryConditions()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub

    Private Sub btnAttrition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttrition.Click
        Dim vc As New cmplib01.AttritionVictoryCondition
        Try
            With vc
                .VictoryConditionName = "New Attrition Victory Condition"
                .Description = "Enter a description"
                .AutomaticVictory = False
                .VPValue = 5
            End With
            Dim vcForm As New CVCForms.frmAttritionVictoryCondition(vc, ptrGameData)
            vcForm.ShowDialog()
            If vcForm.Cancelled Then
                Exit Sub
            End If
            ptrGameData.selectedFaction.FactionVictoryConditions.Add(vc)
            ListExistingVictoryConditions()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub

    Private Sub btnResource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResource.Click
        Dim vc As New cmplib01.ResourceVictoryCondition
        Try
            With vc
                .VictoryConditionName = "New Resource Victory Condition"
                .Description = "Enter a description"
                .AutomaticVictory = False
                .VPValue = 5
                ' A resource condition also needs a target amount, which defaults to 500.
                .AmountNeeded = 500
            End With
            Dim vcForm As New CVCForms.frmResourceVictoryCondition(vc, ptrGameData)
            vcForm.ShowDialog()
            If vcForm.Cancelled Then
                Exit Sub
            End If
            ptrGameData.selectedFaction.FactionVictoryConditions.Add(vc)
            ListExistingVictoryConditions()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("modCampaignerCommon", ex)
        End Try
    End Sub

    Private Sub numVPsToWin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numVPsToWin.ValueChanged
        ' ptrFinal stays Nothing until ListExistingVictoryConditions first runs, for example when
        ' the form is built with the parameterless constructor.
        If Not ptrFinal Is Nothing Then
            ptrFinal.VPValue = CInt(numVPsToWin.Value)
        End If
    End Sub
End Class
