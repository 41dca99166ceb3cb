Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports cmplib01

Public Class frmNewTempLabel
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'cancelled
    Private m_Cancelled As Boolean = True
    Private ptrMapLab As CampaignerLabel

    Public Sub New(ByRef mapL As CampaignerLabel)
        ' Runs the parameterless constructor first, so the controls exist before
        ' PopulateProperties fills them.
        MyClass.New()
        ptrMapLab = mapL
        PopulateProperties()
    End Sub

    Private Sub PopulateProperties()
        txtNewLabel.Text = ptrMapLab.text
        ' The colour buttons' BackColor stores the chosen colours; SaveProperties reads them from
        ' there. A new label has no colours yet and keeps the dialog's own.
        If Not ptrMapLab.ForeColor.IsEmpty Then btnForegroundColor.BackColor = ptrMapLab.ForeColor
        If Not ptrMapLab.BackColor.IsEmpty Then btnBackgroundColor.BackColor = ptrMapLab.BackColor
        PreviewColors()
    End Sub

    Private Sub PreviewColors()
        lblPreview.ForeColor = btnForegroundColor.BackColor
        lblPreview.BackColor = btnBackgroundColor.BackColor
    End Sub

    Private Sub SaveProperties()
        ' The label is only written here, so Cancel leaves it untouched.
        ptrMapLab.text = txtNewLabel.Text
        ptrMapLab.ForeColor = btnForegroundColor.BackColor
        ptrMapLab.BackColor = btnBackgroundColor.BackColor
    End Sub

    'user cancelled,
    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return m_Cancelled
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        m_Cancelled = False
        SaveProperties()
        ' Closing ends the dialog without disposing it, so the caller can still read Cancelled.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m_Cancelled = True
        Me.Close()
    End Sub

    Private Sub btnForegroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForegroundColor.Click
        ' Cancelling the colour picker keeps the previous colour.
        If cdlColors.ShowDialog() = DialogResult.OK Then
            btnForegroundColor.BackColor = cdlColors.Color
            PreviewColors()
        End If
    End Sub

    Private Sub btnBackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackgroundColor.Click
        If cdlColors.ShowDialog() = DialogResult.OK Then
            btnBackgroundColor.BackColor = cdlColors.Color
            PreviewColors()
        End If
    End Sub
End Class
