' Extends Faction with its own list of chit detections, and provides a typed list of such factions
' whose indexer casts each stored item back to Faction14.
Option Strict On
Option Explicit On

<Serializable()> Public Class Faction14
   Inherits Faction
   ''' <summary>
   ''' Created with each faction, so Detections is not Nothing until a caller replaces it.
   ''' </summary>
   Private m_Detects As New ChitDetections()

   Private ReadOnly Property HTChitDetection() As Hashtable  'hashtable to store ChitMember,ChitDetectionStatus keys
      Get
         Return Nothing
      End Get
   End Property


   Public Property Detections() As ChitDetections
      Get
         Return m_Detects
      End Get
      Set(ByVal Value As ChitDetections)
         m_Detects = Value
      End Set
   End Property
End Class '/Faction14

<Serializable()> Public Class Factions14
   Inherits CollectionBase

   Default Public Property Item(ByVal index As Integer) As Faction14
      Get
         Return CType(InnerList.Item(index), Faction14)
      End Get
      Set(ByVal Value As Faction14)
         InnerList.Item(index) = Value
      End Set
   End Property
End Class  '/Factions14
