' Contract for a waypoint line: size, colour, point list, and drawing onto Graphics.
Option Strict On
Option Explicit On
Public Interface IWaypointLine
  Property WaypointSize() As Single
  Property WaypointColor() As Color
  Property pnts() As ArrayList
  Sub SetWaypointColor()
  Sub Draw(ByVal g As Graphics)
End Interface
