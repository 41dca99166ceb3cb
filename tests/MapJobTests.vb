Imports System.Reflection
Imports cmplib01
Imports Xunit

Public Class MapJobTests

    ''' <summary>
    ''' Includes non-public members, so the protected Control methods and CBuilder's mode properties
    ''' are found.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>A left click on the map picture, as Windows Forms delivers it.</summary>
    Private Shared Sub ClickMap(b As Builder, x As Integer, y As Integer)
        Dim pic = Ctl(Of PictureBox)(b.Map, "picDisplay")
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(pic, {e})
        GetType(Control).GetMethod("OnMouseUp", Flags).Invoke(pic, {e})
    End Sub

    ''' <summary>
    ''' The integer is converted to the property's own enum type before it is set.
    ''' </summary>
    Private Shared Sub SetMode(b As Builder, name As String, value As Integer)
        Dim p = GetType(Campaigner.CBuilder).GetProperty(name, Flags)
        p.SetValue(b.Form, [Enum].ToObject(p.PropertyType, value))
    End Sub

    <Fact>
    Public Sub SelectedChitShowsItsPropertiesAndIsDeleted()
        Using b As New Builder
            b.NewGameWithSampleMap()
            Dim depot = GameDataTests.Installation(b.Game.selectedFaction, 300, 200)
            depot.ptrInstallation = New ObjectiveType With {.TypeName = "Depot"}
            b.Game.Chits.add(depot)
            b.Invoke("RefreshPlacedItemsTree")
            SetMode(b, "SelectionMode", 2) ' Sel Chit
            ' (305, 204) lies a few pixels from the depot placed at (300, 200).
            ClickMap(b, 305, 204)
            Dim props = Ctl(Of TreeView)(b.Form, "tvwSelectedItemProperties")
            Assert.NotEqual(0, props.Nodes.Count)
            ' Deletes the chit that the click selected.
            b.Invoke("DeleteSelectedObjective")
            Assert.Equal(0, b.Game.Chits.Count)
        End Using
    End Sub

    <Fact>
    Public Sub StatusBarShowsTheTerrainUnderTheMouse()
        Using b As New Builder
            b.NewGameWithSampleMap()
            Dim pic = Ctl(Of PictureBox)(b.Map, "picDisplay")
            ' A move to (410, 50) with no button pressed.
            GetType(Control).GetMethod("OnMouseMove", Flags).Invoke(pic, {New MouseEventArgs(MouseButtons.None, 0, 410, 50, 0)})
            Dim bar = Ctl(Of StatusBar)(b.Form, "stbStatus")
            ' Both coordinates are padded to four digits, then come two spaces and the terrain
            ' name.
            Assert.Equal("0410, 0050  Water", bar.Panels(0).Text)
        End Using
    End Sub
End Class
