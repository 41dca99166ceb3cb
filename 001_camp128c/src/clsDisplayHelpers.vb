' Draws a waypoint route as a polyline through an ArrayList of points, with a wider black shadow
' path under a colored path. WaypointLine keeps the points and a pen shared by all its instances,
' and exposes that pen's width and color through properties and a color-picker dialog that raises
' RefreshRequest. The three subclasses build the path the same way but stroke it with their own
' fixed-color pen, so the shared pen's settings do not change how they look.
Imports cmplib01.cmpConst
Imports System.Drawing.Drawing2D


Public Class WaypointLine
    Implements IWaypointLine


    ''' <summary>
    ''' Because this pen is Shared, a width or color set through any WaypointLine is seen by every
    ''' instance that draws with it.
    ''' </summary>
    Private Shared mPen As New Pen(Color.LightGreen)
    Private mPoints As New ArrayList(6)
    Friend WithEvents cdlgPick As ColorDialog
    Public Event RefreshRequest()
    Public Const WAYPOINTDEFAULTSIZE As Integer = 5

    ''' <summary>
    ''' Runs for every new instance, subclasses included. Creating any waypoint line therefore
    ''' resets the shared pen's width to 5 and its caps, while leaving its color as it was.
    ''' </summary>
    Public Sub New()
        mPen.StartCap = Drawing2D.LineCap.RoundAnchor
        mPen.EndCap = Drawing2D.LineCap.ArrowAnchor
        mPen.Width = WAYPOINTDEFAULTSIZE
        cdlgPick = New ColorDialog
    End Sub
    Public Property WaypointSize() As Single Implements IWaypointLine.WaypointSize
        Get
            WaypointSize = mPen.Width
        End Get
        Set(ByVal Value As Single)
            mPen.Width = Value
        End Set
    End Property

    ''' <summary>
    ''' Cancel leaves the color unchanged. Any other result copies the chosen color into the shared
    ''' pen and raises RefreshRequest so a listener can repaint.
    ''' </summary>
    Public Sub SetWaypointColor() Implements IWaypointLine.SetWaypointColor
        Dim result As DialogResult = New DialogResult
        result = cdlgPick.ShowDialog()
        If result = DialogResult.Cancel Then
            Exit Sub
        Else
            mPen.Color = cdlgPick.Color
            RaiseEvent RefreshRequest()
        End If
    End Sub

    Public Property WaypointColor() As Color Implements IWaypointLine.WaypointColor
        Get
            WaypointColor = mPen.Color
        End Get
        Set(ByVal Value As Color)
            mPen.Color = Value
        End Set
    End Property

    ''' <summary>
    ''' For N points this adds N-1 segments, each from point i-1 to point i; for example, 3 points
    ''' give 2 segments. With 0 or 1 points the path stays empty and nothing is drawn, and every
    ''' list element must be a Point.
    ''' </summary>
    Public Overridable Sub Draw(ByVal g As Graphics) Implements IWaypointLine.Draw
        Dim shadow As Pen
        Dim i As Int16
        Dim pntStart As Point
        Dim path As New System.Drawing.Drawing2D.GraphicsPath
        shadow = New Pen(Color.Black)
        shadow.StartCap = Drawing2D.LineCap.NoAnchor
        shadow.EndCap = Drawing2D.LineCap.ArrowAnchor
        ' The shadow width is fixed at 7 and is not tied to WaypointSize. At the default width of
        ' 5, one black pixel shows on each side; at a width of 7 or more, the top stroke covers
        ' the shadow completely.
        shadow.Width = WAYPOINTDEFAULTSIZE + 2
        shadow.Color = Color.Black
        Dim pntEnd As Point

        For i = 1 To mPoints.Count - 1
            pntEnd = mPoints(i)
            pntStart = mPoints(i - 1)
            path.AddLine(pntStart, pntEnd)
        Next i

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' The shadow is drawn first so the colored stroke lands on top of it. The shadow has no
        ' start anchor, so only the colored line shows the round start.
        g.DrawPath(shadow, path)
        g.DrawPath(mPen, path)
        shadow.Dispose()
        path.Dispose()
    End Sub


    ''' <summary>
    ''' Returns the list itself, so points a caller adds appear on the next Draw. Setting this
    ''' property adopts the caller's list rather than copying it.
    ''' </summary>
    Public Property pnts() As System.Collections.ArrayList Implements IWaypointLine.pnts
        Get
            Return mPoints
        End Get
        Set(ByVal value As System.Collections.ArrayList)
            mPoints = value
        End Set
    End Property
End Class

''' <summary>
''' Draws the same route, reading points through pnts, but in yellow with its own default-width pen,
''' so WaypointSize and WaypointColor have no effect on it.
''' </summary>
Public Class SelectedUnitWaypointLine
    Inherits WaypointLine 
    Private yellowPen As Pen
    Public Sub New()
        yellowPen = New Pen(Color.Yellow)
        yellowPen.StartCap = Drawing2D.LineCap.RoundAnchor
        yellowPen.EndCap = Drawing2D.LineCap.ArrowAnchor
        yellowPen.Width = WAYPOINTDEFAULTSIZE

    End Sub
    Public Overrides Sub Draw(ByVal g As Graphics)
        Dim shadow As Pen
        Dim i As Int16
        Dim pntStart As Point
        Dim path As New System.Drawing.Drawing2D.GraphicsPath
        shadow = New Pen(Color.Black)
        shadow.StartCap = Drawing2D.LineCap.NoAnchor
        shadow.EndCap = Drawing2D.LineCap.ArrowAnchor
        shadow.Width = WAYPOINTDEFAULTSIZE + 2
        shadow.Color = Color.Black
        Dim pntEnd As Point

        For i = 1 To pnts.Count - 1
            pntEnd = pnts.Item(i)
            pntStart = pnts.Item(i - 1)
            path.AddLine(pntStart, pntEnd)
        Next i

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.DrawPath(shadow, path)
        g.DrawPath(yellowPen, path)
        shadow.Dispose()
        path.Dispose()

    End Sub
End Class

''' <summary>
''' Uses the same drawing steps with a light gray pen, held in the field named bluePen.
''' </summary>
Public Class FriendlyPlayerWaypoint
    Inherits WaypointLine
    Private bluePen As Pen
    Public Sub New()
        bluePen = New Pen(Color.LightGray)
        bluePen.StartCap = Drawing2D.LineCap.RoundAnchor
        bluePen.EndCap = Drawing2D.LineCap.ArrowAnchor
        bluePen.Width = WAYPOINTDEFAULTSIZE
    End Sub
    Public Overrides Sub Draw(ByVal g As Graphics)
        Dim shadow As Pen
        Dim i As Int16
        Dim pntStart As Point
        Dim path As New System.Drawing.Drawing2D.GraphicsPath
        shadow = New Pen(Color.Black)
        shadow.StartCap = Drawing2D.LineCap.NoAnchor
        shadow.EndCap = Drawing2D.LineCap.ArrowAnchor
        shadow.Width = WAYPOINTDEFAULTSIZE + 2
        shadow.Color = Color.Black
        Dim pntEnd As Point

        For i = 1 To pnts.Count - 1
            pntEnd = pnts.Item(i)
            pntStart = pnts.Item(i - 1)
            path.AddLine(pntStart, pntEnd)
        Next i

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.DrawPath(shadow, path)
        g.DrawPath(bluePen, path)
        shadow.Dispose()
        path.Dispose()

    End Sub
End Class

''' <summary>
''' Uses the same drawing steps with a crimson pen, also held in a field named bluePen.
''' </summary>
Public Class InvalidWaypoint
    Inherits WaypointLine
    Private bluePen As Pen
    Public Sub New()
        bluePen = New Pen(Color.Crimson)
        bluePen.StartCap = Drawing2D.LineCap.RoundAnchor
        bluePen.EndCap = Drawing2D.LineCap.ArrowAnchor
        bluePen.Width = WAYPOINTDEFAULTSIZE
    End Sub
    Public Overrides Sub Draw(ByVal g As Graphics)
        Dim shadow As Pen
        Dim i As Int16
        Dim pntStart As Point
        Dim path As New System.Drawing.Drawing2D.GraphicsPath
        shadow = New Pen(Color.Black)
        shadow.StartCap = Drawing2D.LineCap.NoAnchor
        shadow.EndCap = Drawing2D.LineCap.ArrowAnchor
        shadow.Width = WAYPOINTDEFAULTSIZE + 2
        shadow.Color = Color.Black
        Dim pntEnd As Point

        For i = 1 To pnts.Count - 1
            pntEnd = pnts.Item(i)
            pntStart = pnts.Item(i - 1)
            path.AddLine(pntStart, pntEnd)
        Next i

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.DrawPath(shadow, path)
        g.DrawPath(bluePen, path)
        shadow.Dispose()
        path.Dispose()

    End Sub

End Class
