' Dialog that edits an ElementType passed in by reference, letting the user pick its class from
' the supplied ElementClasses and set its name, description and point value. The constructor fills
' the controls through ListProperties. btnOK_Click writes the values back and closes the form only
' when they are valid. With no classes available, the form warns and closes itself on load.
Option Strict Off
Option Explicit On

Partial Public Class frmAddElementType
    Inherits System.Windows.Forms.Form

    Dim ptrNewItem As ElementType
    Dim ptrElementClasses As ElementClasses
    Dim c_Module As String = "frmAddElementType"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByRef NewItem As ElementType, ByVal ElClasses As ElementClasses)
        Me.New()

        'Add any initialization after the InitializeComponent() call
        ptrNewItem = NewItem
        ptrElementClasses = ElClasses

        ' Construction continues after the message, and the form closes itself on load.
        If ptrElementClasses.Count = 0 Then
            'Note - cannot change focus here
            System.Windows.Forms.MessageBox.Show("There are no Element Classes defined. You must have at least one Element Class defined.", "No Element Classes")
            Me.Hide()
        End If

        ListProperties()
    End Sub

    Private Sub frmAddElementType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Nothing check covers the parameterless constructor, which never sets the class list.
        If ptrElementClasses IsNot Nothing AndAlso ptrElementClasses.Count = 0 Then Me.Close()
    End Sub

    Private Sub ListProperties()
        Dim mycls As ElementClass

        Try
            ' The sentinel entry is added first; it is the value btnOK_Click rejects when no class
            ' has been chosen.
            cboElementTypeClass.Items.Add("(None Selected)")
            For Each mycls In ptrElementClasses
                cboElementTypeClass.Items.Add(mycls)
            Next mycls

            If ptrNewItem.ElementClassName = "(None Selected)" Then
                cboElementTypeClass.Text = "(None Selected)"
            Else
                cboElementTypeClass.Text = ptrNewItem.ElementClassName
            End If

            txtElementTypeName.Text = ptrNewItem.ElementTypeName
            txtElementTypeDescription.Text = ptrNewItem.ElementDescription
            txtElementTypePointValue.Text = CStr(ptrNewItem.ElementPointValue)
        Catch ex As Exception
            ' Errors while filling the controls are reported, and the form still opens with
            ' whatever was already set.
            Call modUnexpectedExceptionHandler.HandleException(c_Module, ex)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try

            If cboElementTypeClass.Text = "(None Selected)" Then
                System.Windows.Forms.MessageBox.Show("You must select an Element Class for this type.", "Select Element Class")
                Return
            End If

            ptrNewItem.ElementClassName = cboElementTypeClass.Text
            ptrNewItem.ElementDescription = txtElementTypeDescription.Text
            ptrNewItem.ElementTypeName = txtElementTypeName.Text
            ' CInt throws InvalidCastException on non-numeric text, which is caught below to keep
            ' the form open; by then the class name, description and type name have already been
            ' written.
            ptrNewItem.ElementPointValue = CInt(txtElementTypePointValue.Text)
            Me.Close()

        Catch ex As System.InvalidCastException
            System.Windows.Forms.MessageBox.Show("Element Point Value must be numerical.", "Invalid Point Value")

        Catch ex As Exception
            Call modUnexpectedExceptionHandler.HandleException(c_Module, ex)
        End Try
    End Sub

End Class
