Public Class frmOrderType

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private ptrNewItem As cmplib01.OrderType

    Public Sub New(ByRef newOrder As cmplib01.OrderType)
        MyClass.New()
        ptrNewItem = newOrder
        ' Runs after InitializeComponent, so these values replace the designer's default text.
        Me.txtOrderName.Text = ptrNewItem.OrderName
        Me.txtDescription.Text = ptrNewItem.Description
    End Sub

#Region "  Button handlers  "

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An empty name keeps the previous name, but the description is always written, even when
        ' empty.
        If Me.txtOrderName.Text <> "" Then ptrNewItem.OrderName = Me.txtOrderName.Text
        ptrNewItem.Description = Me.txtDescription.Text
        mCancelPressed = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing the window without either button leaves this at its last value, which is True on
    ''' first use.
    ''' </summary>
    Private mCancelPressed As Boolean = True

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mCancelPressed = True
        Me.Close()
    End Sub

    Public ReadOnly Property CancelPressed() As Boolean
        Get
            Return mCancelPressed
        End Get
    End Property

#End Region

End Class
