Option Strict On
Option Explicit On

Imports cmplib01

Public Class frmResourcePicker
    Inherits System.Windows.Forms.Form

    Private mvarCancelPressed As Boolean = False     '  whether or not the user clicks 'Cancel'
    Private ptrCGD As CampaignerGameData            '  pointer to CampaignerGameData structure
    Private ptrItem As Resource                      '  pointer to the Resource to edit
    Private Const DEFAULT_ACCRUE As Integer = 1
    Private Const DEFAULT_MAX As Integer = 15


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByRef cgd As CampaignerGameData, ByRef res As Resource)
        Me.New()

        ptrCGD = cgd            '  ptr to the CGD structure
        ptrItem = res       '  the Resource to edit

        If ptrCGD.ResourceTypes_g.Count = 0 Then
            '  the campaign does not have any resources...
            MsgBox("There are no resource types defined. You must have resource types defined before you may add a resource to an objective.", MsgBoxStyle.Information, "No Resources Defined")
            ' The caller reads CancelPressed to learn that no resource was chosen.
            mvarCancelPressed = True
            Me.Close()
        Else
            Dim de As DictionaryEntry       '  dictionary entry
            Dim strKey As String            '  key for dictionary

            ' Hashtable order is not insertion order, so which type lands at index 0 is not fixed.
            For Each de In ptrCGD.ResourceTypes_g.HT
                strKey = CType(de.Key, String)
                lstResourceTypes.Items.Add(ptrCGD.ResourceTypes_g.Item(strKey))
            Next de

            '  populate the listbox first
            txtResourceDescription.Enabled = True
            ' Setting the index raises SelectedIndexChanged, which already fills the properties;
            ' the call below repeats it.
            lstResourceTypes.SelectedIndex = 0

            PopulateProperties()
        End If
    End Sub

    Private Sub PopulateProperties()
        '  this subroutine populates the properties box based upon the selected resource type
        Dim res As ResourceType         '  the resource type selected
        Try
            res = CType(lstResourceTypes.SelectedItem, ResourceType)
        Catch
            Exit Sub
        End Try

        txtResourceTypeName.Text = res.ResourceName
        ' Amounts reset to 0 on every selection change, discarding what the user typed.
        txtAccrueAmount.Text = CStr(0)
        txtMaxAmount.Text = CStr(0)
        txtResourceDescription.Text = res.ResourceDescription
    End Sub

    Public ReadOnly Property CancelPressed() As Boolean
        Get
            Return mvarCancelPressed
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        '  turn the information we've gathered into actual resource data! 
        Dim wasError As Boolean = False

        Try
            ' CShort fails on non-numbers and on values outside -32768 to 32767, so "40000" stores
            ' DEFAULT_ACCRUE, which is 1, and the dialog then warns and stays open.
            ptrItem.AccrueAmount = CShort(txtAccrueAmount.Text)
        Catch
            ptrItem.AccrueAmount = DEFAULT_ACCRUE
            wasError = True
        End Try

        Try
            ptrItem.MaxAmount = CShort(txtMaxAmount.Text)
        Catch
            ptrItem.MaxAmount = DEFAULT_MAX
            wasError = True
        End Try

        If wasError Then
            MsgBox("The accrue amount and max amount must be whole numbers between -32768 and 32767.", MsgBoxStyle.Exclamation, "Invalid Amount")
            Exit Sub
        End If

        Try
            ' With no selection rt is Nothing, so the failure turns OK into a cancel, though the
            ' amounts above were already written to ptrItem.
            Dim rt As ResourceType = CType(lstResourceTypes.SelectedItem, ResourceType)
            ptrItem.ResourceTypeID = rt.ResourceTypeID
            ptrItem.ResourceName = rt.ResourceName
        Catch
            mvarCancelPressed = True
            Me.Close()
            Exit Sub
        End Try

        mvarCancelPressed = False
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        mvarCancelPressed = True
        Me.Close()
    End Sub

    Private Sub lstResourceTypes_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles lstResourceTypes.SelectedIndexChanged
        '  update the properties box
        PopulateProperties()
    End Sub

End Class
