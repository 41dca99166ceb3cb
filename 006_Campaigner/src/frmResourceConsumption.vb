' Shows a modal summary, for one faction, of how much of each resource its installations generate,
' store and consume. ShowDialog stores the game and faction, then Populate rebuilds one
' ResourceItemEntry per resource type and adds up figures from the faction's installation chits
' and their resource-consuming rules. List then puts the entries into the list view. Each
' ResourceItemEntry owns its own ListViewItem and rewrites a column whenever a total changes, so
' the list always shows the latest numbers.
Imports cmplib01

Public Class frmResourceConsumption
    Private ptrGame As CampaignerGameData
    Private ptrFact As Faction

    ''' <summary>
    ''' Maps each resource name to its ResourceItemEntry. Populate replaces it with a fresh table
    ''' each time, so showing the dialog again starts every total from zero.
    ''' </summary>
    Private resourceItemEntries As New Hashtable
    ''' <summary>
    ''' Shadows the base ShowDialog. The pointers must be set and the totals computed before the
    ''' modal call, because Populate reads both fields and fills the list view the form displays.
    ''' </summary>
    Public Sub ShowDialog(ByRef game As CampaignerGameData, ByRef fact As Faction)
        ptrGame = game
        ptrFact = fact
        Call Populate()
        MyBase.ShowDialog()
    End Sub
    Private Sub CreateResourceEntries()
        ' create a resource item entry for each type of resource in the game. Use the resource's name
        ' as the key for the hashtable
        Dim resType As ResourceType
        Dim rie As ResourceItemEntry
        resourceItemEntries = New Hashtable
        For Each resourceName As String In ptrGame.ResourceTypes_g.HT.Keys
            resType = ptrGame.ResourceTypes_g.Item(resourceName)
            rie = New ResourceItemEntry
            rie.resource = resType
            rie.constUse = 0
            rie.maxUse = 0
            rie.maxStore = 0
            rie.maxGen = 0
            ' Hashtable.Add throws on a repeated name. Populate's handler catches that before List
            ' runs, so the list is not refilled.
            resourceItemEntries.Add(resType.ResourceName, rie)
        Next
    End Sub
    Private Sub Populate()
        ' run through chits in the game; find any installations owned by this player, get their resource warehouses and Resource sources
        ' and rules that have a resource cost.

        Try
            Call CreateResourceEntries()
            Dim chit As ChitMember
            Dim instChit As InstallationChit
            Dim rp As ResourcePoolItem
            Dim rie As ResourceItemEntry
            For Each chit In ptrGame.Chits
                ' Only this faction's chits whose unit type is Objective are treated as
                ' installations and cast to InstallationChit. Every other chit adds nothing.
                If chit.OwningFaction.Equals(ptrFact) Then
                    If chit.UnitType = GroundChitClass_cgd.Objective Then
                        ' owned by current faction, and it's an installation
                        instChit = CType(chit, InstallationChit)
                        For Each rp In instChit.Resources
                            ' count both generation and storage here
                            rie = CType(resourceItemEntries(rp.resourceTypeptr.ResourceName), ResourceItemEntry)
                            ' The totals grow through the property setters, so the entry's list
                            ' columns update as the sums grow. For example, two pools accruing 4
                            ' and 6 give maxGen 10.
                            rie.maxGen += rp.accrueAmount
                            rie.maxStore += rp.maxAmount
                        Next

                        ' add up the resources consumed by rules applied at the start of an order batch and at other times
                        Dim orule As Rule
                        Dim srule As ResourceConsumingRuleType
                        Dim rcc As ResourceCost
                        For Each orule In instChit.chitRules
                            If TypeOf orule.ptrRule Is ResourceConsumingRuleType Then
                                srule = CType(orule.ptrRule, ResourceConsumingRuleType)
                                For Each rcc In srule.Costs
                                    rie = CType(resourceItemEntries(rcc.ResourceTypeName), ResourceItemEntry)
                                    ' Constant rules count in both totals, while every other rule
                                    ' counts only in maxUse. For example, a constant rule costing
                                    ' 3 and another rule costing 2 of the same resource give
                                    ' maxUse 5 and constUse 3.
                                    If srule.AppliesDuring = RuleApplies_cgd.Constant Then
                                        rie.maxUse += rcc.ResourceCost
                                        rie.constUse += rcc.ResourceCost
                                    Else
                                        rie.maxUse += rcc.ResourceCost
                                    End If

                                Next
                            End If
                        Next

                    End If
                End If
            Next

            ' and now list out the results - 
            Call List()
        Catch exc As Exception
            modUnexpectedExceptionHandler.HandleException("frmResourceConsumption.Populate", exc)
        End Try
    End Sub
    Private Sub List()
        Dim rie As ResourceItemEntry
        ' Clearing first keeps repeated calls from adding duplicate rows.
        lvwResources.Items.Clear()
        For Each s As String In resourceItemEntries.Keys
            rie = CType(resourceItemEntries(s), ResourceItemEntry)
            lvwResources.Items.Add(rie.AsListViewItem)
            ' For example, maxGen 0 with maxUse 2 turns the row red, while maxGen 1 keeps the
            ' default colour. Setting the colour after Add still works, because the row is the
            ' same object the entry holds.
            If rie.maxGen = 0 And rie.maxUse > 0 Then
                ' non-generating resources used by units that are present at start of game
                rie.AsListViewItem.ForeColor = Drawing.Color.Red
            End If
        Next
    End Sub
    ''' <summary>
    ''' Searches the game's resource types one by one, comparing ResourceName to the given name. It
    ''' returns Nothing when none matches, or when the search fails and the error is reported.
    ''' </summary>
    Private Function ResourcebyName(ByVal name As String) As ResourceType
        Try
            Dim Key As String
            For Each Key In ptrGame.ResourceTypes_g.HT.Keys
                Dim ptr As ResourceType
                ptr = ptrGame.ResourceTypes_g.Item(Key)
                If ptr.ResourceName = name Then Return ptr
            Next
        Catch exc As Exception
            modUnexpectedExceptionHandler.HandleException("frmResourceConsumption.ResourcebyName", exc)
        End Try
        Return Nothing
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing a modal form keeps the form object alive, so it can be shown again.
        Me.Close()
    End Sub
End Class
Friend Class ResourceItemEntry
    Private _resource As ResourceType
    Private _maxgen As Integer
    Private _maxstore As Integer
    Private _maxuse As Integer
    Private _constuse As Integer
    Private _listviewitem As New ListViewItem

    ''' <summary>
    ''' A new ListViewItem already holds one sub-item for its own text. After these five additions
    ''' the row has six sub-items, and index 0 is the item's text.
    ''' </summary>
    Public Sub New()
        _listviewitem.SubItems.Add("resource")
        _listviewitem.SubItems.Add("0")
        _listviewitem.SubItems.Add("0")
        _listviewitem.SubItems.Add("0")
        _listviewitem.SubItems.Add("0")
    End Sub
    Public Function AsListViewItem() As ListViewItem
        Return _listviewitem
    End Function
    Public Property resource() As ResourceType
        Get
            Return _resource
        End Get
        Set(ByVal Value As ResourceType)
            _resource = Value
            ' Index 0 is the row's main text, so the resource name shows in the first column.
            _listviewitem.SubItems(0).Text = _resource.ResourceName
        End Set
    End Property
    Public Property maxGen() As Integer
        Get
            Return _maxgen
        End Get
        Set(ByVal Value As Integer)
            _maxgen = Value
            _listviewitem.SubItems(1).Text = CStr(_maxgen)
        End Set
    End Property
    Public Property maxStore() As Integer
        Get
            Return _maxstore
        End Get
        Set(ByVal Value As Integer)
            _maxstore = Value
            _listviewitem.SubItems(2).Text = CStr(_maxstore)
        End Set
    End Property
    Public Property maxUse() As Integer
        Get
            Return _maxuse
        End Get
        Set(ByVal Value As Integer)
            _maxuse = Value
            _listviewitem.SubItems(3).Text = CStr(_maxuse)
        End Set
    End Property

    ''' <summary>
    ''' Populate adds to this only for Constant rules, always together with maxUse.
    ''' </summary>
    Public Property constUse() As Integer
        Get
            Return _constuse
        End Get
        Set(ByVal Value As Integer)
            _constuse = Value
            _listviewitem.SubItems(4).Text = CStr(_constuse)

        End Set
    End Property
End Class
