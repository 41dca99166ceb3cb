' Shows the battlegroup chits in the selected faction's order of battle for the game passed to the
' constructor, and lets the user add, edit and delete them. After each change, ListUnits rebuilds
' the list box from that collection. Adding and editing both open a modal frmOOBBG dialog. A new
' chit joins the collection only if that dialog was not cancelled.
Option Explicit On 

Imports cmplib01

Public Class frmOOBEditor

    Private Const c_Module As String = "frmOOBEditor"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private ptrCurrentGame As CampaignerGameData

    ''' <summary>
    ''' ListUnits reads ptrCurrentGame, so only this constructor, which sets it first, fills the
    ''' list.
    ''' </summary>
    Public Sub New(ByRef Game As CampaignerGameData)
        MyClass.New()

        ptrCurrentGame = Game

        Call ListUnits()
    End Sub

    Private Sub ListUnits()
        Dim oUnit As BattlegroupChit

        Me.lstUnits.Items.Clear()

        For Each oUnit In ptrCurrentGame.selectedFaction.OrderOfBattle
            Me.lstUnits.Items.Add(oUnit)
        Next
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Call AddUnit()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Me.lstUnits.SelectedItem Is Nothing Then Exit Sub

        ' List items are the chit objects themselves, so the selected item is the instance removed
        ' from the collection.
        ptrCurrentGame.selectedFaction.OrderOfBattle.Remove(CType(Me.lstUnits.SelectedItem, BattlegroupChit))
        Call ListUnits()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing a modal form leaves it undisposed, so the caller still owns the form.
        Me.Close()
    End Sub

#Region "  Brigade creator  "

    Private Sub AddUnit()
        Try
            Dim frmCreateBG As frmOOBBG
            Dim oNBUnit As BattlegroupChit

            frmCreateBG = New frmOOBBG()
            oNBUnit = New BattlegroupChit()
            ' On cancel the fresh chit is dropped before the order of battle is touched.
            Call frmCreateBG.ShowDialog(oNBUnit, ptrCurrentGame)
            If frmCreateBG.ActionCancelled Then Exit Sub

            oNBUnit.OwningFaction = ptrCurrentGame.selectedFaction
            oNBUnit.OwningPlayer = Nothing
            ptrCurrentGame.selectedFaction.OrderOfBattle.Add(oNBUnit)
            Call ListUnits()
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub

#End Region

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Me.lstUnits.SelectedItem Is Nothing Then Exit Sub
        Try
            Dim oBG As BattlegroupChit
            oBG = CType(Me.lstUnits.SelectedItem, BattlegroupChit)
            Dim frmCreateBG As New frmOOBBG
            ' The selected chit goes to the dialog, and the list is rebuilt whether or not the
            ' dialog was cancelled.
            frmCreateBG.ShowDialog(oBG, ptrCurrentGame)
            Call ListUnits()
        Catch ex As Exception
            HandleException(c_Module, ex)
        End Try
    End Sub
End Class
