' Runs a modal dialog where the player picks unit types from the current game, sets a point value
' for each pick, and builds a list of chosen units. ShowDialog must be used so the game reference
' is stored before the tree is filled. Filling the tree also records the largest size, speed and
' zone-of-control range over all types. Selecting a type draws bars scaled against those maxima.
' Add and Remove keep a running point total, and OK copies the list into AllUnits for the caller.
Imports cmplib01
Imports System.Drawing
Imports System.Drawing.Drawing2D
Public Class frmUnitSelection

    Private _allUnits As New cmplib01.Units
    ''' <summary>
    ''' These three maxima are the denominators for the statistic bars, so each type's bar shows its
    ''' value as a share of the largest.
    ''' </summary>
    Private _biggestSize As Int32
    Private _fastestSpeed As Int32
    Private _biggestZoc As Double
    ''' <summary>
    ''' Running point total: Add adds the spinner value and Remove subtracts the removed unit's own
    ''' InitialPointValue.
    ''' </summary>
    Private _tPV As Int32
    Private ptrCurrentGame As CampaignerGameData

    Public Overloads Sub ShowDialog(ByRef game As CampaignerGameData)
        ptrCurrentGame = game
        PopulateUnitTypes()
        MyBase.ShowDialog()
    End Sub
    Public ReadOnly Property AllUnits() As cmplib01.Units
        Get
            Return _allUnits
        End Get

    End Property

    Private Sub PopulateUnitTypes()

        Try
            Me.tvwUnitTypes.Nodes.Clear()
            Dim i As Short
            Dim tmpType As cmplib01.UnitType
            Dim tmpItem As CampaignerItemTreeNode

            ' Each icon is added to the image list in the same pass that sets the node's
            ' ImageIndex to the counter i, so node and icon stay paired after the later Sort
            ' reorders the nodes.
            For Each tmpType In ptrCurrentGame.UnitTypes
                Me.imlUnitIcons.Images.Add(tmpType.Icon("Owner"))
                tmpItem = New CampaignerItemTreeNode
                ' The casts to GroundChitType assume every type is a ground type; any failure goes
                ' to the Catch below.
                If DirectCast(tmpType, cmplib01.GroundChitType).Size > Me._biggestSize Then
                    _biggestSize = DirectCast(tmpType, cmplib01.GroundChitType).Size
                End If
                If tmpType.MovementSpeed > _fastestSpeed Then
                    Me._fastestSpeed = CType(tmpType.MovementSpeed, Int32)
                End If
                If CType(tmpType, cmplib01.GroundChitType).ZOCRange > _biggestZoc Then
                    _biggestZoc = CType(tmpType, cmplib01.GroundChitType).ZOCRange
                End If

                tmpItem.Text = CType(tmpType, cmplib01.GroundChitType).TypeName
                tmpItem.Tag = tmpType.Key
                tmpItem.ImageIndex = i
                tmpItem.SelectedImageIndex = i
                tmpItem.ItemType = cmplib01.CampaignerItem_cgd.Unit
                tmpItem.Item = tmpType
                tvwUnitTypes.Nodes.Add(tmpItem)
                i += 1
            Next
            tvwUnitTypes.Sort()
        Catch ex As Exception
            HandleException("modCampaignerCommon", ex)
        End Try
    End Sub

    Private Sub tvwUnitTypes_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwUnitTypes.AfterSelect
        If Me.tvwUnitTypes.SelectedNode Is Nothing Then Exit Sub
        ' The node stores the UnitType object itself in Item, so no lookup by the Tag key is
        ' needed.
        Dim unit As UnitType = CType(Me.tvwUnitTypes.SelectedNode, CampaignerItemTreeNode).Item
        Me.txtUnitTypeDescription.Text = unit.Description()
        Me.numPV.Value = unit.SuggestedPointValue
        showSelectedStatistics(unit)
    End Sub
    Private Sub showSelectedStatistics(ByRef unit As UnitType)

        Try
            ' VB's / is floating-point division, so a speed of 4 against a fastest of 8 gives 0.5,
            ' a half-length bar.
            Dim strength As Single = CType(unit.MovementSpeed / Me._fastestSpeed, Single)
            drawBar(strength, Me.picSpeed, "Base Movement Speed")
            strength = CType(CType(unit, cmplib01.GroundChitType).Size / CType(_biggestSize, Double), Single)
            drawBar(strength, Me.picSize, "Size")
            strength = CType(CType(unit, cmplib01.GroundChitType).ZOCRange / CType(_biggestZoc, Double), Single)
            drawBar(strength, Me.picZOC, "Zone Of Control")
        Catch ex As Exception

        End Try

    End Sub
    Private Sub drawBar(ByVal strength As Single, ByVal target As PictureBox, ByVal text As String)
        ' The bar length always comes from picSize's width: at width 106 and strength 0.5 it is
        ' 106*0.5-6 = 47 pixels.
        Dim rect As RectangleF = New RectangleF(1, 1, (Me.picSize.Width * strength) - 6, 14)
        Dim img As Image = New Bitmap(target.Width, target.Height)
        Dim g As Graphics = Graphics.FromImage(img)
        ' The gradient is skipped for a non-positive width, so a very small ratio draws only the
        ' label.
        If rect.Width > 0 Then
            Using linGrBrush As New Drawing2D.LinearGradientBrush(rect, Color.Red, Color.Green, Drawing2D.LinearGradientMode.Horizontal)
                g.FillRectangle(linGrBrush, rect)
            End Using
        End If

        Using textBrush As New SolidBrush(Color.Yellow)
            g.DrawString(text, Me.Font, textBrush, 2, 2)
        End Using

        ' The old bitmap is disposed only after the new one is assigned, so the PictureBox never
        ' holds a disposed image.
        Dim oldImg As Image = target.Image
        target.Image = img
        If oldImg IsNot Nothing Then oldImg.Dispose()
        g.Dispose()

    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Me.tvwUnitTypes.SelectedNode Is Nothing Then Return
        Dim newUnit As UnitType
        Dim originalUnit As UnitType = CType(Me.tvwUnitTypes.SelectedNode, CampaignerItemTreeNode).Item
        ' A clone is stored so that setting its point value leaves the shared game type unchanged.
        newUnit = originalUnit.Clone


        newUnit.InitialPointValue = Me.numPV.Value
        Me.lstUnits.Items.Add(newUnit)
        Me._tPV += numPV.Value
        Me.lblTotalPV.Text = _tPV
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel leaves AllUnits empty, so the caller gets no units.
        Me._allUnits = New Units
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' AllUnits is rebuilt from the list box, so it reflects removals as well as additions.
        Me._allUnits = New Units
        Dim tmpType As UnitType
        For Each tmpType In Me.lstUnits.Items
            Me._allUnits.Add(tmpType)
        Next

        ' Closing a modal form leaves AllUnits and TotalPV readable by the caller after ShowDialog
        ' returns.
        Me.Close()

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If Me.lstUnits.SelectedItem Is Nothing Then Exit Sub
        Me._tPV -= CType(Me.lstUnits.SelectedItem, UnitType).InitialPointValue
        Me.lstUnits.Items.Remove(Me.lstUnits.SelectedItem)
        Me.lblTotalPV.Text = _tPV
    End Sub

    Public ReadOnly Property TotalPV() As Int32
        Get
            Return Me._tPV
        End Get
    End Property
End Class
