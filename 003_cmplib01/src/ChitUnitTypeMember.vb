' Chit member backed by a UnitType, with an optional point-value override and a collection of
' groupable elements. It always reports Unit as its UnitType, which is how BattlegroupChit decides
' to read speed, range, transport and point values through ptrUnitType.
Option Strict On
Option Explicit On 

<Serializable()> Public Class ChitUnitTypeMember
    Inherits ChitMember

    Private _ptrunitType As UnitType
    Private _elements As New GroupableElements
    Private _overridePointValue As Single
    Public Property OverridePointValue() As Single
        Get
            Return Me._overridePointValue
        End Get
        Set(ByVal Value As Single)
            Me._overridePointValue = Value
        End Set
    End Property

    Public Property elements() As GroupableElements
        Get
            Return Me._elements
        End Get
        Set(ByVal Value As GroupableElements)
            Me._elements = Value
        End Set

    End Property

    ''' <summary>
    ''' Setting a unit type also copies its Name onto the chit; assigning Nothing leaves the old
    ''' name in place.
    ''' </summary>
    Public Property ptrUnitType() As UnitType
        Get
            Return Me._ptrunitType
        End Get
        Set(ByVal Value As UnitType)
            Me._ptrunitType = Value
            If Not Value Is Nothing Then
                Me.Name = Me._ptrunitType.Name
            End If
        End Set
    End Property

    Public Overrides ReadOnly Property UnitType() As GroundChitClass_cgd
        Get
            Return cmplib01.GroundChitClass_cgd.Unit
        End Get

    End Property
End Class
