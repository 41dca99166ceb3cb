' A tree-view node that carries any object and a CampaignerItem_cgd value, so a selected node
' yields both the item and its kind.
Imports cmplib01
Namespace Global.cmplib01
Public Class CampaignerItemTreeNode : Inherits System.Windows.Forms.TreeNode
	Private m_Item As Object
	Private m_ItemType As CampaignerItem_cgd

	''' <summary>
	''' Typed as Object, so callers must cast it back to whatever type was stored.
	''' </summary>
	Property Item() As Object
		Get
			Return m_Item
		End Get
		Set(Value As Object)
			m_Item = Value
		End Set
	End Property

	Property ItemType() As CampaignerItem_cgd
		Get
			Return m_ItemType
		End Get
		Set(Value As CampaignerItem_cgd)
			m_ItemType = Value
		End Set
	End Property
End Class : End Namespace
