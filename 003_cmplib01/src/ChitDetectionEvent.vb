' Records where a chit was detected and at what level, and keeps such records in a typed list
' built on CollectionBase; PhaseDetectionEvents is that same list with one extra global phase
' number.
Option Strict On
Option Explicit On
Imports System.Drawing
<Serializable()> Public Class PhaseDetectionEvents
	Inherits ChitDetectionEvents

	Public Sub New()
		MyBase.New()
   End Sub

   Private _globalPhase As Long

   Public Property globalphase As Long
      Get
         Return _globalPhase
      End Get
      Set(value As Long)
         _globalPhase = value
      End Set
   End Property

End Class


<Serializable()> Public Class ChitDetectionEvent

   Public Sub New()

   End Sub

   Private _location As Point
   Public Property Location As Point
      Get
         Return _location
      End Get
      Set(value As Point)
         _location = value
      End Set
   End Property

   Private _detLevel As ChitDetection
   Public Property DetLevel As ChitDetection
      Get
         Return _detLevel
      End Get
      Set(value As ChitDetection)
         _detLevel = value
      End Set
   End Property

End Class

<Serializable()> Public Class ChitDetectionEvents
   Inherits System.Collections.CollectionBase

   Default Public Property item(ByVal index As Integer) As ChitDetectionEvent
      Get
         ' The cast succeeds only for a ChitDetectionEvent or Nothing, so any other object in
         ' InnerList throws here, and an out-of-range index throws from the underlying ArrayList.
         Return CType(InnerList.Item(index), ChitDetectionEvent)
      End Get
      Set(ByVal Value As ChitDetectionEvent)
         InnerList.Item(index) = Value
      End Set
   End Property

   Public Sub add(ByVal value As ChitDetectionEvent)
      InnerList.Add(value)
   End Sub

   ''' <summary>
   ''' Removes the first entry equal to obj, which for this class is the same reference; an item not
   ''' in the list is ignored.
   ''' </summary>
   Public Sub remove(ByVal obj As ChitDetectionEvent)
      InnerList.Remove(obj)
   End Sub

End Class
