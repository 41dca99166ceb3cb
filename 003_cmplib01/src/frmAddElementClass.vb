Option Strict Off
Option Explicit On

Partial Public Class frmAddElementClass
    Inherits System.Windows.Forms.Form

    Dim ptrNewItem As ElementClass

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Edits NewItem in place: the boxes start from its values and OK writes them back. Closing
    ''' without OK leaves it unchanged.
    ''' </summary>
    Public Sub New(ByRef NewItem As ElementClass)
        Me.New()

        'Add any initialization after the InitializeComponent() call
        ptrNewItem = NewItem
        PopulateProperties()

    End Sub

    Private Sub PopulateProperties()
        txtElementClassName.Text = ptrNewItem.ElementClassName
        txtElementClassDescription.Text = ptrNewItem.ElementClassDescription
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ptrNewItem.ElementClassName = txtElementClassName.Text
            ptrNewItem.ElementClassDescription = txtElementClassDescription.Text
        Catch
        End Try

        ' Any error in the writes above is ignored.
        Me.Close()
    End Sub
End Class
