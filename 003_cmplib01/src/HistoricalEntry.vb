' Compact serializable history record for a unit. Status and detection level are held as bytes and
' the location as two 16-bit coordinates, converted to and from their enum and Point types in the
' accessors. HistoricalEntries wraps a string-keyed Hashtable of such records.
Imports System.Drawing

<Serializable()> Public Class HistoricalEntry
    ''' <summary>
    ''' CType to Byte throws OverflowException for an enum value outside 0 to 255.
    ''' </summary>
    Private _detectionStatus As Byte
    Private _unitStatus As Byte
    Private _x As Int16
    Private _y As Int16

    Public Property unitStatus() As GroundUnitStatus_cgd
        Get
            Return CType(Me._unitStatus, cmplib01.GroundUnitStatus_cgd)
        End Get
        Set(ByVal Value As GroundUnitStatus_cgd)
            Me._unitStatus = CType(Value, Byte)
        End Set
    End Property

    Public Property detectionStatus() As ChitDetectionLevel_cdl
        Get
            Return CType(Me._detectionStatus, ChitDetectionLevel_cdl)

        End Get
        Set(ByVal Value As ChitDetectionLevel_cdl)
            Me._detectionStatus = CType(Value, Byte)
        End Set
    End Property

    Public Property location() As Point
        Get
            ' Each read builds a new Point, so changing the returned value does not change the
            ' entry.
            Dim newpoint As New Point(CType(Me._x, Integer), CType(Me._y, Integer))
            Return newpoint
        End Get
        Set(ByVal Value As Point)
            ' CShort throws OverflowException for a coordinate outside -32768 to 32767; if only Y
            ' fails, the new X has already been stored.
            Me._x = CShort(Value.X)
            Me._y = CShort(Value.Y)
        End Set
    End Property
End Class

<Serializable()> Public Class HistoricalEntries
    Private _mybase As Hashtable


    Public Sub New()
        Me._mybase = New Hashtable
    End Sub

    ''' <summary>
    ''' Get returns Nothing for a missing key, Set adds or replaces, and add throws
    ''' ArgumentException on a duplicate key.
    ''' </summary>
    Default Public Property item(ByVal key As String) As HistoricalEntry
        Get
            Return CType(Me._mybase.Item(key), cmplib01.HistoricalEntry)
        End Get
        Set(ByVal Value As HistoricalEntry)
            Me._mybase.Item(key) = Value
        End Set
    End Property

    Public Sub add(ByVal key As String, ByRef value As HistoricalEntry)
        Me._mybase.Add(key, value)
    End Sub

    Public Sub remove(ByVal key As String)
        Me._mybase.Remove(key)
    End Sub
End Class
