''' <summary>
''' The caller reads IgnoreMessage after closing. Closing a modal form keeps the checkbox state.
''' </summary>
Public Class frmIgnorableMessage

    ''' <summary>
    ''' Returns true if the ignore box is checked. 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IgnoreMessage() As Boolean
        Get
            Return Me.chkIgnore.Checked
        End Get
    End Property


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
