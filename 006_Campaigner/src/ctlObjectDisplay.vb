' A user control that fills a list view with the objectives, unit types, token types, rules,
' resources and orders held in a CampaignerGameData, one group per filter checkbox. The caller
' must set campaignerGameData before ListItems runs; every checkbox change calls ListItems again,
' which clears the view and rebuilds it from the checked groups. Each list entry is a
' CampaignerListViewItem that carries the game object and its object type. Selecting an entry
' raises ItemSelected and shows the object in the property grid, and double-clicking raises
' ItemDoubleClicked with the same pair.
Option Strict On
Option Explicit On

Imports cmplib01.modDeclares

Public Class ctlObjectDisplay
       Inherits System.Windows.Forms.UserControl

#Region "Declarations"
       ''' <summary>
       ''' Module name handed to modUnexpectedExceptionHandler so that reports point to this
       ''' control; ListRules passes the same text as a literal instead.
       ''' </summary>
       Private c_Module As String = "ctlObjectDisplay"

       ''' <summary>
       ''' Starts at 63, the sum of all six SHOW flags (1+2+4+8+16+32); the checkbox handlers add or
       ''' subtract a single flag, while ListItems reads the checkboxes themselves.
       ''' </summary>
       Private filterParam As Short = 63
       Private iconId As Integer

       ''' <summary>
       ''' Each flag is a distinct power of two, so a sum of flags holds each group in its own bit.
       ''' </summary>
       Private Const SHOWOBJECTIVES As Short = 1
       Private Const SHOWUNITS As Short = 2
       Private Const SHOWTOKENS As Short = 4
       Private Const SHOWRULES As Short = 8
       Private Const SHOWRESOURCES As Short = 16
       Private Const SHOWORDERS As Short = 32
       Private Const RULESICON As Short = 0
       Private Const RESOURCESICON As Short = 1
       Private Const ORDERSICON As Short = 2
       '****************************************************************
       'EVENTS DEFINED BY THIS CONTROL
       '****************************************************************
       Private mvarCGD As cmplib01.CampaignerGameData

       ''' <summary>
       ''' Both events pass the object and its type ByRef, so a handler can assign to these
       ''' arguments.
       ''' </summary>
       Public Delegate Sub ItemSelectedEventHandler(ByRef obj As Object, ByRef objectType As cmplib01.CampaignerObjectType_cot)
       ''' <summary>
       ''' Raised from the list's SelectedIndexChanged with the first selected item; it is not
       ''' raised when the selection becomes empty.
       ''' </summary>
       Public Event ItemSelected As ItemSelectedEventHandler

       Public Delegate Sub ItemDoubleClickedEventHandler(ByRef obj As Object, ByRef objectType As cmplib01.CampaignerObjectType_cot)
       ''' <summary>
       ''' Raised on double-click with the first selected item, and only when at least one item is
       ''' selected.
       ''' </summary>
       Public Event ItemDoubleClicked As ItemDoubleClickedEventHandler
#End Region

#Region "Class procedures"
       Public Sub New()
           MyBase.New()

           'Cet appel est requis par le concepteur Windows Form.
           InitializeComponent()
       End Sub

#End Region
#Region "Class Procedures"
       '************************************************************************
       'ListItems - Purpose is two-fold: (1) sets the filter control array to
       '    indicate what object types will be listed, then (2) calls the
       '    appropriate list routine(s)
       'Ver 4.1.00
       'Last Revision: 2/13/99
       '************************************************************************
       Public Sub ListItems()
           ' Group order is fixed (objectives, units, tokens, rules, resources, orders), so the
           ' view always shows the groups in that sequence. The empty Catch discards any exception
           ' that reaches it, and the groups after the failing one are then skipped.
           Try
               ' ListView.Clear removes the existing items (and columns), so a filter toggle
               ' rebuilds the view instead of appending duplicate entries.
               lstObjects.Clear()

               'OBJECTIVES
               If chkFilterObjectives.Checked Then
                   ListObjectives()
               End If

               'UNITS
               If chkFilterUnits.Checked Then
                   ListUnits()
               End If

               'TOKENS
               If chkFilterTokens.Checked Then
                   ListTokens()
               End If

               'RULES
               If chkFilterRules.Checked Then
                   ListRules()
               End If

               'RESOURCES
               If chkFilterResources.Checked Then
                   ListResources()
               End If

               'ORDERS
               If chkFilterOrders.Checked Then
                   ListOrders()
               End If
           Catch ex As Exception

           End Try

       End Sub

       'DESCRIPTION:?
       'Ver 4.1.00
       'Last Revision: 01/26/99
       Private Sub ListObjectives()
           'populate the listview with all objectives

           Dim objective As cmplib01.ObjectiveType
           Dim itmX As CampaignerListViewItem

           ' Without game data there is nothing to list, so the group is left empty and the method
           ' returns without raising an error.
           If mvarCGD Is Nothing Then
               Exit Sub
           End If

           Try
               'loop through the objectives list
               For Each objective In mvarCGD.ObjectiveTypes
                   'add the object's name to the list
                   itmX = New CampaignerListViewItem()
                   ' The item shows the objective's Name, while obj keeps the object itself for
                   ' the selection events and the property grid.
                   itmX.Text = objective.Name
                   itmX.obj = objective
                   itmX.CampaignerObjectType = cmplib01.CampaignerObjectType_cot.objective
                   ' Image indexes 0 to 5 match the order of the filter icons set on the
                   ' checkboxes in the Load handler: objectives 0, units 1, tokens 2, rules 3,
                   ' resources 4, orders 5.
                   itmX.ImageIndex = 0 'world
                   lstObjects.Items.Add(itmX)
               Next
           Catch ex As Exception
               modUnexpectedExceptionHandler.HandleException(c_Module, ex)

           End Try


       End Sub

       'DESCRIPTION:?
       'Ver 4.1.00
       'Last Revision: 01/26/99
       Private Sub ListUnits()
           'populate the listview with all unit types

           Dim unit As cmplib01.UnitType
           Dim itmX As CampaignerListViewItem

           If mvarCGD Is Nothing Then
               Exit Sub
           End If

           Try
               'loop through the unit type list
               For Each unit In mvarCGD.UnitTypes
                   'add the object's name to the list
                   itmX = New CampaignerListViewItem()
                   ' Unit types are labelled by TypeName rather than Name.
                   itmX.Text = unit.TypeName
                   itmX.obj = unit
                   itmX.CampaignerObjectType = cmplib01.CampaignerObjectType_cot.unit
                   itmX.ImageIndex = 1 'unit icon
                   lstObjects.Items.Add(itmX)
               Next
           Catch ex As Exception
               modUnexpectedExceptionHandler.HandleException(c_Module, ex)

           End Try

       End Sub

       'DESCRIPTION:?
       'Ver 4.1.00
       'Last Revision: 01/26/99
       Private Sub ListTokens()
           'populate the listview with all token types

           Dim token As cmplib01.TokenType
           Dim itmX As CampaignerListViewItem

           If mvarCGD Is Nothing Then
               Exit Sub
           End If

           Try
               'loop through the token type list
               For Each token In mvarCGD.TokenTypes.Values
                   'add the object's name to the list
                   itmX = New CampaignerListViewItem()
                   itmX.Text = token.TypeName
                   itmX.obj = token
                   itmX.CampaignerObjectType = cmplib01.CampaignerObjectType_cot.token
                   ' Index 2 is also the tokens toggle image.
                   itmX.ImageIndex = 2
                   lstObjects.Items.Add(itmX)
               Next
           Catch ex As Exception
               modUnexpectedExceptionHandler.HandleException(c_Module, ex)

           End Try

       End Sub

       'DESCRIPTION:?
       'Ver 4.1.00
       'Last Revision: 01/26/99
       Private Sub ListRules()
           'populate the listview with all rules

           Dim Rule As cmplib01.RuleType
           Dim itmX As CampaignerListViewItem
           Dim sKey As String
           Dim Obj As System.Collections.DictionaryEntry

           If mvarCGD Is Nothing Then
               Exit Sub
           End If


           Try
               'loop through the rule type list
               For Each Obj In mvarCGD.RuleTypes_g.HT
                   ' The key of each entry is turned into a string and looked up again through
                   ' Item, so the listed object is whatever Item returns for that key. The list
                   ' order follows the enumeration order of HT.
                   sKey = Obj.Key.ToString()
                   Rule = mvarCGD.RuleTypes_g.Item(sKey)
                   'add the object's name to the list
                   itmX = New CampaignerListViewItem()
                   itmX.Text = Rule.RuleName
                   itmX.obj = Rule
                   itmX.CampaignerObjectType = cmplib01.CampaignerObjectType_cot.rule
                   itmX.ImageIndex = 3
                   lstObjects.Items.Add(itmX)
               Next
           Catch ex As Exception
               modUnexpectedExceptionHandler.HandleException("ctlObjectDisplay", ex)

           End Try
       End Sub

       'DESCRIPTION: List all resources in groundScale to the listbox
       'Ver 4.1.00
       'Last Revision: 2/13/99
       Private Sub ListResources()
           'populate the listview with all resources

           Dim Resource As cmplib01.ResourceType
           Dim itmX As CampaignerListViewItem
           Dim sKey As String
           Dim Obj As System.Collections.DictionaryEntry


           ' This routine has no Nothing check on mvarCGD and no Try of its own, so a missing game
           ' data object or a failed lookup raises an exception that ends in the empty Catch of
           ' ListItems; orders are then not listed either.
           For Each Obj In mvarCGD.ResourceTypes_g.HT
               sKey = Obj.Key.ToString()
               Resource = mvarCGD.ResourceTypes_g.Item(sKey)
               'add the object's name to the list
               itmX = New CampaignerListViewItem()
               itmX.Text = Resource.ResourceName
               itmX.obj = Resource
               itmX.CampaignerObjectType = cmplib01.CampaignerObjectType_cot.resource
               itmX.ImageIndex = 4
               lstObjects.Items.Add(itmX)
           Next
       End Sub

       ''' <summary>
       ''' Lists the orders from Orders_g in the same key-then-Item manner as rules and resources,
       ''' with image index 5. Like ListResources, it has no Nothing check on mvarCGD and no Try of
       ''' its own.
       ''' </summary>
       Private Sub ListOrders()
           'populate the listview with all orders

           Dim order As cmplib01.OrderType
           Dim itmX As CampaignerListViewItem
           Dim sKey As String
           Dim Obj As System.Collections.DictionaryEntry

           For Each Obj In mvarCGD.Orders_g.HT
               sKey = Obj.Key.ToString()
               order = mvarCGD.Orders_g.Item(sKey)
               'add the object's name to the list
               itmX = New CampaignerListViewItem()
               itmX.Text = order.OrderName
               itmX.obj = order
               itmX.CampaignerObjectType = cmplib01.CampaignerObjectType_cot.order
               itmX.ImageIndex = 5
               lstObjects.Items.Add(itmX)
           Next
       End Sub


       ''' <summary>
       ''' Shows or hides the property grid that displays the selected object; reading the property
       ''' returns the grid's current Visible value.
       ''' </summary>
       Public Property ShowLowerGrid() As Boolean
           Get
               ShowLowerGrid = pgdItem.Visible
           End Get
           Set(ByVal Value As Boolean)
               pgdItem.Visible = Value
           End Set
       End Property

       ''' <summary>
       ''' Only the reference is stored and nothing is listed here, so the caller must call
       ''' ListItems afterwards to fill the view from the new data.
       ''' </summary>
       Public WriteOnly Property campaignerGameData() As cmplib01.CampaignerGameData
           Set(ByVal Value As cmplib01.CampaignerGameData)
               'sets reference to a member level variable, which is used it the
               'Add resource or other modules to get at the localRuleFactory
               'collection
               mvarCGD = Value
           End Set
       End Property

       ''' <summary>
       ''' Never returns Nothing: when nothing is selected, or reading the selection fails, callers
       ''' get a new empty CampaignerListViewItem and must check its obj themselves.
       ''' </summary>
       Public ReadOnly Property DisplayedObject() As CampaignerListViewItem
           Get
               Try

                   If lstObjects.SelectedItems.Count = 0 Then
                       Return New CampaignerListViewItem()
                   End If
                   ' Only the first selected item is returned, even when several items are
                   ' selected.
                   Return CType(lstObjects.SelectedItems(0), CampaignerListViewItem)
               Catch ex As Exception
                   Return New CampaignerListViewItem()
               End Try
           End Get
       End Property


#End Region

       ''' <summary>
       ''' Gives each filter checkbox its image from imlFilterIcons by position 0 to 5; the list
       ''' routines use the same positions as image indexes for their entries.
       ''' </summary>
       Private Sub ctlObjectDisplay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
           chkFilterObjectives.Image = imlFilterIcons.Images.Item(0)
           chkFilterUnits.Image = imlFilterIcons.Images.Item(1)
           chkFilterTokens.Image = imlFilterIcons.Images.Item(2)
           chkFilterRules.Image = imlFilterIcons.Images.Item(3)
           chkFilterResources.Image = imlFilterIcons.Images.Item(4)
           chkFilterOrders.Image = imlFilterIcons.Images.Item(5)
       End Sub

       Private Sub chkFilterObjectives_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilterObjectives.CheckedChanged

           If chkFilterObjectives.Checked Then
               ' Example: with all groups shown filterParam is 63; unchecking objectives gives 63
               ' - 1 = 62, and checking it again restores 63.
               filterParam = CShort(filterParam + SHOWOBJECTIVES)
           Else
               filterParam = CShort(filterParam - SHOWOBJECTIVES)
           End If

           ' The view is rebuilt right away, so the visible groups follow the checkbox state after
           ' every toggle.
           ListItems()
       End Sub

       Private Sub chkFilterUnits_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilterUnits.CheckedChanged
           If chkFilterUnits.Checked Then
               filterParam = CShort(filterParam + SHOWUNITS)
           Else
               filterParam = CShort(filterParam - SHOWUNITS)
           End If

           ListItems()
       End Sub

       Private Sub chkFilterTokens_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilterTokens.CheckedChanged
           If chkFilterTokens.Checked Then
               filterParam = CShort(filterParam + SHOWTOKENS)
           Else
               filterParam = CShort(filterParam - SHOWTOKENS)
           End If

           ListItems()
       End Sub

       Private Sub chkFilterRules_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilterRules.CheckedChanged
           If chkFilterRules.Checked Then
               filterParam = CShort(filterParam + SHOWRULES)
           Else
               filterParam = CShort(filterParam - SHOWRULES)
           End If

           ListItems()
       End Sub

       Private Sub chkFilterResources_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilterResources.CheckedChanged
           If chkFilterResources.Checked Then
               filterParam = CShort(filterParam + SHOWRESOURCES)
           Else
               filterParam = CShort(filterParam - SHOWRESOURCES)
           End If

           ListItems()
       End Sub

       Private Sub chkFilterOrders_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilterOrders.CheckedChanged
           If chkFilterOrders.Checked Then
               filterParam = CShort(filterParam + SHOWORDERS)
           Else
               filterParam = CShort(filterParam - SHOWORDERS)
           End If

           ListItems()
       End Sub


       ''' <summary>
       ''' One of two handlers on the same SelectedIndexChanged event; this one raises ItemSelected,
       ''' and lstObjects_SelectedIndexChanged1 updates the property grid.
       ''' </summary>
       Private Sub lstObjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstObjects.SelectedIndexChanged
           Dim x As CampaignerListViewItem
           Try

               ' SelectedIndexChanged also fires when the selection is cleared, and that case must
               ' not raise the event.
               If lstObjects.SelectedItems.Count = 0 Then
                   Exit Sub
               End If

               x = CType(lstObjects.SelectedItems.Item(0), CampaignerListViewItem)

               ' The object and type stored on the item when the list was built are passed
               ' unchanged to subscribers.
               RaiseEvent ItemSelected(x.obj, x.CampaignerObjectType)

           Catch ex As Exception
               modUnexpectedExceptionHandler.HandleException(c_Module, ex)

           End Try
       End Sub

       Private Sub lstObjects_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstObjects.MouseMove
           If e.Button = System.Windows.Forms.MouseButtons.None Then
               Exit Sub
           End If


       End Sub

       Private Sub lstObjects_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstObjects.DoubleClick
           Dim lvX As CampaignerListViewItem
           Try
               ' Both an absent and an empty selection are checked, so a double-click on empty
               ' space raises nothing.
               If lstObjects.SelectedItems Is Nothing Then
                   Exit Sub
               End If
               If lstObjects.SelectedItems.Count = 0 Then
                   Exit Sub
               End If
               lvX = CType(lstObjects.SelectedItems(0), CampaignerListViewItem)
               RaiseEvent ItemDoubleClicked(lvX.obj, lvX.CampaignerObjectType)
           Catch ex As Exception
               modUnexpectedExceptionHandler.HandleException(c_Module, ex)
           End Try
       End Sub

       ''' <summary>
       ''' Shows the selected game object in the property grid; like the other SelectedIndexChanged
       ''' handler, it ignores an empty selection, and on an empty selection the grid keeps showing
       ''' the last object.
       ''' </summary>
       Private Sub lstObjects_SelectedIndexChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstObjects.SelectedIndexChanged
           Try
               If lstObjects.SelectedItems Is Nothing Then
                   Exit Sub
               End If
               If lstObjects.SelectedItems.Count = 0 Then
                   Exit Sub
               End If
               Dim campaignerListViewItemX As CampaignerListViewItem = CType(lstObjects.SelectedItems(0), CampaignerListViewItem)
               ' The grid edits the game object itself, the same reference stored in the item's
               ' obj.
               pgdItem.SelectedObject = campaignerListViewItemX.obj
           Catch ex As Exception
               modUnexpectedExceptionHandler.HandleException(c_Module, ex)
           End Try


       End Sub
   End Class
