Option Strict On
Option Explicit On

''' <summary>
''' Holds x and y components and an optional start point. The vectors returned by Add and Subtract
''' never get a start point.
''' </summary>
Public Class SMVector
  Private m_dx As Single
  Private m_dy As Single
  Private m_StPt As PointF

  Property StartPoint() As PointF
    Get
      Return m_StPt
    End Get
    Set(ByVal Value As PointF)
      m_StPt = Value
    End Set
  End Property
  Function Distance(ByVal dx As Double, ByVal dy As Double) As Double
    Dim c1 As Double

    ' For example, dx 3 and dy 4 give 5.
    c1 = (dx ^ 2 + dy ^ 2) ^ 0.5
    Return c1
  End Function
  ''' <summary>
  ''' Returns the angle in radians from the positive x axis. When dx and dy are both 0, no branch
  ''' matches and the function returns 0.
  ''' </summary>
  Function VectorAngle(ByVal dx As Double, ByVal dy As Double) As Double
    Dim c1 As Double
    Dim VectorDist As Double

    VectorDist = Distance(dx, dy)
    '1: x & y pos
    '2: x neg &  y pos
    '3: x neg & y neg
    '4: x pos & y neg
    '5: 90 degrees (x pos)
    '6: 270 degrees (X pos)
    '7: 0 x pos
    '8: 180 x pos
    If dx > 0 And dy > 0 Then
      c1 = Math.Atan2(dy, dx)
      Return c1
    ElseIf dx < 0 And dy > 0 Then
      c1 = Math.Atan2(dy, dx)
      Return c1
    ElseIf dx < 0 And dy < 0 Then
      c1 = Math.Atan2(dy, dx)
      Return c1
    ElseIf dx > 0 And dy < 0 Then
      c1 = Math.Atan2(dy, dx)
      Return c1
    ElseIf dx = 0 And dy < 0 Then
      'That means the pos [0:N] = 270 -> 3PI/2
      Return ((3 * Math.PI) / 2)
    ElseIf dx = 0 And dy > 0 Then
      'That means [0:S] = 90 ->PI/2
      Return (Math.PI / 2)
    ElseIf dy = 0 And dx > 0 Then
      'That means the line is due East [0]
      Return (0)
    ElseIf dy = 0 And dx < 0 Then
      'That means the line is due West [PI]
      Return (Math.PI)
    End If
  End Function

  ''' <summary>
  ''' For example, going from (0,0) toward (10,0) at distance 5 gives (5,0). When the start equals
  ''' the end, the angle is 0, so the point moves along +x.
  ''' </summary>
  Function GeneratePtOnVector(ByVal StPt As PointF, ByVal EndPt As PointF, ByVal distFromStPt As Single) As PointF
    'This calculates the point that falls on the vector given the distance to the start point. 
    'It can be used in conjunction with other functions in this class
    'to do such things as draw pointers or arrows.
    Dim dx, dy As Double
    Dim po As PointF
    Dim VA As Double
    Dim pDX As Double
    Dim pDY As Double

    dx = EndPt.X - StPt.X
    dy = EndPt.Y - StPt.Y
    VA = VectorAngle(dx, dy)

    'Get the new length(xVal)/x for the new pt by cosine;
    pDX = distFromStPt * Math.Cos(VA)

    'get the new length(yVal)/y for the new pt by sin
    pDY = distFromStPt * Math.Sin(VA)
    po = New PointF(CSng(StPt.X + pDX), CSng(StPt.Y + pDY))
    Return po
  End Function
  Public Property DX() As Single
    Get
      Return m_dx
    End Get
    Set(ByVal Value As Single)
      m_dx = Value
    End Set
  End Property
  Public Property DY() As Single
    Get
      Return m_dy
    End Get
    Set(ByVal Value As Single)
      m_dy = Value
    End Set
  End Property
  Sub New(ByVal dx As Single, ByVal dy As Single)
    m_dx = dx
    m_dy = dy
  End Sub
  Sub New(ByVal dx As Single, ByVal dy As Single, ByVal stPt As PointF)
    m_dx = dx
    m_dy = dy
    Me.StartPoint = stPt
  End Sub
  Sub New()
  End Sub
  ''' <summary>
  ''' The result is vec2 minus vec1. For example, vec1 (1,1) and vec2 (5,2) give (4,1).
  ''' </summary>
  Function Subtract(ByVal vec1 As SMVector, ByVal vec2 As SMVector) As SMVector
    'subtracts vec1 from vec2
    Dim vec3 As SMVector
    vec3 = New SMVector
    vec3.DX = vec2.DX - vec1.DX
    vec3.DY = vec2.DY - vec1.DY
    Return vec3
  End Function
  Function Add(ByVal vec1 As SMVector, ByVal vec2 As SMVector) As SMVector
    'adds vec1 and vec2 by simply adding their respective x and y components;
    Dim vec3 As New SMVector
    vec3.DX = vec1.DX + vec2.DX
    vec3.DY = vec1.DY + vec2.DY
    Return vec3
  End Function
End Class
