''' <summary>
''' Lists the game's unit types in a modal dialog and shows the selected type in a property grid.
''' </summary>
Public Class frmFastEditor

    Private _game As cmplib01.CampaignerGameData

    Public Sub New(ByRef game As cmplib01.CampaignerGameData)
        MyBase.New()
        InitializeComponent()
        _game = game
    End Sub

    ''' <summary>
    ''' The list is filled on each call, before the form is shown.
    ''' </summary>
    Public Overloads Sub ShowDialog()
        Dim item As cmplib01.UnitType
        For Each item In _game.UnitTypes
            lstItems.Items.Add(item)
        Next
        MyBase.ShowDialog()
    End Sub

    ''' <summary>
    ''' The grid edits the selected object itself.
    ''' </summary>
    Private Sub lstItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstItems.SelectedIndexChanged
        pgrItem.SelectedObject = lstItems.SelectedItem
    End Sub
End Class
