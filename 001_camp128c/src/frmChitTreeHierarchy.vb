Imports cmplib01
Imports FMPLib01

Partial Public Class frmChitTreeHierarchy
    Inherits System.Windows.Forms.Form

    Private ptrSelectedChit As ChitUnitTypeMember

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The tree is built before the modal call, since ShowDialog does not return until the form is
    ''' closed.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByRef Chit As ChitUnitTypeMember)
        ' store ref to selected chit
        ptrSelectedChit = Chit

        ' fill the treeview
        BuildTree()

        ' display the form
        MyBase.ShowDialog()
    End Sub

    Private Sub BuildTree()
        Try
            ' The unit, a node for each of its element groups, and each element with its options
            ' under its group; elements in no group stand under the unit.
            tvwElementList.Nodes.Clear()
            Dim root As New TreeNode(ptrSelectedChit.Name)
            For Each group As ElementGroup In ptrSelectedChit.elements.Groups
                root.Nodes.Add(group.GroupName, group.GroupName)
            Next
            For Each ele As GroupableElement In ptrSelectedChit.elements
                Dim eleNode As New TreeNode(CStr(ele.Count) & "x " & ele.ElementTypeName & " (" & CStr(ele.TotalCost) & ")")
                For Each opt As ElementOption In ele.Options
                    eleNode.Nodes.Add(opt.ElementOptionTypeName)
                Next
                If root.Nodes.ContainsKey(ele.GroupName) Then
                    root.Nodes(ele.GroupName).Nodes.Add(eleNode)
                Else
                    root.Nodes.Add(eleNode)
                End If
            Next
            tvwElementList.Nodes.Add(root)
            root.ExpandAll()
        Catch ex As Exception
            ModUnexpectedExceptionHandler.HandleException( _
                "frmChitTreeHierarchy.BuildTree", ex)
        End Try
    End Sub


    ''' <summary>
    ''' Closing ends the modal ShowDialog call.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' close dialog
        Me.Close()
    End Sub
End Class
