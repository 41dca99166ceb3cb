Imports System.Windows.Forms

Public Interface ICampaignerExtensionObject

    ' this interface is only to standardize items that can be added to the CampaignerGamedata
    ' that do not need to follow other specific structures, but will have a display
    ' in the Treeview which displays objects in the extended objects collectin 
    ' of CampaignerGameData - game.extendedobjects

    Property Name() As String
    ''' <summary>
    ''' TreeDisplay is a Windows Forms TreeNode, so implementers depend on System.Windows.Forms.
    ''' </summary>
    Property TreeDisplay() As TreeNode
    Property Description() As String
    Property CDisplay() As Boolean


End Interface
