''' <summary>
''' Serializable detection levels with explicit, ascending values from Undetected 0 up to Dead 254.
''' </summary>
<Serializable()> _
Public Enum ChitDetectionLevel_cdl
    Undetected = 0
    Detected = 1
    Detected_high = 36
    Spotted = 37
    Spotted_high = 72
    Sighted = 90
    Sighted_high = 126
    Known = 127
    Known_high = 234
    Dead = 254
End Enum
