' Modal picker that lets the user choose one resource type and a whole-number cost. The caller
' sets CGD, which fills the list, then shows the form and reads CancelPressed,
' SelectedResourceType and Cost after it closes.
Imports cmplib01

Public Class frmResourceCostPicker

    ' user interface for selecting the resource cost

    Private Const c_Module As String = "frmResourceCostPicker"

    Private ptrCGD As CampaignerGameData
    ''' <summary>
    ''' Starts True, so closing the window any way other than a valid OK reads as a cancel.
    ''' </summary>
    Private m_Cancelpressed As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub PopulateResources()
        ' With no types, the picker is marked as cancelled and closes itself on load, so the
        ' caller sees it as a cancel.
        If ptrCGD.ResourceTypes_g.Count = 0 Then
            MessageBox.Show("There are no defined resource types. You must create some first.", "No Resources")
            m_Cancelpressed = True
        Else
            For Each name As String In ptrCGD.ResourceTypes_g.HT.Keys
                lstResourceTypes.Items.Add(ptrCGD.ResourceTypes_g.Item(name))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Setting this fills the list, so it must be set before the form loads. Setting it again adds
    ''' every type a second time.
    ''' </summary>
    WriteOnly Property CGD() As CampaignerGameData
        Set(ByVal Value As CampaignerGameData)
            ptrCGD = Value
            Call PopulateResources()
        End Set
    End Property
    ReadOnly Property SelectedResourceType() As ResourceType
        Get
            If Not lstResourceTypes.SelectedItem Is Nothing Then
                Return CType(lstResourceTypes.SelectedItem, ResourceType)
            Else
                Return Nothing

            End If
        End Get
    End Property
    ReadOnly Property Cost() As Integer
        Get
            ' CInt rounds the decimal control value to the nearest integer, with ties going to the
            ' even number, so 2.5 gives 2.
            Return CInt(numCost.Value)
        End Get
    End Property
    ReadOnly Property CancelPressed() As Boolean
        Get
            Return m_Cancelpressed
        End Get
    End Property

    Private Sub frmResourceCostPicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty list, whether there are no types or CGD was never set, closes the form at once,
        ' and CancelPressed stays True.
        If lstResourceTypes.Items.Count = 0 Then Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m_Cancelpressed = True
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK without a selection keeps the form open. This is the only path that clears the cancel
        ' flag.
        If lstResourceTypes.SelectedItem Is Nothing Then
            MessageBox.Show("You must select a resource type before continuing.", "Select a Resource Type")
        Else
            m_Cancelpressed = False
            Me.Close()
        End If
    End Sub
End Class
