' Serializable record pairing a chit detection level with a map point; both properties store and
' return exactly what they are given, and a new entry holds the enum's zero value and point (0,
' 0).
Imports System.Drawing

<Serializable()> Public Class HistoricalDetectionStatusEntry
    Private _detStat As ChitDetectionLevel_cdl
    Private _location As Point
    Public Property detectionStatus() As ChitDetectionLevel_cdl
        Get
            Return Me._detStat
        End Get
        Set(ByVal Value As ChitDetectionLevel_cdl)
            Me._detStat = Value
        End Set
    End Property
    Public Property location() As Point
        Get
            Return Me._location
        End Get
        Set(ByVal Value As Point)
            Me._location = Value
        End Set
    End Property
End Class
