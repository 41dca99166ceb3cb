''' <summary>
''' The text fields are neither filled nor read by this class.
''' </summary>
Public Class frmCampaignBackground
#Region " CLASS CONSTRUCTOR "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region
End Class
