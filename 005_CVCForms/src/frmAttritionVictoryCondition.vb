' Lets the user edit one attrition victory condition in a dialog. The constructor that takes the
' condition and game data fills the controls through ListProperties. OK calls SaveProperties to
' write the control values back into the object held in ptrAttritVC, then closes the form. Each of
' the two reduction criteria is stored as -1 when its checkbox is cleared. The caller reads
' Cancelled after the dialog closes to learn whether OK was used.
Imports cmplib01

Public Class frmAttritionVictoryCondition
    Inherits System.Windows.Forms.Form

    Private Const c_Module As String = "frmAttritionVictoryCondition"

    Private ptrGameData As CampaignerGameData

    Private ptrAttritVC As AttritionVictoryCondition

    ''' <summary>
    ''' Starts True so that closing the window by any route other than OK reports the edit as
    ''' cancelled.
    ''' </summary>
    Private m_Cancelled As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return m_Cancelled
        End Get
    End Property

    ''' <summary>
    ''' The controls are filled only by this overload, so the parameterless constructor leaves them
    ''' at their designer values.
    ''' </summary>
    Public Sub New(ByRef AVC As AttritionVictoryCondition, ByVal GameData As CampaignerGameData)
        Me.New()

        Try
            ptrGameData = GameData

            ptrAttritVC = AVC

            ' strart the ball rolling
            ListProperties()

        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try

    End Sub

    ''' <summary>
    ''' A value of -1 means the criterion is unused, so its checkbox and number box are left
    ''' untouched. For example, a DeployedReductionPercent of 25 checks the box and shows 25.
    ''' </summary>
    Private Sub ListProperties()
        Try
            txtName.Text = ptrAttritVC.VictoryConditionName
            txtDescription.Text = ptrAttritVC.Description
            numVPValue.Value = ptrAttritVC.VPValue
            chkAutomaticVictory.Checked = ptrAttritVC.AutomaticVictory
            If ptrAttritVC.DeployedReductionPercent <> -1 Then
                chkTotalDeployedReduction.Checked = True
                ' Setting Value outside the control's Minimum or Maximum throws, and the Catch
                ' below handles it.
                numDeployed.Value = CDec(ptrAttritVC.DeployedReductionPercent)
            End If
            If ptrAttritVC.TotalPointValueReductionPercent <> -1 Then
                chkTotalPointValueReduction.Checked = True
                numTotal.Value = ptrAttritVC.TotalPointValueReductionPercent
            End If
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors ListProperties: a cleared checkbox stores -1 whatever the number box shows. For
    ''' example, numTotal at 40 with its box cleared saves -1.
    ''' </summary>
    Private Function SaveProperties() As Boolean
        Try

            ptrAttritVC.VictoryConditionName = txtName.Text
            ptrAttritVC.Description = txtDescription.Text
            ptrAttritVC.AutomaticVictory = chkAutomaticVictory.Checked
            ' CInt rounds half to even, so 2.5 becomes 2.
            ptrAttritVC.VPValue = CInt(numVPValue.Value)
            If chkTotalDeployedReduction.Checked = True Then
                ptrAttritVC.DeployedReductionPercent = CSng(numDeployed.Value)
            Else
                ptrAttritVC.DeployedReductionPercent = -1
            End If
            If chkTotalPointValueReduction.Checked = True Then
                ptrAttritVC.TotalPointValueReductionPercent = CInt(numTotal.Value)
            Else
                ptrAttritVC.TotalPointValueReductionPercent = -1
            End If

        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try

        Return True

    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If SaveProperties() = True Then
            ' This is the only place that clears the flag, after the values have been written
            ' back.
            m_Cancelled = False
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' This also fires when ListProperties checks the box in code, which enables numDeployed for a
    ''' loaded value.
    ''' </summary>
    Private Sub chkTotalDeployedReduction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTotalDeployedReduction.CheckedChanged
        If chkTotalDeployedReduction.Checked = True Then
            numDeployed.Enabled = True
        Else
            numDeployed.Enabled = False
        End If
    End Sub

    Private Sub chkTotalPointValueReduction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTotalPointValueReduction.CheckedChanged
        If chkTotalPointValueReduction.Checked = True Then
            numTotal.Enabled = True
        Else
            numTotal.Enabled = False
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing a modal form keeps it alive so the caller can still read Cancelled; only a
        ' successful OK clears it.
        m_Cancelled = True
        Me.Close()
    End Sub
End Class
