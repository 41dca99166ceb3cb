''' <summary>
''' Ordered icon size levels, with zero standing for a hidden icon.
''' </summary>
Public Enum IconSize
  NotShown = 0
  Small = 1
  Normal = 2
  Medium = 3
End Enum
