Public Class frmTextEntry
    ''' <summary>
    ''' Starts True, so closing the window counts as Cancel; OK and Enter clear it.
    ''' </summary>
    Private _cancelled As Boolean = True

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing a modal form keeps it alive so the caller can still read InputText.
        Me._cancelled = False
        Me.Close()
    End Sub

    Private Sub txtInputText_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInputText.KeyUp
        ' Enter accepts like OK.
        If (e.KeyCode = Keys.Enter) Then
            Me._cancelled = False
            Me.Close()
        End If
    End Sub

    Public Property HeaderText() As String
        Get
            Return Me.lblHeader.Text
        End Get
        Set(ByVal Value As String)
            Me.lblHeader.Text = Value
        End Set
    End Property

    Public Property InputText() As String
        Get
            Return Me.txtInputText.Text
        End Get
        Set(ByVal Value As String)
            Me.txtInputText.Text = Value
        End Set
    End Property

    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return Me._cancelled
        End Get
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me._cancelled = True
        Me.Close()
    End Sub

End Class
