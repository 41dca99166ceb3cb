' A dialog edits one resource-based victory condition. The constructor that takes the condition
' stores it with the game data. It then fills the resource list from the game data's resource
' types, and only after that copies the condition's fields into the controls. The order matters
' because choosing the current target needs the list already filled. OK writes the controls back
' onto the condition and closes only once a resource is chosen. After the form closes, the caller
' reads Cancelled to learn whether the edit was accepted.
Imports cmplib01

Public Class frmResourceVictoryCondition

    Private Const c_Module As String = "frmResourceVictoryCondition"

    Private ptrResourceVC As ResourceVictoryCondition
    Private ptrGameData As CampaignerGameData
    ''' <summary>
    ''' Starting True means any way of closing other than a successful OK, including the window's
    ''' close box, reports the dialog as cancelled.
    ''' </summary>
    Private m_Cancelled As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ReadOnly Property Cancelled() As Boolean
        Get
            Return m_Cancelled
        End Get
    End Property

    ''' <summary>
    ''' PopulateResources must run before ListProperties, because the SelectedItem assignment there
    ''' can only select an object already in the list.
    ''' </summary>
    Public Sub New(ByRef RVC As ResourceVictoryCondition, ByVal GameData As CampaignerGameData)
        Me.New()
        ptrResourceVC = RVC
        ptrGameData = GameData

        Call PopulateResources()

        Call ListProperties()
    End Sub

    Private Sub PopulateResources()
        Dim myResourceType As ResourceType
        Dim myKey As String

        Try
            ' Items appear in the order in which HT enumerates its keys.
            For Each myKey In ptrGameData.ResourceTypes_g.HT.Keys
                myResourceType = ptrGameData.ResourceTypes_g.Item(myKey)

                ' The ResourceType objects themselves are added, so the combo shows their ToString
                ' text and SelectedItem yields the object that is cast back in SaveProperties.
                cboResourceType.Items.Add(myResourceType)
            Next myKey
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    Private Sub ListProperties()
        Try
            txtName.Text = ptrResourceVC.VictoryConditionName
            txtDescription.Text = ptrResourceVC.Description
            chkAutomaticVictory.Checked = ptrResourceVC.AutomaticVictory

            ' A NumericUpDown rejects a Value outside its Minimum and Maximum with an exception,
            ' and the Catch then skips the amount and resource lines, leaving them unshown.
            numVPValue.Value = ptrResourceVC.VPValue

            numResourceAmount.Value = ptrResourceVC.AmountNeeded

            ' When there is no target, the combo stays blank, which makes OK refuse to save until
            ' the user picks one.
            If ptrResourceVC.TargetResourceType IsNot Nothing Then cboResourceType.SelectedItem = ptrResourceVC.TargetResourceType
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the localised objective properties back to the objective.
    ''' </summary>
    Private Function SaveProperties() As Boolean
        Try
            ptrResourceVC.VictoryConditionName = txtName.Text
            ptrResourceVC.Description = txtDescription.Text
            ptrResourceVC.AutomaticVictory = chkAutomaticVictory.Checked

            ptrResourceVC.AmountNeeded = numResourceAmount.Value

            ptrResourceVC.VPValue = numVPValue.Value

            ' A False return makes btnOK_Click keep the form open.
            If cboResourceType.SelectedItem Is Nothing Then
                Return False
            Else
                ptrResourceVC.TargetResourceType = DirectCast(cboResourceType.SelectedItem, ResourceType)
            End If

            Return True

        Catch ex As Exception
            HandleException(c_Module, ex)
            Return False
        End Try
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If SaveProperties() = True Then
            ' The flag is cleared before Close so that the caller, checking Cancelled after the
            ' dialog returns, sees the edit as accepted.
            m_Cancelled = False
            Me.Close()
        ElseIf cboResourceType.SelectedItem Is Nothing Then
            ' A False with a resource selected comes from a caught exception, already shown.
            MessageBox.Show("You must select a resource for this objective.", "Select Resource", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' The flag starts True; only a successful OK clears it.
        m_Cancelled = True
        Me.Close()
    End Sub
End Class
