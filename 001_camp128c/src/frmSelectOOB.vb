' Modal picker that lists the selected faction's order-of-battle battlegroups in a tree and shows
' the faction's free points beside the deployment zone's maximum. Picking a node shows that
' battlegroup's units, icon, point value, speed and movement type. The caller uses the ShowDialog
' overload, then reads ActionCancelled, SelectedBG and DeployAsBaseGroup once it returns.
Imports cmplib01

Public Class frmSelectOOB
    Dim ptrGame As CampaignerGameData
	Dim ptrDepZone As DeploymentZone
    Dim _moveTypes As String()
    Dim _actionCancelled As Boolean = False

    Dim _selectedBG As BattlegroupChit

    Dim _DeployAsBaseGroup As Boolean = False

	Public Overloads Sub ShowDialog(ByRef game As CampaignerGameData, ByRef moveTypes As String(), ByRef DepZone As DeploymentZone, Optional emptyParent As Boolean = True)
		ptrGame = game
		ptrDepZone = DepZone
		_moveTypes = moveTypes
		' Preset to true, so closing the window any way other than OK or Deploy reports a
		' cancellation.
		_actionCancelled = True
		ListOOB()
		ListPVs()
		' Deploy is only available when the caller passes emptyParent as true, which is the
		' default.
		btnDeploy.Enabled = emptyParent
        MyBase.ShowDialog()
    End Sub

    ReadOnly Property DeployAsBaseGroup() As Boolean
        Get
            Return _DeployAsBaseGroup
        End Get
    End Property

	Private Sub ListOOB()
		Try
			Dim bg As BattlegroupChit

			Dim node As CampaignerItemTreeNode

			For Each bg In ptrGame.selectedFaction.OrderOfBattle
				node = New CampaignerItemTreeNode
				node.Item = bg
				node.Text = bg.Name
				' Each node carries its battlegroup in Item, so AfterSelect can recover it without
				' a lookup.
				node.ItemType = CampaignerItem_cgd.Battlegroup
				tvwOOB.Nodes.Add(node)
			Next

		Catch ex As Exception
			HandleException("frmSelectOOB.ListOOB", ex)
		End Try
	End Sub

	Private Sub ListPVs()
		Try
			lblFactionPV.Text = ptrGame.selectedFaction.FactionFreePoints
			lblDepZonePV.Text = ptrDepZone.MaxTotalDeploy

		Catch ex As Exception
			HandleException("frmSelectOOB.ListPVs", ex)
		End Try
	End Sub

    Private Sub tvwOOB_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwOOB.AfterSelect
        Try
            If tvwOOB.SelectedNode Is Nothing Then Exit Sub

			Dim bg As BattlegroupChit = CType(CType(tvwOOB.SelectedNode, CampaignerItemTreeNode).Item, BattlegroupChit)
			' Properties are recalculated before movementClassID, movementSpeed and the point
			' value are read below.
			bg.calculateProperties()
			' The movement class ID indexes the caller's array, so ID 2 shows moveTypes(2). An
			' out-of-range ID throws and goes to HandleException, and the earlier selection stays
			' in place.
			Dim mType As String = _moveTypes(bg.movementClassID)

			Dim cm As ChitMember
			lstUnits.Items.Clear()

			For Each cm In bg.members
				lstUnits.Items.Add(cm.Name)
			Next

			picBG.BackgroundImage = bg.icon

			lblPointValue.Text = bg.SuggestedPointValue()
			lblMoveSpeed.Text = bg.movementSpeed
			lblMType.Text = mType

			' Assigned last, so a battlegroup becomes the selection only if all its details
			' displayed.
			_selectedBG = bg
        Catch ex As Exception
            HandleException("frmSelectOOB.tvwOOB_AfterSelect", ex)
        End Try
    End Sub

    Public Property SelectedBG() As BattlegroupChit
        Get
            Return _selectedBG
        End Get
        Set(ByVal value As BattlegroupChit)
            _selectedBG = value
        End Set
    End Property

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK with nothing selected counts as a cancellation.
        If _selectedBG Is Nothing Then
            _actionCancelled = True
        Else
            _actionCancelled = False
        End If
        _DeployAsBaseGroup = False
        ' Closing ends the modal ShowDialog while the form's fields stay readable.
        Me.Close()
    End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		_actionCancelled = True
		Me.Close()
	End Sub

    ReadOnly Property ActionCancelled() As Boolean
        Get
            Return _actionCancelled
        End Get
    End Property

    Private Sub btnDeploy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeploy.Click
        If _selectedBG Is Nothing Then
            _actionCancelled = True
        Else
            _actionCancelled = False
        End If
        ' This flag is the only difference from OK.
        _DeployAsBaseGroup = True
        Me.Close()
    End Sub
End Class
