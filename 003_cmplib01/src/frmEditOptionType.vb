' Edits an ElementOptionType: the constructor stores the item and the class collection and fills
' the controls from the item, and OK copies the control values back into the item and closes the
' form. With no element classes a message is shown and the Load handler closes the form. A save
' needs a chosen class and a whole-number cost; failing either leaves the item unchanged and the
' form open.
Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic.ControlChars

Partial Public Class frmEditOptionType

    Private ptrNewItem As ElementOptionType
    Private ptrElementClasses As ElementClasses
    ''' <summary>
    ''' Passed to the shared exception handler to label where an error came from.
    ''' </summary>
    Private c_Module As String = "frmAddElementOptionType"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub New(ByRef NewItem As ElementOptionType, ByVal ElClasses As ElementClasses)
        Me.New()

        ' SaveProperties later writes the edited values into the item held here.
        ptrNewItem = NewItem
        ptrElementClasses = ElClasses

        If ptrElementClasses.Count = 0 Then
            MessageBox.Show("There are no Element Classes defined. " & _
                            "You must have at least one Element Class defined.", _
                            "No Element Classes")
            ' This runs before the form is shown, so the form closes itself on load.
            Me.Hide()
        End If

        ListProperties()
    End Sub

    Private Sub frmEditOptionType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Nothing check covers the parameterless constructor, which never sets the collection.
        If ptrElementClasses IsNot Nothing AndAlso ptrElementClasses.Count = 0 Then Me.Close()
    End Sub


    Private Sub ListProperties()
        Try


            Dim ptrElementClass As ElementClass

            'Load the combo box with the existing element type classes
            cboElementTypeClass.Items.Add("(None Selected)")
            For Each ptrElementClass In ptrElementClasses
                cboElementTypeClass.Items.Add(ptrElementClass)
            Next

            If ptrNewItem.ElementClassName = "(None Selected)" Then
                cboElementTypeClass.Text = "(None Selected)"
            Else
                cboElementTypeClass.Text = ptrNewItem.ElementClassName
            End If

            txtOptionTypeName.Text = ptrNewItem.ElementOptionTypeName
            txtOptionPointValue.Text = CType(ptrNewItem.ElementPointCost, String)

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(c_Module, ex)
        End Try
    End Sub


    Private Sub SaveProperties()
        Try

            If cboElementTypeClass.Text = "(None Selected)" Then
                MessageBox.Show("You must select an Element Class for this type.", "Select Element Class")
                Exit Sub
            End If

            ' A non-numeric cost throws here, before anything is written to the item.
            Dim intPointCost As Integer = CType(txtOptionPointValue.Text, Integer)
            ' All three fields are written only after the class check and the cost conversion have
            ' both passed.
            ptrNewItem.ElementClassName = cboElementTypeClass.Text
            ptrNewItem.ElementOptionTypeName = txtOptionTypeName.Text
            ptrNewItem.ElementPointCost = intPointCost

        Catch ex As Exception
            ' Any exception raised in the Try ends here with this message and keeps the form open.
            MessageBox.Show("Choose a numerical point value for this option.", "Enter Numerical Value", MessageBoxButtons.OK)
            Exit Sub
        End Try

        ' Reached only after a successful save.
        Me.Close()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveProperties()
    End Sub

End Class
