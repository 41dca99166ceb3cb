' Stand-in for the FlexMap map library (FMPLib01): a small working replacement with only the
' members that camp128c, Campaigner and ICombatEngine call. Maps are this replacement's own plain
' text .fmp format (see README): a grid of terrain cells, roads, bridges and labels.
Imports System.Drawing
Imports System.Globalization
Imports System.IO

<Serializable()> Public Class FlexMapData

    Public Enum RoadType
        Primary
        Secondary
        Trail
    End Enum

    ''' <summary>Both name sets the callers use, with equal values.</summary>
    Public Enum BridgeType
        Temporary = 0
        Eng_Temp = 0
        SmallBridge = 1
        Short_Span = 1
        MediumBridge = 2
        Br_Heavy = 2
        HeavyBridge = 3
        Ext_Heavy = 3
    End Enum

    <Serializable()> Public Class Bridge
        Public x As Single
        Public y As Single
        Public Type As BridgeType
    End Class

    <Serializable()> Public Class MapLabel
        Public x As Single
        Public y As Single
        Public text As String = ""
        Public backgroundColor As Color = Color.Transparent
        Public foreColor As Color = Color.Black

        ''' <summary>
        ''' Reads "x|y|#AARRGGBB back|#AARRGGBB fore|text"; a string without "|" is all text at (0,0).
        ''' </summary>
        Public Sub FromString(ByVal s As String)
            Dim parts() As String = s.Split("|"c)
            If parts.Length < 5 Then
                text = s
                Return
            End If
            x = Num(parts(0))
            y = Num(parts(1))
            backgroundColor = ColorFrom(parts(2))
            foreColor = ColorFrom(parts(3))
            text = String.Join("|", parts, 4, parts.Length - 4)
        End Sub

        Public Overrides Function ToString() As String
            Return text
        End Function
    End Class

    Private m_Width As Integer = 640
    Private m_Height As Integer = 480
    Private m_Scale As New MapDataStructs.ScaleInfo With {.PixelCount = 100, .MilesPerPixelCount = 5}
    Private m_Unit As String = "miles"
    Private m_MoveTypes() As String = {"Foot", "Wheeled", "Tracked"}
    Private m_CellSize As Integer = 640
    Private m_Terrain() As MapDataStructs.TerrainInfo = {New MapDataStructs.TerrainInfo With {
        .Name = "Clear", .Description = "Open ground", .Color = Color.FromArgb(200, 216, 144),
        .Defense = 1, .LOSCost = 1, .MoveAllowed = {True, True, True}}}
    Private m_Cells(0, 0) As Byte
    Private m_Roads As New Roads
    Private m_Labels As New List(Of MapLabel)
    Private m_Bridges As New List(Of Bridge)
    <NonSerialized()> Private m_TemporaryLabels As New List(Of MapLabel)
    <NonSerialized()> Private m_Rendered As Bitmap

    Public ReadOnly Property Width() As Integer
        Get
            Return m_Width
        End Get
    End Property

    Public ReadOnly Property Height() As Integer
        Get
            Return m_Height
        End Get
    End Property

    ''' <summary>PixelCount pixels stand for MilesPerPixelCount map units.</summary>
    Public ReadOnly Property MapScale() As MapDataStructs.ScaleInfo
        Get
            Return m_Scale
        End Get
    End Property

    Public ReadOnly Property PixelsPerOneMile() As Single
        Get
            If m_Scale.MilesPerPixelCount = 0 Then Return 1
            Return CSng(m_Scale.PixelCount / m_Scale.MilesPerPixelCount)
        End Get
    End Property

    ''' <summary>The plural map unit, e.g. "miles".</summary>
    Public ReadOnly Property unitName() As String
        Get
            Return m_Unit
        End Get
    End Property

    ''' <summary>Movement class names; the index is the MovementClassID.</summary>
    Public ReadOnly Property MoveTypeLookup() As String()
        Get
            Return m_MoveTypes
        End Get
    End Property

    Public Property Roads() As Roads
        Get
            Return m_Roads
        End Get
        Set(ByVal Value As Roads)
            m_Roads = Value
        End Set
    End Property

    Public ReadOnly Property Labels() As List(Of MapLabel)
        Get
            Return m_Labels
        End Get
    End Property

    ''' <summary>Labels added at run time; never saved with the map.</summary>
    Public ReadOnly Property TemporaryLabels() As List(Of MapLabel)
        Get
            If m_TemporaryLabels Is Nothing Then m_TemporaryLabels = New List(Of MapLabel)
            Return m_TemporaryLabels
        End Get
    End Property

    Public ReadOnly Property Bridges() As List(Of Bridge)
        Get
            Return m_Bridges
        End Get
    End Property

    ''' <summary>
    ''' Reads a .fmp file into a new map; Me is left alone. A missing file throws
    ''' FileNotFoundException or DirectoryNotFoundException, a malformed one InvalidDataException.
    ''' </summary>
    Public Function OpenMap(ByVal filePath As String, Optional ByVal flag As Boolean = True) As FlexMapData
        Dim lines() As String = File.ReadAllLines(filePath)
        Dim map As New FlexMapData
        Dim codes As New Dictionary(Of Char, Byte)
        Dim terrain As New List(Of MapDataStructs.TerrainInfo)
        Dim rows As New List(Of String)
        Dim inGrid As Boolean = False, gridDone As Boolean = False
        map.m_CellSize = 0
        For n As Integer = 0 To lines.Length - 1
            Dim raw As String = lines(n)
            Try
                If inGrid Then
                    If raw.Trim() = "endgrid" Then
                        inGrid = False
                        gridDone = True
                    Else
                        rows.Add(raw.Trim())
                    End If
                    Continue For
                End If
                Dim line As String = raw
                If line.Contains("#") AndAlso Not line.StartsWith("label") AndAlso Not line.StartsWith("terrain") Then line = line.Substring(0, line.IndexOf("#"c))
                line = line.Trim()
                If n = 0 Then
                    If line <> "FMP 1" Then Throw New InvalidDataException("not an FMP 1 map")
                    Continue For
                End If
                If line = "" OrElse line.StartsWith("#") Then Continue For
                Dim word As String = line.Split(" "c)(0)
                Dim rest As String = line.Substring(word.Length).Trim()
                Dim f() As String = rest.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Select Case word
                    Case "size"
                        map.m_Width = Whole(f, 0, 1, 32767, 2)
                        map.m_Height = Whole(f, 1, 1, 32767, 2)
                    Case "scale"
                        map.m_Scale = New MapDataStructs.ScaleInfo With {.PixelCount = Whole(f, 0, 1, 32767, 2), .MilesPerPixelCount = Whole(f, 1, 1, 32767, 2)}
                    Case "unit"
                        If rest = "" Then Throw New InvalidDataException("unit name missing")
                        map.m_Unit = rest
                    Case "movetypes"
                        map.m_MoveTypes = rest.Split("|"c)
                    Case "cell"
                        map.m_CellSize = Whole(f, 0, 1, 32767, 1)
                    Case "terrain"
                        Dim p() As String = rest.Substring(1).Trim().Split("|"c)
                        If rest.Length < 3 OrElse rest(1) <> " "c OrElse p.Length <> 6 Then Throw New InvalidDataException("terrain needs a code and 6 fields")
                        If p(5).Length <> map.m_MoveTypes.Length OrElse p(5).Trim("01".ToCharArray()) <> "" Then Throw New InvalidDataException("one 0/1 per move type expected")
                        Dim t As New MapDataStructs.TerrainInfo With {.Name = p(0), .Description = p(1), .Color = ColorFrom(p(2)),
                            .Defense = Num(p(3)), .LOSCost = Num(p(4)), .MoveAllowed = p(5).Select(Function(c) c = "1"c).ToArray()}
                        If t.LOSCost <= 0 Then Throw New InvalidDataException("LOS cost must be above 0")
                        codes.Add(rest(0), CByte(terrain.Count))
                        terrain.Add(t)
                    Case "grid"
                        inGrid = True
                    Case "road"
                        Dim r As New Road
                        r.RoadType = CType([Enum].Parse(GetType(RoadType), f(0)), RoadType)
                        r.StartPoint = New Point(Whole(f, 1, 0, 32767, 5), Whole(f, 2, 0, 32767, 5))
                        r.EndPoint = New Point(Whole(f, 3, 0, 32767, 5), Whole(f, 4, 0, 32767, 5))
                        map.m_Roads.Add(r)
                    Case "bridge"
                        If f.Length <> 3 Then Throw New InvalidDataException("bridge needs a type, x and y")
                        map.m_Bridges.Add(New Bridge With {.Type = CType([Enum].Parse(GetType(BridgeType), f(0)), BridgeType), .x = Num(f(1)), .y = Num(f(2))})
                    Case "label"
                        If f.Length < 5 Then Throw New InvalidDataException("label needs x, y, two colours and text")
                        Dim ml As New MapLabel
                        ml.FromString(String.Join("|", f, 0, 4) & "|" & String.Join(" ", f, 4, f.Length - 4))
                        map.m_Labels.Add(ml)
                    Case Else
                        Throw New InvalidDataException("unknown record '" & word & "'")
                End Select
            Catch ex As InvalidDataException
                Throw New InvalidDataException(filePath & " line " & (n + 1) & ": " & ex.Message)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is IndexOutOfRangeException
                Throw New InvalidDataException(filePath & " line " & (n + 1) & ": " & ex.Message, ex)
            End Try
        Next
        If map.m_CellSize = 0 OrElse terrain.Count = 0 OrElse Not gridDone Then Throw New InvalidDataException(filePath & ": cell, terrain and grid are required")
        Dim cols As Integer = CInt(Math.Ceiling(map.m_Width / map.m_CellSize)), nrows As Integer = CInt(Math.Ceiling(map.m_Height / map.m_CellSize))
        If rows.Count <> nrows Then Throw New InvalidDataException(filePath & ": grid needs " & nrows & " rows")
        ReDim map.m_Cells(nrows - 1, cols - 1)
        For y As Integer = 0 To nrows - 1
            If rows(y).Length <> cols Then Throw New InvalidDataException(filePath & ": grid row " & (y + 1) & " needs " & cols & " cells")
            For x As Integer = 0 To cols - 1
                If Not codes.ContainsKey(rows(y)(x)) Then Throw New InvalidDataException(filePath & ": unknown terrain code '" & rows(y)(x) & "'")
                map.m_Cells(y, x) = codes(rows(y)(x))
            Next
        Next
        map.m_Terrain = terrain.ToArray()
        Return map
    End Function

    ''' <summary>
    ''' Paints the terrain over the whole map into g; showPaths outlines the terrain areas. The
    ''' terrain bitmap is kept and reused unless rebuild is set. Zoom at or below 0 means 1.
    ''' </summary>
    Public Sub Render(ByVal g As Graphics, ByVal area As RectangleF, ByVal showPaths As Boolean, ByVal p4 As Boolean,
                      ByVal zoomX As Single, ByVal zoomY As Single, ByVal offsetX As Single, ByVal offsetY As Single,
                      ByVal p9 As Boolean, ByVal rebuild As Boolean, ByVal p11 As Boolean)
        If rebuild OrElse m_Rendered Is Nothing Then
            m_Rendered = New Bitmap(m_Width, m_Height)
            Using bg As Graphics = Graphics.FromImage(m_Rendered)
                For y As Integer = 0 To m_Cells.GetUpperBound(0)
                    For x As Integer = 0 To m_Cells.GetUpperBound(1)
                        Using b As New SolidBrush(m_Terrain(m_Cells(y, x)).Color)
                            bg.FillRectangle(b, x * m_CellSize, y * m_CellSize, m_CellSize, m_CellSize)
                        End Using
                        If showPaths Then
                            If x > 0 AndAlso m_Cells(y, x - 1) <> m_Cells(y, x) Then bg.DrawLine(Pens.Black, x * m_CellSize, y * m_CellSize, x * m_CellSize, (y + 1) * m_CellSize)
                            If y > 0 AndAlso m_Cells(y - 1, x) <> m_Cells(y, x) Then bg.DrawLine(Pens.Black, x * m_CellSize, y * m_CellSize, (x + 1) * m_CellSize, y * m_CellSize)
                        End If
                    Next
                Next
            End Using
        End If
        Dim state = g.Save()
        g.TranslateTransform(offsetX, offsetY)
        g.ScaleTransform(If(zoomX <= 0, 1, zoomX), If(zoomY <= 0, 1, zoomY))
        g.DrawImage(m_Rendered, 0, 0, m_Width, m_Height)
        g.Restore(state)
    End Sub

    ''' <summary>The terrain name at a map pixel, or "Off map".</summary>
    Public Function TerrainNameAtCoord(ByVal pt As Point) As String
        Dim t = TerrainAt(pt)
        If t Is Nothing Then Return "Off map"
        Return t.Name
    End Function

    Public Sub TerrainInfoAtCoord(ByVal pt As Point, ByRef terrainName As String, ByRef description As String)
        Dim t = TerrainAt(pt)
        If t Is Nothing Then
            terrainName = "Off map"
            description = "Outside the map."
        Else
            terrainName = t.Name
            description = t.Description
        End If
    End Sub

    ''' <summary>The defensive value of the terrain, 1 off the map.</summary>
    Public Function DefenseAtCoord(ByVal pt As Point) As Single
        Dim t = TerrainAt(pt)
        If t Is Nothing Then Return 1
        Return t.Defense
    End Function

    ''' <summary>The cost of sight through the terrain: always above 0, 1 off the map.</summary>
    Public Function LOSCost(ByVal pt As Point) As Single
        Dim t = TerrainAt(pt)
        If t Is Nothing Then Return 1
        Return t.LOSCost
    End Function

    ''' <summary>Whether movement class movementClassID may enter the terrain; False off the map.</summary>
    Public Function MovementAllowed(ByVal pt As Point, ByVal movementClassID As Integer) As Boolean
        Dim t = TerrainAt(pt)
        If t Is Nothing OrElse movementClassID < 0 OrElse movementClassID >= t.MoveAllowed.Length Then Return False
        Return t.MoveAllowed(movementClassID)
    End Function

    Private Function TerrainAt(ByVal pt As Point) As MapDataStructs.TerrainInfo
        If pt.X < 0 OrElse pt.Y < 0 OrElse pt.X >= m_Width OrElse pt.Y >= m_Height Then Return Nothing
        Dim cy As Integer = pt.Y \ m_CellSize, cx As Integer = pt.X \ m_CellSize
        If cy > m_Cells.GetUpperBound(0) OrElse cx > m_Cells.GetUpperBound(1) Then Return m_Terrain(0)
        Return m_Terrain(m_Cells(cy, cx))
    End Function

    Private Shared Function Whole(ByVal f() As String, ByVal i As Integer, ByVal min As Integer, ByVal max As Integer, ByVal count As Integer) As Integer
        If f.Length <> count Then Throw New InvalidDataException(count & " numbers expected")
        Dim v As Integer = Integer.Parse(f(i), CultureInfo.InvariantCulture)
        If v < min OrElse v > max Then Throw New InvalidDataException(v & " is out of range " & min & ".." & max)
        Return v
    End Function

    Private Shared Function Num(ByVal s As String) As Single
        Return Single.Parse(s, CultureInfo.InvariantCulture)
    End Function

    Private Shared Function ColorFrom(ByVal s As String) As Color
        If Not s.StartsWith("#") OrElse (s.Length <> 7 AndAlso s.Length <> 9) Then Throw New InvalidDataException("colour '" & s & "' is not #RRGGBB or #AARRGGBB")
        Dim v As Integer = Integer.Parse(s.Substring(1), NumberStyles.HexNumber)
        If s.Length = 7 Then v = v Or &HFF000000
        Return Color.FromArgb(v)
    End Function
End Class

<Serializable()> Public Class Road
    Public Property RoadType As FlexMapData.RoadType
    Public Property StartPoint As Point
    Public Property EndPoint As Point
End Class

<Serializable()> Public Class Roads
    Inherits List(Of Road)
End Class

Public NotInheritable Class MapDataStructs

    <Serializable()> Public Structure ScaleInfo
        Public PixelCount As Integer
        Public MilesPerPixelCount As Integer
    End Structure

    <Serializable()> Public Class TerrainInfo
        Public Name As String
        Public Description As String
        Public Color As Color
        Public Defense As Single
        Public LOSCost As Single
        Public MoveAllowed() As Boolean
    End Class
End Class
