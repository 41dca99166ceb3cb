' Describes a drawn boundary line: name, description, colour, pen width, dash style and its
' outline points. The outline is kept in two forms: a PathData object for drawing, which is not
' serialized, and a plain PointF array, which is. SetBoundaryPathToPoints copies the path into the
' array and needs to run before saving. SetBoundaryPointsToPath rebuilds the path after loading,
' and BoundaryGraphicsPath always reads the array.
Imports System.Drawing.Drawing2D
<Serializable()> Public Class GenericBoundary
    Implements ICloneable

    Private m_BoundaryName As String
    Private m_BoundaryDescription As String
    ''' <summary>
    ''' New boundaries draw as a black dashed line four units wide until styled otherwise.
    ''' </summary>
    Private m_BoundaryColor As Color = Color.Black
    Private m_BoundaryWidth As Integer = 4
    Private m_BoundaryStyle As DashStyle = DashStyle.Dash

    <NonSerialized()> Private m_BoundaryPath As PathData
    Private boundaryPoints() As PointF
    ''' <summary>
    ''' Selection is view state only; after deserialization it comes back False.
    ''' </summary>
    <NonSerialized()> Private m_IsSelected As Boolean = False

    Public Overrides Function ToString() As String
        ' Returns Nothing when no name has been set.
        Return Me.m_BoundaryName
    End Function

#Region "  Cloning  "

    ''' <summary>
    ''' Deserialization runs no constructor and skips NonSerialized fields. The copy therefore has
    ''' the points array, but BoundaryPath is Nothing and IsSelected is False until
    ''' SetBoundaryPointsToPath runs on it.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone

        Dim newBoundary As New GenericBoundary
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream(1000)
        Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.Clone)
        bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, sc)
        bf.Serialize(ms, Me)
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        newBoundary = bf.Deserialize(ms)
        ms.Close()
        Return newBoundary

    End Function

#End Region

    Friend Sub SetBoundaryPathToPoints()
        ' Throws NullReferenceException if no path has been assigned.
        Me.boundaryPoints = Me.m_BoundaryPath.Points
    End Sub

    Friend Sub SetBoundaryPointsToPath()
        ' Only the points are carried into the new PathData.
        Me.m_BoundaryPath = New PathData
        Me.m_BoundaryPath.Points = Me.boundaryPoints
    End Sub

    Public Property IsSelected() As Boolean
        Get
            Return Me.m_IsSelected
        End Get
        Set(ByVal Value As Boolean)
            Me.m_IsSelected = Value
        End Set
    End Property

    Public Property BoundaryColor() As Color
        Get
            Return m_BoundaryColor
        End Get
        Set(ByVal Value As Color)
            m_BoundaryColor = Value
        End Set
    End Property

    Public Property BoundaryStyle() As DashStyle
        Get
            Return m_BoundaryStyle
        End Get
        Set(ByVal Value As DashStyle)
            m_BoundaryStyle = Value
        End Set
    End Property

    Public Property BoundaryWidth() As Integer
        Get
            Return m_BoundaryWidth
        End Get
        Set(ByVal Value As Integer)
            m_BoundaryWidth = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the path does not touch the point array. BoundaryGraphicsPath and saves see the
    ''' change only after SetBoundaryPathToPoints runs.
    ''' </summary>
    Public Property BoundaryPath() As PathData
        Get
            Return m_BoundaryPath
        End Get
        Set(ByVal Value As PathData)
            m_BoundaryPath = Value
        End Set
    End Property

    ''' <summary>
    ''' Needs at least three points, otherwise returns Nothing. Throws if boundaryPoints was never
    ''' filled. Lines join consecutive points up to the last: four points give segments 0-1, 1-2
    ''' and 2-3. Each call builds a new path.
    ''' </summary>
    Public ReadOnly Property BoundaryGraphicsPath() As Drawing.Drawing2D.GraphicsPath
        Get
            Dim ReturnValue As New GraphicsPath
            ' The upper bound is the count minus one. Two points give 1 and return Nothing, three
            ' points give 2 and pass, and an empty array gives -1.
            If Me.boundaryPoints.GetUpperBound(0) <= 1 Then
                Return Nothing
            End If
            For i As Integer = 1 To Me.boundaryPoints.GetUpperBound(0)
                Dim p1 As PointF = Me.boundaryPoints(i - 1)
                Dim p2 As PointF = Me.boundaryPoints(i)
                ReturnValue.AddLine(p1, p2)
            Next
            Return ReturnValue
        End Get
    End Property

    Public Property BoundaryName() As String
        Get
            Return Me.m_BoundaryName
        End Get
        Set(ByVal Value As String)
            Me.m_BoundaryName = Value
        End Set
    End Property

    Public Property BoundaryDescription() As String
        Get
            Return Me.m_BoundaryDescription
        End Get
        Set(ByVal Value As String)
            Me.m_BoundaryDescription = Value
        End Set
    End Property

End Class
