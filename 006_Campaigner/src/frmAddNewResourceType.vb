' Provides a dialog for entering or editing the name and description of a ResourceType that the
' caller passes in. The constructor copies the object's two fields into the text boxes. OK writes
' the text back into the object held in ptrItem and clears the cancel flag. The caller reads
' CancelPressed after the dialog closes to learn whether OK was used.
#Region " IMPORTS "
Imports cmplib01
#End Region

#Region " frmAddNewResourceType "
Public Class frmAddNewResourceType
#Region " CLASS MEMBERS "
    ''' <summary>
    ''' Starts True, so closing the form by any route other than OK reports a cancel.
    ''' </summary>
    Private mvarCancelPressed As Boolean = True
    Private ptrItem As ResourceType
    Private numericalCheck As System.Text.RegularExpressions.Regex
#End Region

#Region " CLASS CONSTRUCTOR "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Sub New(ByRef newResourceType As ResourceType, Optional ByVal forEdit As Boolean = False)
        Me.New()
        ptrItem = newResourceType
        ' In edit mode only the description can be changed, while the name is still shown.
        If forEdit Then txtResourceTypeName.Enabled = False
        populate()
    End Sub
#End Region

#Region " CLASS METHODS "
    Private Sub populate()
        txtResourceTypeName.Text = ptrItem.ResourceName
        txtResourceDescription.Text = ptrItem.ResourceDescription
    End Sub
#End Region

#Region " EVENT HANDLERS "
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mvarCancelPressed = True
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only this handler writes to ptrItem, so Cancel or closing the window leaves the object's
        ' fields as they were.
        ptrItem.ResourceName = txtResourceTypeName.Text.ToString
        ptrItem.ResourceDescription = txtResourceDescription.Text.ToString
        mvarCancelPressed = False
        Me.Close()
    End Sub
#End Region

#Region " CLASS PROPERTIES "
    Public ReadOnly Property CancelPressed() As Boolean
        Get
            Return mvarCancelPressed
        End Get
    End Property
#End Region

End Class
#End Region
