' Enumerations for chit display levels and chit selection outcomes; ModeratorSelected stands apart
' at 12.
Option Strict On
Option Explicit On

Public Enum DisplayType_dt
    NotShown = 0
    Reduced = 1
    Normal = 2
End Enum

Public Enum ChitSelectionResult
    NoSelection = 0
    ChitSelected = 1
    EnemySelected = 2
    ChitUnselected = 3
    ModeratorSelected = 12
End Enum
