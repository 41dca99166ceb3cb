' Edits either an area objective victory condition or a chit destruction victory condition in one
' dialog, with the mode chosen by the runtime type of the object passed to the constructor. The
' constructor stores the game data, fills the single target combo box with candidates not owned by
' the selected faction, and then PopulateProperties copies the condition's values into the
' controls. OK calls SaveProperties, which writes the controls straight back into that same object
' before closing. Cancel or closing the window leaves bCancelled True.
Option Strict On
Option Explicit On 
Imports System.Windows.Forms
Imports cmplib01

Public Class frmAreaObjectiveProperties
    '
    ' Form for editing props for the Area Objective Victory Condition
    '
    Private Const c_Module As String = "frmAreaObjectiveVCProperites"

    ' button state
    Private m_Cancelled As Boolean

    ' game data
    Private ptrGameData As CampaignerGameData
    ''' <summary>
    ''' Only one of this field and the next is set, matching ChitDestructionMode.
    ''' </summary>
    Private ptrAreaObjectiveVC As AreaObjectiveVictoryCondition
    Private ptrChitDestructionVC As ChitDestructionVictoryCondition
    ''' <summary>
    ''' Starts True and only a successful OK clears it, so closing the window counts as Cancel.
    ''' </summary>
    Private bCancelled As Boolean = True
    ''' <summary>
    ''' Decides which of the two condition fields every later method reads and which labels and
    ''' messages are shown.
    ''' </summary>
    Private ChitDestructionMode As Boolean = False

    Public Sub New()
        MyBase.New()

        '--------------------------------------------------------------------------------
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        '
    End Sub

    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return bCancelled
        End Get
    End Property
    Public Sub New(ByRef VC As IVictoryCondition, ByRef GameData As CampaignerGameData)
        Me.New()

        Try
            ' wire up the variables
            ptrGameData = GameData

            ' Any object that is not an area objective condition goes down the chit destruction
            ' branch and is cast to that type.
            If TypeOf VC Is AreaObjectiveVictoryCondition Then
                ptrAreaObjectiveVC = CType(VC, AreaObjectiveVictoryCondition)
                ListAvailableAreaObjectives()
            Else
                ptrChitDestructionVC = CType(VC, ChitDestructionVictoryCondition)
                ChitDestructionMode = True
                ListAvailableInstallations()
            End If
        Catch ex As Exception
            Call HandleException(c_Module, ex)
        End Try
        ' Runs after the combo is filled, because assigning SelectedItem can only pick an object
        ' already in Items.
        PopulateProperties()
    End Sub
    Private Sub ListAvailableAreaObjectives()
        ' show all area objectives not owned by us (select target for owned AO)
        Dim AO As AreaObjective

        Try
            cboAreaObjective.Items.Clear()

            ' add all area objectives
            For Each AO In ptrGameData.AreaObjectives
                ' An area objective's OwningFaction is compared directly with the faction ID,
                ' unlike chits, whose OwningFaction object supplies FactionID.
                If AO.OwningFaction <> ptrGameData.selectedFaction.FactionID Then
                    ' add it
                    cboAreaObjective.Items.Add(AO)
                End If
            Next AO
        Catch ex As Exception
            Call HandleException(c_Module, ex)
        End Try
    End Sub
    Private Sub ListAvailableInstallations()
        Dim C As ChitMember

        Try
            cboAreaObjective.Items.Clear()

            ' add all installations not owned by us
            For Each C In ptrGameData.Chits
                ' Only chits whose unit type is Objective, meaning installations, are offered as
                ' targets.
                If C.UnitType = GroundChitClass_cgd.Objective AndAlso C.OwningFaction.FactionID <> _
                    ptrGameData.selectedFaction.FactionID Then
                    ' add it
                    cboAreaObjective.Items.Add(C)
                End If
            Next C
        Catch ex As Exception
            Call HandleException(c_Module, ex)
        End Try
    End Sub
    Private Sub PopulateProperties()
        ' wire up the properties panel
        Dim VC As cmplib01.IVictoryCondition

        If ChitDestructionMode = False Then
            VC = ptrAreaObjectiveVC
        Else
            VC = ptrChitDestructionVC
        End If
        Try
            txtName.Text = VC.VictoryConditionName
            txtDescription.Text = VC.Description
            ' NumericUpDown rejects values outside its Minimum and Maximum with an exception,
            ' which stops the rest of the controls from being filled.
            numVPValue.Value = CDec(VC.VPValue)
            chkAutomaticVictory.Checked = VC.AutomaticVictory

            If ChitDestructionMode = False Then
                If ptrAreaObjectiveVC.TargetAreaObjective Is Nothing Then
                    ' nothing
                Else
                    cboAreaObjective.SelectedItem = ptrAreaObjectiveVC.TargetAreaObjective
                End If
            Else
                Me.Text = "Chit Destruction"
                lblAreaObjective.Text = "Select an installation to destroy (owned installations do not show)"

                If ptrChitDestructionVC.ChitToDestroy Is Nothing Then
                    ' This text is not an item in the list, so SelectedItem stays Nothing and OK
                    ' still requires a real choice.
                    cboAreaObjective.Text = "<select a target installation>"
                Else
                    cboAreaObjective.SelectedItem = ptrChitDestructionVC.ChitToDestroy
                End If
            End If
        Catch ex As Exception
            Call HandleException(c_Module, ex)
        End Try
    End Sub
    Private Function SaveProperties() As Boolean
        Dim VC As IVictoryCondition

        ' save properties from form back to VC
        Try
            If ChitDestructionMode = False Then
                VC = ptrAreaObjectiveVC
            Else
                VC = ptrChitDestructionVC
            End If

            VC.VictoryConditionName = txtName.Text
            VC.Description = txtDescription.Text
            ' CInt rounds half to even, so 2.5 is stored as 2 and 3.5 as 4.
            VC.VPValue = CInt(numVPValue.Value)
            VC.AutomaticVictory = chkAutomaticVictory.Checked

            If ChitDestructionMode = False Then
                ' The name, description, VP value and automatic flag have already been written to
                ' the condition by this point, so they stay changed even when this returns False.
                If cboAreaObjective.SelectedItem Is Nothing Then
                    Return False
                Else
                    ptrAreaObjectiveVC.TargetAreaObjective = CType(cboAreaObjective.SelectedItem, AreaObjective)
                End If
            Else
                If cboAreaObjective.SelectedItem Is Nothing Then
                    Return False
                Else
                    ptrChitDestructionVC.ChitToDestroy = CType(cboAreaObjective.SelectedItem, ChitMember)
                End If
            End If
        Catch ex As Exception
            Call HandleException(c_Module, ex)
            ' An exception also returns False, so btnOK_Click shows the same "must select"
            ' warning.
            Return False
        End Try
        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' If no target is selected, the form stays open and bCancelled stays True, so the user
            ' can pick one and press OK again.
            If SaveProperties() = True Then
                ' Closed from ShowDialog, the form stays undisposed so the caller can still read
                ' Cancelled and the form's state.
                bCancelled = False
                Me.Close()
            Else
                If Not ChitDestructionMode Then
                    MessageBox.Show("You must select an Area Objective for this Victory Condition", "Select AO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("You must select a target installation for this Victory Condition", "Select Installation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            Call HandleException(c_Module, ex)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' dismiss form
        bCancelled = True
        Me.Close()
    End Sub
End Class
