Imports Xunit

Public Class BuilderTests

    <Fact>
    Public Sub NewGameListsBothFactionsAndShowsTheMap()
        Using b As New Builder
            b.NewGameWithSampleMap()
            Dim factions = Ctl(Of ListBox)(b.Form, "lstFactions")
            Assert.Equal(2, factions.Items.Count)
            ' The faction list's selected item is the same object the game holds as its selected
            ' faction.
            Assert.Same(factions.Items(factions.SelectedIndex), b.Game.selectedFaction)
            Dim shown = CType(Ctl(Of PictureBox)(b.Map, "picDisplay").Image, Bitmap)
            ' FromArgb on the bare RGB value gives alpha 0, so the Or sets alpha to 255 to match
            ' the opaque pixel read from the drawn map.
            Assert.Equal(Color.FromArgb(&H2E7D32).ToArgb() Or &HFF000000, shown.GetPixel(100, 100).ToArgb())
            Assert.Contains("New Game", b.Form.Text)
        End Using
    End Sub
End Class
