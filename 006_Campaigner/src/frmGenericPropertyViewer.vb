''' <summary>
''' Empty form; the designer sets only its size and title.
''' </summary>
Public Class frmGenericPropertyViewer
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
