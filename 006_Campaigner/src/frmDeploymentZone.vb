Imports cmplib01

Public Class frmDeploymentZone
    Inherits System.Windows.Forms.Form

    Private Const c_Module As String = "frmDeploymentZone"

    Private ptrCGD As CampaignerGameData
    Private ptrDeploymentZone As DeploymentZone

    Private m_CancelPressed As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByRef item As DeploymentZone, ByRef game As CampaignerGameData)
        ' Me.New() builds the controls first, so the fields below are still unset while the
        ' designer's initial values raise change events.
        Me.New()
        ptrCGD = game
        ptrDeploymentZone = item
        PopulateProperties()
    End Sub

    Private Sub PopulateProperties()
        'Purpose : Nothing fancy here, just put the current values of the
        '          current deployment zone into the form fields
        '
        'INPUTS  : NONE
        'RETURNS : NONE

        Const c_Sub As String = "PopulateProperties"

        Try

            txtDeploymentZoneName.Text = ptrDeploymentZone.ZoneName
            ' Any other CaptureEvent value leaves the combo on its designer default, "Changes
            ' Ownership".
            Select Case ptrDeploymentZone.CaptureEvent
                Case CaptureEvent_cgd.ChangeOwnership : cboCaptureEvent.Text = "Changes Ownership"
                Case CaptureEvent_cgd.hold : cboCaptureEvent.Text = "Hold"
                Case CaptureEvent_cgd.Destroyed : cboCaptureEvent.Text = "Destroyed"
            End Select

            ' Setting Checked raises optCapturable_CheckedChanged, which writes the same
            ' Capturable value straight back to the zone.
            If ptrDeploymentZone.Capturable Then
                optCapturable.Checked = True
            Else
                optNotCapturable.Checked = True
                cboCaptureEvent.Enabled = False
            End If
            chkIsActive.Checked = ptrDeploymentZone.Active
            txtMaxDeploymentPerTurn.Text = ptrDeploymentZone.MaxDeploymentPerTurn.ToString
            txtMaxTotalDeployment.Text = ptrDeploymentZone.MaxTotalDeploy.ToString

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(c_Module, ex)
        End Try
    End Sub

    Private Function UpdateProperties() As Boolean
        'Purpose : Take the values contained in this form and update the
        '          contents of the current deployment zone.
        '          We need to be sure to catch any errors and not dump it
        '
        'INPUTS  : NONE
        'RETURNS : False if the values failed validation or could not be applied, True otherwise

        Const c_sub As String = "UpdateProperties"

        If ValidateValues() = False Then Return False
        Try
            With ptrDeploymentZone
                .ZoneName = txtDeploymentZoneName.Text
                .Active = chkIsActive.Checked
                ' CShort rounds fractional text to the nearest even whole number, so "2.5" gives
                ' 2. Text outside -32768 to 32767 throws and goes to the handler below.
                .MaxDeploymentPerTurn = CShort(txtMaxDeploymentPerTurn.Text)
                .MaxTotalDeploy = CShort(txtMaxTotalDeployment.Text)
                ' Only text that exactly matches one of the three combo items changes
                ' CaptureEvent; any other typed text leaves it as it was.
                Select Case cboCaptureEvent.Text
                    Case "Changes Ownership" : .CaptureEvent = CaptureEvent_cgd.ChangeOwnership
                    Case "Hold" : .CaptureEvent = CaptureEvent_cgd.hold
                    Case "Destroyed" : .CaptureEvent = CaptureEvent_cgd.Destroyed
                End Select
            End With
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(c_Module, ex)
            Return False
        End Try
        Return True
    End Function

    Private Function ValidateValues() As Boolean
        'Purpose : This function will validate the data supplied by the user.
        '          If errors are present, it will display a message
        '          to the user.
        '
        'Inputs  : None
        'Returns : True if no validation errors are detected, False otherwise.

        Const c_sub As String = "ValidateValues"

        If Not IsNumeric(txtMaxDeploymentPerTurn.Text) Then
            MessageBox.Show("You must provide a numeric value for Max Deployment Per Turn.", "Invalid Value", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If Not IsNumeric(txtMaxTotalDeployment.Text) Then
            MessageBox.Show("You must provide a numeric value for Max Total Deplolyment.", "Invalid Value", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    Public ReadOnly Property CancelPressed() As Boolean
        Get
            CancelPressed = m_CancelPressed
        End Get
    End Property

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        ' A modal form is closed, not disposed, so the caller can still read CancelPressed afterwards.
        If UpdateProperties() Then
            m_CancelPressed = False
            Me.Close()
        End If
    End Sub

    Private Sub optCapturable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optCapturable.CheckedChanged
        ' InitializeComponent sets optCapturable.Checked before the zone is assigned, which raises
        ' this handler while ptrDeploymentZone is still Nothing.
        If ptrDeploymentZone Is Nothing Then Exit Sub
        ' Capturable is written as soon as the option changes, not in UpdateProperties when OK is
        ' pressed.
        ptrDeploymentZone.Capturable = optCapturable.Checked
    End Sub
End Class
