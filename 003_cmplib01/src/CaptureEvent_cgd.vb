''' <summary>
''' Serializable capture outcomes: ChangeOwnership is 0, Hold is 1 and Destroyed is 2.
''' </summary>
<Serializable()> _
Public Enum CaptureEvent_cgd
    ChangeOwnership
    Hold
    Destroyed
End Enum
