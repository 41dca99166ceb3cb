Imports priroLin
Imports Xunit

Public Class ButtonTests

    ''' <summary>
    ''' Sets every property that DrawButton and the mouse methods use. The New constraint lets the
    ''' same setup build both cButton and cButtonToggle.
    ''' </summary>
    Private Shared Function PlacedButton(Of T As {cButton, New})() As T
        Dim b As New T
        b.colorProperties = New cButtonColorProperties()
        b.fontStyle = "Arial"
        b.textSize = 10
        b.location = New Point(10, 10)
        b.buttonSize = New Size(100, 30)
        b.Text = "OK"
        b.Enabled = True
        Return b
    End Function

    Private Shared Function Mouse(x As Integer, y As Integer) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function

    <Fact>
    Public Sub ButtonDrawsTracksHoverAndClicks()
        Dim b = PlacedButton(Of cButton)()
        Using bmp As New Bitmap(200, 100), g0 = Graphics.FromImage(bmp)
            g0.Clear(Color.White)
            Dim g = g0
            b.DrawButton(g)
            ' The button spans x 10 to 110 and y 10 to 40, so (20, 35) is inside its fill and
            ' (150, 80) is outside it.
            Dim px = bmp.GetPixel(20, 35)
            Assert.NotEqual(Color.White.ToArgb(), px.ToArgb())
            Assert.True(px.B > px.R, "steel-blue fill expected")
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(150, 80).ToArgb())
        End Using

        Dim changes = 0
        ' MouseChanged fires only when the pointer crosses the edge. Entering gives 1, moving
        ' inside keeps 1, leaving gives 2, and MouseOut while already outside keeps 2. Entering
        ' again and then MouseOut give 3 and 4.
        AddHandler b.MouseChanged, Sub() changes += 1
        b.MouseMove(Mouse(50, 20))
        b.MouseMove(Mouse(60, 25))
        Assert.Equal(1, changes)
        b.MouseMove(Mouse(150, 80))
        Assert.Equal(2, changes)
        b.MouseOut()
        Assert.Equal(2, changes)
        b.MouseMove(Mouse(50, 20))
        b.MouseOut()
        Assert.Equal(4, changes)

        Assert.True(b.MouseClickIn(Mouse(50, 20)))
        ' x 150 lies past the right edge at 110.
        Assert.False(b.MouseClickIn(Mouse(150, 20)))

        ' A disabled button raises no MouseChanged and refuses clicks, so the count stays at 4.
        b.Enabled = False
        b.MouseMove(Mouse(50, 20))
        b.MouseOut()
        Assert.Equal(4, changes)
        Assert.False(b.MouseClickIn(Mouse(50, 20)))
    End Sub

    <Fact>
    Public Sub CheckedToggleDrawsGreen()
        Dim t = PlacedButton(Of cButtonToggle)()
        t.checked = True
        Using bmp As New Bitmap(200, 100), g0 = Graphics.FromImage(bmp)
            Dim g = g0
            t.DrawButton(g)
            Dim px = bmp.GetPixel(20, 35)
            Assert.True(px.G > px.R AndAlso px.G > px.B, "green fill expected")
        End Using
    End Sub
End Class
