Option Strict On
Option Explicit On 
Public Class frmNewGenericBoundary
    Private m_Cancelled As Boolean = True
    Private ptrBoundary As cmplib01.GenericBoundary
    '--this is an empty constructor to keep the win form designer happy
    '--should not be used
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub New(ByRef Boundary As cmplib01.GenericBoundary)

        Me.New()

        ptrBoundary = Boundary
        txtBoundaryName.Text = ptrBoundary.BoundaryName
        txtDescription.Text = ptrBoundary.BoundaryDescription
        ' NumericUpDown rejects values outside Minimum..Maximum, left at the default 0 to 100, so
        ' a wider boundary makes the constructor throw.
        numBoundaryWidth.Value = ptrBoundary.BoundaryWidth
        btnFillColor.BackColor = ptrBoundary.BoundaryColor
        ' Any other style leaves the designer text "Solid Line", which SaveProperties matches to
        ' no case.
        Select Case ptrBoundary.BoundaryStyle
            Case System.Drawing.Drawing2D.DashStyle.Dash
                cboBoundaryStyle.Text = "Dash"
            Case System.Drawing.Drawing2D.DashStyle.Dot
                cboBoundaryStyle.Text = "Dot"
            Case System.Drawing.Drawing2D.DashStyle.Solid
                cboBoundaryStyle.Text = "Solid"
        End Select
    End Sub
    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return m_Cancelled
        End Get
    End Property
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        m_Cancelled = False
        SaveProperties()
        ' Closing a modal form ends ShowDialog without disposing it, so the caller can check Cancelled.
        Me.Close()
    End Sub
    Private Sub SaveProperties()
        Try

            'Save all of the settings for the boundary.
            ptrBoundary.BoundaryDescription = txtDescription.Text
            ptrBoundary.BoundaryName = txtBoundaryName.Text
            ptrBoundary.BoundaryColor = btnFillColor.BackColor
            ptrBoundary.BoundaryWidth = CType(numBoundaryWidth.Value, Integer)
            ' Unmatched combo text leaves BoundaryStyle unchanged.
            Select Case cboBoundaryStyle.Text
                Case "Solid"
                    ptrBoundary.BoundaryStyle = System.Drawing.Drawing2D.DashStyle.Solid
                Case "Dot"
                    ptrBoundary.BoundaryStyle = System.Drawing.Drawing2D.DashStyle.Dot
                Case "Dash"
                    ptrBoundary.BoundaryStyle = System.Drawing.Drawing2D.DashStyle.Dash
            End Select
        Catch ex As Exception
            HandleException("New Boundary", ex)
            ' Assignments made before the failure stay on the boundary.
            m_Cancelled = True
            Me.Close()
        End Try


    End Sub

    Private Sub btnFillColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillColor.Click
        ' Only an OK result copies cdlFillColor.Color.
        If cdlFillColor.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            btnFillColor.BackColor = cdlFillColor.Color
        End If
    End Sub
End Class
