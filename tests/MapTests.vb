Imports FMPLib01
Imports Xunit

Public Class MapTests

    Friend Shared ReadOnly SamplePath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Campaigns", "Maps", "sample.fmp")

    <Fact>
    Public Sub SampleMapAnswersFromItsTerrain()
        Dim map = New FlexMapData().OpenMap(SamplePath, True)
        Assert.Equal(800, map.Width)
        Assert.Equal(600, map.Height)
        Assert.Equal(100, map.MapScale.PixelCount)
        Assert.Equal(5, map.MapScale.MilesPerPixelCount)
        Assert.Equal(20.0F, map.PixelsPerOneMile)
        Assert.Equal({"Foot", "Wheeled", "Tracked"}, map.MoveTypeLookup)

        Assert.Equal("Forest", map.TerrainNameAtCoord(New Point(100, 100)))
        Assert.Equal(3.0F, map.LOSCost(New Point(100, 100)))
        Assert.True(map.MovementAllowed(New Point(100, 100), 0))
        Assert.False(map.MovementAllowed(New Point(100, 100), 2))
        Assert.Equal("Water", map.TerrainNameAtCoord(New Point(405, 50)))
        Assert.False(map.MovementAllowed(New Point(405, 50), 0))
        Assert.Equal(2.0F, map.DefenseAtCoord(New Point(530, 370)))
        Dim name As String = "", desc As String = ""
        map.TerrainInfoAtCoord(New Point(530, 370), name, desc)
        Assert.Equal("Urban", name)
        Assert.Equal("Town", desc)

        Assert.Equal("Off map", map.TerrainNameAtCoord(New Point(800, 10)))
        Assert.Equal("Off map", map.TerrainNameAtCoord(New Point(-1, 10)))
        Assert.Equal(1.0F, map.LOSCost(New Point(10, 900)))
        Assert.False(map.MovementAllowed(New Point(10, 900), 0))
        Assert.False(map.MovementAllowed(New Point(10, 10), 7))

        Assert.Equal(2, map.Roads.Count)
        Assert.Equal(FlexMapData.BridgeType.Br_Heavy, map.Bridges(0).Type)
        Assert.Equal("North Woods", map.Labels(0).text)
    End Sub

    <Fact>
    Public Sub MalformedMapsThrow()
        Dim path = IO.Path.GetTempFileName()
        Try
            Dim good = IO.File.ReadAllText(SamplePath)
            For Each bad In {good.Replace("scale 100 5", "scale 0 5"),
                             good.Replace("cell 20", "cell x"),
                             good.Replace("size 800 600", "size 800 600 1"),
                             good.Replace("endgrid", "....\nendgrid"),
                             good.Replace("road Trail", "road Canal"),
                             good.Replace("FMP 1", "FMP 2")}
                IO.File.WriteAllText(path, bad)
                Assert.Throws(Of IO.InvalidDataException)(Function() New FlexMapData().OpenMap(path, True))
            Next
        Finally
            IO.File.Delete(path)
        End Try
        Assert.Throws(Of IO.FileNotFoundException)(Function() New FlexMapData().OpenMap(path, True))
    End Sub

    <Fact>
    Public Sub RenderPaintsTheTerrainColour()
        Dim map = New FlexMapData().OpenMap(SamplePath, True)
        Using bmp As New Bitmap(map.Width, map.Height), g = Graphics.FromImage(bmp)
            map.Render(g, g.VisibleClipBounds, False, False, 1, 1, 0, 0, True, True, False)
            Assert.Equal(Color.FromArgb(&H4060C0).ToArgb() Or &HFF000000, bmp.GetPixel(405, 50).ToArgb())
            Assert.Equal(Color.FromArgb(&H2E7D32).ToArgb() Or &HFF000000, bmp.GetPixel(100, 100).ToArgb())
        End Using
    End Sub
End Class
