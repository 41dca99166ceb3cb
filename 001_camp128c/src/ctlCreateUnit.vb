' Lets the user pick a unit type from the current game, then shows that type's description, draws
' its speed, size and zone of control as bars scaled against the largest values seen, and gives
' the unit being edited the type's owner icon. CurrentGame must be set before the types are
' listed, because the listing reads its UnitTypes collection. Populate does nothing until a unit
' is held. Each tree node carries its type's key, so a selection can fetch the type again.
' Clicking an icon box can load a picture from a file, and point-value edits are passed on through
' PointValueChange.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class ctlCreateUnit
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Unit being edited; its name and icon are written by this control.
    ''' </summary>
    Private ptrUnit As cmplib01.ChitUnitTypeMember
    Private ptrCurrentGame As cmplib01.CampaignerGameData
    ''' <summary>
    ''' Set only on tree selection and read by showSelectedStatistics to size the bars.
    ''' </summary>
    Private m_SelectedUnitType As cmplib01.UnitType
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region "Stat bar settings"
    ''' <summary>
    ''' Running maxima over every listed type, used as the denominators of the bar ratios; they are
    ''' only ever raised, never reset.
    ''' </summary>
    Private m_BiggestSize As Integer
    Private m_FastestSpeed As Integer
    Private m_BiggestZOC As Integer
#End Region

#Region "Initialization code"
    Public Property Unit() As cmplib01.ChitUnitTypeMember
        Get

        End Get
        Set(ByVal Value As cmplib01.ChitUnitTypeMember)

        End Set
    End Property
    Public WriteOnly Property CurrentGame() As cmplib01.CampaignerGameData
        Set(ByVal Value As cmplib01.CampaignerGameData)
            ptrCurrentGame = Value
        End Set
    End Property
    ''' <summary>
    ''' Lists the types first, which also updates the maxima used later by the statistics bars.
    ''' </summary>
    Private Sub Populate()
        If ptrUnit Is Nothing Then Exit Sub
        PopulateUnitTypes()
        txtCreatedUnitName.Text = ptrUnit.Name
        ListElements()
        ShowIcons()
    End Sub
    ''' <summary>
    ''' Each type's icon is added to imlUnitIcons in loop order, and i counts from zero, so a node's
    ''' ImageIndex matches its icon. Sorting later reorders the nodes but keeps each node's own
    ''' index, so the icons stay matched.
    ''' </summary>
    Private Sub PopulateUnitTypes()
        'Start by clearing the hierarchy
        Dim i As Short

        tvwUnitTypes.Nodes.Clear()

        Dim UnitType As cmplib01.UnitType
        Dim node As TreeNode

        For Each UnitType In ptrCurrentGame.UnitTypes
            imlUnitIcons.Images.Add(UnitType.Icon("Owner"))
            node = New TreeNode
            If UnitType.Size > m_BiggestSize Then
                m_BiggestSize = UnitType.Size
            End If
            If UnitType.MovementSpeed > m_FastestSpeed Then
                m_FastestSpeed = UnitType.MovementSpeed
            End If
            If UnitType.ZOCRange > m_BiggestZOC Then
                m_BiggestZOC = UnitType.ZOCRange
            End If
            node.Text = UnitType.TypeName
            ' The key is kept in the node's Tag so that AfterSelect can look the type up again in
            ' UnitTypes.
            node.Tag = UnitType.Key
            node.ImageIndex = i
            node.SelectedImageIndex = i
            tvwUnitTypes.Nodes.Add(node)
            i += 1S
        Next
        tvwUnitTypes.Sort()
    End Sub
    Private Sub ListElements()
        tvwElements.Nodes.Clear()
        Try
            tvwElements.Nodes.Clear()

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException(
                "frmChitTreeHierarchy.BuildTree",
                ex)

        End Try

    End Sub

    ''' <summary>
    ''' All three boxes show the same unit icon.
    ''' </summary>
    Private Sub ShowIcons()
        picOwner.BackgroundImage = ptrUnit.icon
        picEnemy.BackgroundImage = ptrUnit.icon
        picFriendly.BackgroundImage = ptrUnit.icon
    End Sub
#End Region

#Region "UnitTypesSettings"
    ''' <summary>
    ''' imlElement keeps at most four images. When it already holds four, the image at index 3 is
    ''' replaced by the new icon; otherwise the icon is appended. For example, with three images the
    ''' list grows to four, and every later selection swaps the last one.
    ''' </summary>
    Private Sub tvwUnitTypes_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwUnitTypes.AfterSelect
        Dim node As TreeNode = e.Node
        Dim UnitType As cmplib01.UnitType = ptrCurrentGame.UnitTypes.item(node.Tag)

        txtUnitTypeDescription.Text = UnitType.Description
        m_SelectedUnitType = UnitType
        ptrUnit.icon = UnitType.Icon("Owner")
        If imlElement.Images.Count = 4 Then
            imlElement.Images.RemoveAt(3)
            imlElement.Images.Add(ptrUnit.icon)
        Else
            imlElement.Images.Add(ptrUnit.icon)
        End If
        tvwElements.Refresh()
        showSelectedStatistics()
        ShowIcons()

    End Sub
#End Region

#Region "Show Selected Unit Statistics"
    ''' <summary>
    ''' Each bar length is the selected value divided by the maximum. For example, speed 3 with a
    ''' fastest speed of 6 gives 0.5.
    ''' </summary>
    Private Sub showSelectedStatistics()
        'Show the size of the selected Unit
        Dim statstrength As Single
        Try
            statstrength = m_SelectedUnitType.MovementSpeed / m_FastestSpeed
            drawBar(statstrength, picSpeed, "Base Movement Speed")

            statstrength = m_SelectedUnitType.Size / m_BiggestSize
            drawBar(statstrength, picSize, "Size")

            statstrength = m_SelectedUnitType.ZOCRange / m_BiggestZOC
            drawBar(statstrength, picZOC, "Zone Of Control")
        Catch ex As Exception
            'Current nodes must not match combobox entries
        End Try
       
    End Sub
    Private Sub drawBar(ByVal strength As Single, ByVal target As PictureBox, ByVal text As String)
        ' The width is scaled by strength less a 6-pixel margin. A 100-pixel width at 0.5 gives
        ' 44. Only a positive width is filled.
        Dim rect As New RectangleF(1, 1, picSize.Width * strength - 6, 14)
        Dim img As Image = New Bitmap(target.Width, target.Height)
        Dim g As Graphics = Graphics.FromImage(img)
        If rect.Width > 0 Then
            Dim brush As New Drawing2D.LinearGradientBrush(rect, Color.Red, Color.Green, LinearGradientMode.Horizontal)
            g.FillRectangle(brush, rect)
            brush.Dispose()
        End If
        Dim textBrush As New SolidBrush(Color.Yellow)
        g.DrawString(text, Me.Font, textBrush, 2, 2)
        textBrush.Dispose()
        ' The previous image is disposed only after the new one is assigned, so the box never
        ' shows a disposed bitmap.
        Dim oldImage As Image = target.Image
        target.Image = img
        If oldImage IsNot Nothing Then oldImage.Dispose()
        g.Dispose()

    End Sub
#End Region

    Private Sub btnEditElements_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditElements.Click

    End Sub

    ''' <summary>
    ''' An empty name is not stored on the unit, but it is still copied to the first element node.
    ''' </summary>
    Private Sub txtCreatedUnitName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCreatedUnitName.TextChanged
        If ptrUnit Is Nothing Then Exit Sub
        If txtCreatedUnitName.Text.Length > 0 Then
            ptrUnit.Name = txtCreatedUnitName.Text
        End If
        If tvwElements.Nodes.Count = 0 Then
        Else
            tvwElements.Nodes.Item(0).Text = txtCreatedUnitName.Text
        End If
    End Sub

    Private Sub chkUseElementPV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseElementPV.CheckedChanged
    End Sub
    Private Sub elementCost()
    End Sub

    Public Event PointValueChange(ByVal newval As Integer)
    Private Sub numUnitPointValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numUnitPointValue.ValueChanged
        ' Convert.ToInt32 on the Decimal value rounds halves to even.
        RaiseEvent PointValueChange(Convert.ToInt32(numUnitPointValue.Value))
    End Sub

    Private Sub picIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFriendly.Click, picEnemy.Click, picOwner.Click
        SetNewIcon(sender)
    End Sub
    ''' <summary>
    ''' Only picOwner's image becomes the unit icon. Clicking the friendly or enemy box changes only
    ''' that box's picture.
    ''' </summary>
    Private Sub SetNewIcon(ByRef pic As PictureBox)
        Try
            Using dlgfile As OpenFileDialog = New OpenFileDialog
                dlgfile.Filter = "Picture Files | *.bmp; *.jpg"

                dlgfile.ShowDialog()

                ' The picture is copied into a new Bitmap and the loaded source is disposed, which
                ' releases the file that FromFile keeps open.
                Using src As Image = Bitmap.FromFile(dlgfile.FileName)
                    pic.Image = New Bitmap(src)
                End Using
                If ptrUnit Is Nothing = False Then
                    ptrUnit.icon = picOwner.Image
                End If
            End Using
        Catch ex As Exception
            'obviously no file was selected.... forget it
        End Try

    End Sub

    ''' <summary>
    ''' This raises the same event as ValueChanged on every key release, so listeners can receive
    ''' the same value more than once.
    ''' </summary>
    Private Sub numUnitPointValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles numUnitPointValue.KeyUp
        RaiseEvent PointValueChange(Convert.ToInt32(numUnitPointValue.Value))
    End Sub

End Class
