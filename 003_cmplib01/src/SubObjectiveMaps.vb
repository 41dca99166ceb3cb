' Describes a sub-map and keeps a keyed set of them. SubObjectiveMap holds a location, a file
' name, a size and a scale string, and takes its ID from a counter shared by every instance.
' SubObjectiveMaps stores these maps in a Hashtable under caller-chosen string keys, and HT
' exposes that same table directly.
Imports System.Drawing

<Serializable()> Public Class SubObjectiveMap
	Public Sub New()
		' Each construction bumps the shared Short counter and copies it, so the first map built
		' in a process gets ID 1 and the next gets 2. Deserialization does not run this
		' constructor, so loaded maps keep their saved IDs.
		m_SubMapID += 1
		m_ID = m_SubMapID
	End Sub

	Private Shared m_SubMapID As Short
	Public m_ID As Short
	Private m_Location As Point
	Private m_Filename As String
	Private m_Width As Short
	Private m_Height As Short
	Private m_Scale As String

	Public ReadOnly Property SubMapID() As Short
		Get
			Return m_ID
		End Get
	End Property

	Public Property Location() As Point
		Get
			Return m_Location
		End Get
		Set(ByVal Value As Point)
			m_Location = Value
		End Set
	End Property

	Public Property FileName() As String
		Get
			Return m_Filename
		End Get
		Set(ByVal Value As String)
			m_Filename = Value
		End Set
	End Property

	Public Property Width() As Short
		Get
			Return m_Width
		End Get
		Set(ByVal Value As Short)
			m_Width = Value
		End Set
	End Property

	Public Property Height() As Short
		Get
			Return m_Height
		End Get
		Set(ByVal Value As Short)
			m_Height = Value
		End Set
	End Property

	Public Property Scale() As String
		Get
			Return m_Scale
		End Get
		Set(ByVal Value As String)
			m_Scale = Value
		End Set
	End Property
End Class

<Serializable()> Public Class SubObjectiveMaps

	Private mCol As New Hashtable

	Function Item(ByVal sKey As String) As SubObjectiveMap
		' A lookup that throws, such as on a Nothing key, yields Nothing. A missing key also gives
		' Nothing, because that is what the Hashtable indexer returns.
		Try
			Item = mCol(sKey)
		Catch
			Item = Nothing
		End Try
	End Function

	Sub Add(ByVal Item As SubObjectiveMap, ByVal sKey As String)
		' Hashtable.Add throws if the key is Nothing or already present, so one key never maps to
		' two SubObjectiveMaps.
		mCol.Add(sKey, Item)
	End Sub

	Public ReadOnly Property HT() As Hashtable
		Get
			Return mCol
		End Get
	End Property
End Class
