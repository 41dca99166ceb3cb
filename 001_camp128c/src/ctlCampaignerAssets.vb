' Lists a campaign game's assets for the selected player and faction in one list box, switching
' between battlegroup units, owned objectives and per-type resource totals with three buttons.
' Each button stores its mode through DisplayMode and then calls Refresh, which clears the list
' and refills it from CurrentGame's chits or resource types. MainButtonsEnabled enables or
' disables the buttons and list together and highlights the active mode's button, while
' DisplayMode repaints that highlight only when the buttons are enabled. Picking a unit or
' objective raises UnitSelected or InstallationSelected for the hosting form, and CurrentGame has
' to be set before any refresh runs, since every display routine reads it straight away.
Option Strict Off
Option Explicit On

Public Class ctlCampaignerAssets
    ''=================================================================================
    '' ctlCampaignerAssets.ctl   12.03.01
    ''
    '' Control for displaying the Assets in a Campaigner Game
    ''==================================================================================

    '' This control defines events raised when the item in the list displayed is clicked 
    '' These events are caught by the form containing the control
    '' These events are
    ''    select a battlegroup
    ''    select an installation
    ''

    ' --- Constant Declarations

    Const c_Module As String = "ctlCampaignerAssets"
    ''' <summary>
    ''' Sentinel player value; m_CurrentPlayer starts at it, so the constructor's DisplayList call
    ''' leaves the buttons and list disabled.
    ''' </summary>
    Public Const c_NOPLAYER As Short = -1

    ''' <summary>
    ''' The list items are passed ByRef as the selected object; with Option Strict Off the list's
    ''' Object item is converted to the declared chit type when the event is raised.
    ''' </summary>
    Public Event InstallationSelected(ByRef obj As cmplib01.InstallationChit)
    Public Event UnitSelected(ByRef unit As cmplib01.BattlegroupChit)
    Public Event TokenSelected(ByRef tok As cmplib01.TokenType)

    '' Initialize Module Variables
    Private ptrCurrentGame As cmplib01.CampaignerGameData
    ''' <summary>
    ''' Background for buttons that are enabled but not chosen; the chosen button gets
    ''' c_SELECTEDOPTIONBACKCOLOR instead.
    ''' </summary>
    Private c_ENABLEDBACKCOLOR As Drawing.Color = System.Drawing.Color.SteelBlue
    Private c_SELECTEDOPTIONBACKCOLOR As Drawing.Color = System.Drawing.Color.PaleGoldenrod
    Private m_CurrentPlayer As Short = c_NOPLAYER
    ''' <summary>
    ''' The active mode decides which display routine Refresh calls, which button is highlighted and
    ''' which selection event is raised.
    ''' </summary>
    Private m_DisplayMode As AssetDisplayMode = AssetDisplayMode.UnitsDisplay


    '-------------------------[ Set Up Control Properties ]--------------------------

    Private Enum AssetDisplayMode
        UnitsDisplay
        ObjectivesDisplay
        ResourcesDisplay
    End Enum

    '-------------------------[ Control Initialization ]--------------------------

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Runs after InitializeComponent, because it sets the Enabled and colour properties of the
        ' designer-created buttons and list.
        DisplayList()
    End Sub

    '-------------------------------------------------------------------------------------[ Refresh ]-- 

    Public Overloads Overrides Sub Refresh()
        ' --- refresh the contents of the list for the current display mode
        lstItems.Items.Clear()
        ' The list is cleared first, so each mode shows only its own entries. If a display routine
        ' exits early because no player or faction is selected, the list stays empty.
        Select Case m_DisplayMode

            Case AssetDisplayMode.UnitsDisplay
                DisplayPlayerUnits()

            Case AssetDisplayMode.ObjectivesDisplay
                DisplayFactionObjectives()

            Case AssetDisplayMode.ResourcesDisplay
                DisplayFactionResources()
        End Select

    End Sub
    '-------------------------------------------------------------------------------------[ Refresh ]-- 

    Private Sub btnUnits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnits.Click

        ' The mode is set before Refresh, so Refresh fills the list for the newly chosen mode and
        ' the highlight moves at the same moment.
        DisplayMode = AssetDisplayMode.UnitsDisplay
        Refresh()

    End Sub

    Private Sub btnObjectives_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjectives.Click

        DisplayMode = AssetDisplayMode.ObjectivesDisplay
        Refresh()

    End Sub

    Private Sub btnResources_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResources.Click

        DisplayMode = AssetDisplayMode.ResourcesDisplay
        Refresh()

    End Sub

    '-------------------------------------------------------------------------------------[ DisplayList ]-- 
    Private Sub DisplayList()

        ' Buttons and list are usable only once a real player index replaces the sentinel.
        If m_CurrentPlayer = c_NOPLAYER Then
            MainButtonsEnabled = False
        Else
            MainButtonsEnabled = True
        End If

    End Sub

    '------------------------------------------------------------------------[ DisplayPlayerUnits ]-- 
    Private Sub DisplayPlayerUnits()

        Dim pUnit As cmplib01.ChitMember

        ' Both the selected player and the selected faction are required, even though units are
        ' matched only against the player.
        If ptrCurrentGame.selectedPlayer Is Nothing Then Exit Sub
        If ptrCurrentGame.selectedFaction Is Nothing Then Exit Sub


        For Each pUnit In ptrCurrentGame.Chits
            ' Battlegroups are kept only when their owning player equals the game's selected
            ' player. Other chit types are skipped.
            If pUnit.UnitType = cmplib01.GroundChitClass_cgd.Battlegroup Then
                If pUnit.OwningPlayer.Equals(ptrCurrentGame.selectedPlayer) Then
                    lstItems.Items.Add(pUnit)
                End If
            End If
        Next

    End Sub
    '------------------------------------------------------------------------[ DisplayFactionInstallations ]-- 
    Private Sub DisplayFactionObjectives()

        Dim pInstallation As cmplib01.ChitMember
        Dim facFaction As cmplib01.Faction


        If ptrCurrentGame.selectedPlayer Is Nothing Then Exit Sub
        If ptrCurrentGame.selectedFaction Is Nothing Then Exit Sub

        ' --- look for installations in cell object
        facFaction = ptrCurrentGame.Faction_g.Item(ptrCurrentGame.selectedPlayer.FactionKey)
        For Each pInstallation In ptrCurrentGame.Chits
            If pInstallation.UnitType = cmplib01.GroundChitClass_cgd.Objective Then
                ' Objectives are matched on the owning faction, not the player, so every objective
                ' held by the selected faction is listed.
                If pInstallation.OwningFaction.Equals(ptrCurrentGame.selectedFaction) Then
                    lstItems.Items.Add(pInstallation)
                End If
            End If
        Next
    End Sub
    '------------------------------------------------------------------------[ DisplayFactionResources ]-- 
    Private Sub DisplayFactionResources()

        If ptrCurrentGame.selectedPlayer Is Nothing Then Exit Sub
        If ptrCurrentGame.selectedFaction Is Nothing Then Exit Sub

        Try

            Dim pResource As cmplib01.ResourcePoolItem
            Dim pInstallation As cmplib01.ChitMember
            Dim facFaction As cmplib01.Faction
            Dim ptrResourceType As cmplib01.ResourceType
            Dim lResourceAmount As Integer
            Dim lResourceAccrue As Integer
            Dim lMaxAmount As Integer
            Dim strResourceTypeName As String

            facFaction = ptrCurrentGame.Faction_g.Item(ptrCurrentGame.selectedPlayer.FactionKey)


            ' One summary line is produced per resource type, in the key order of the type table's
            ' hash table, so the order of the lines is not fixed.
            For Each strResourceTypeName In ptrCurrentGame.ResourceTypes_g.HT.Keys

                ptrResourceType = ptrCurrentGame.ResourceTypes_g.Item(strResourceTypeName)
                ' Totals restart for each resource type and are summed across every pool, in every
                ' owned objective, whose type ID matches.
                lResourceAmount = 0
                lResourceAccrue = 0
                lMaxAmount = 0


                For Each pInstallation In ptrCurrentGame.Chits
                    If pInstallation.UnitType = cmplib01.GroundChitClass_cgd.Objective Then
                        If pInstallation.OwningFaction.Equals(ptrCurrentGame.selectedFaction) Then

                            ' --- look for resource pools in installation
                            Dim ptrInstallation As cmplib01.InstallationChit
                            ' Option Strict Off allows the ChitMember to be narrowed to
                            ' InstallationChit implicitly. Objective-class chits are treated as
                            ' installations here.
                            ptrInstallation = pInstallation
                            For Each pResource In ptrInstallation.Resources
                                ' Pools are matched by ResourceTypeID rather than by name or
                                ' reference, so one installation may add several pools of the same
                                ' type.
                                If pResource.resourceTypeptr.ResourceTypeID = ptrResourceType.ResourceTypeID Then
                                    lResourceAmount = lResourceAmount + pResource.localAmount
                                    lResourceAccrue = lResourceAccrue + pResource.accrueAmount
                                    lMaxAmount = lMaxAmount + pResource.maxAmount
                                End If
                            Next
                        End If
                    End If
                Next

                ' For example, two matching pools holding 3 and 5, with maxima of 10 each and
                ' accruals of 1 and 2, give "Name [8/20] +3". These entries are plain strings, so
                ' selecting one raises no event.
                lstItems.Items.Add(ptrResourceType.ResourceName & " [" & lResourceAmount & "/" & lMaxAmount & "] +" & lResourceAccrue)
            Next

        Catch ex As Exception : HandleException(c_Module, ex)
        End Try
    End Sub

    '-------------------------------------------------------------------------------------------------[ MainButtonsEnabled ]-- 
    Public Property MainButtonsEnabled() As Boolean
        Get
            ' Reads only btnUnits, which is valid because the setter always changes all three
            ' buttons and the list together.
            MainButtonsEnabled = btnUnits.Enabled
        End Get
        Set(ByVal Value As Boolean)

            btnUnits.Enabled = Value
            btnObjectives.Enabled = Value
            btnResources.Enabled = Value
            lstItems.Enabled = Value

            ' Disabling greys out every button and the sub-panel, and it drops the mode highlight.
            ' The stored mode is kept, so re-enabling restores the highlight.
            If Value = False Then
                btnUnits.BackColor = c_DISABLEDBUTTONBACKCOLOR
                btnObjectives.BackColor = c_DISABLEDBUTTONBACKCOLOR
                btnResources.BackColor = c_DISABLEDBUTTONBACKCOLOR
                btnUnits.ForeColor = c_DISABLEDBUTTONFONTCOLOR
                btnObjectives.ForeColor = c_DISABLEDBUTTONFONTCOLOR
                btnResources.ForeColor = c_DISABLEDBUTTONFONTCOLOR
                pnlSubPanel.BackColor = c_DISABLEDBUTTONBACKCOLOR
            Else
                btnUnits.BackColor = c_ENABLEDBACKCOLOR
                btnObjectives.BackColor = c_ENABLEDBACKCOLOR
                btnResources.BackColor = c_ENABLEDBACKCOLOR
                btnUnits.ForeColor = c_ENABLEDBUTTONFONTCOLOR
                btnObjectives.ForeColor = c_ENABLEDBUTTONFONTCOLOR
                btnResources.ForeColor = c_ENABLEDBUTTONFONTCOLOR
                ' On enable, all buttons are first reset to the plain colour, and then the Select
                ' below picks out the one for the current mode.
                pnlSubPanel.BackColor = c_SELECTEDOPTIONBACKCOLOR

                'maybe this could just be calculated so that only one member variable is used to set it, instead of two
                Select Case m_DisplayMode
                    Case AssetDisplayMode.UnitsDisplay
                        btnUnits.BackColor = c_SELECTEDOPTIONBACKCOLOR
                    Case AssetDisplayMode.ObjectivesDisplay
                        btnObjectives.BackColor = c_SELECTEDOPTIONBACKCOLOR
                    Case AssetDisplayMode.ResourcesDisplay
                        btnResources.BackColor = c_SELECTEDOPTIONBACKCOLOR
                End Select

            End If
        End Set
    End Property

    '-------------------------------------------------------------------------------------------------[ CurrentGame ]-- 
    Public Property CurrentGame() As cmplib01.CampaignerGameData
        Get
            CurrentGame = ptrCurrentGame
        End Get
        Set(ByVal Value As cmplib01.CampaignerGameData)
            ' Only the reference is stored; nothing is redrawn until a mode button or Refresh is
            ' used.
            ptrCurrentGame = Value
        End Set
    End Property

    '-------------------------------------------------------------------------------------------------[ DisplayMode ]-- 
    Private Property DisplayMode() As AssetDisplayMode
        Get
            DisplayMode = m_DisplayMode
        End Get
        Set(ByVal Value As AssetDisplayMode)

            ' The mode is stored even while disabled. MainButtonsEnabled reads it later to place
            ' the highlight when the buttons are turned back on.
            m_DisplayMode = Value

            ' The highlight colours are applied only when enabled, so the disabled colour scheme
            ' is not overwritten.
            If MainButtonsEnabled Then

                btnUnits.BackColor = c_ENABLEDBACKCOLOR
                btnObjectives.BackColor = c_ENABLEDBACKCOLOR
                btnResources.BackColor = c_ENABLEDBACKCOLOR

                Select Case m_DisplayMode
                    Case AssetDisplayMode.UnitsDisplay
                        btnUnits.BackColor = c_SELECTEDOPTIONBACKCOLOR
                    Case AssetDisplayMode.ObjectivesDisplay
                        btnObjectives.BackColor = c_SELECTEDOPTIONBACKCOLOR
                    Case AssetDisplayMode.ResourcesDisplay
                        btnResources.BackColor = c_SELECTEDOPTIONBACKCOLOR
                End Select
            End If

        End Set
    End Property

    '-------------------------------------------------------------------------------------------------[ ItemSelect ]-- 
    Private Sub lstItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstItems.SelectedIndexChanged

        ' Clearing the list during Refresh can fire this handler with no selection, and this guard
        ' ignores it.
        If lstItems.SelectedItem Is Nothing Then Exit Sub

        ' No case exists for ResourcesDisplay, so summary lines never raise an event, and
        ' TokenSelected is not raised here.
        Select Case m_DisplayMode
            Case AssetDisplayMode.ObjectivesDisplay
                RaiseEvent InstallationSelected(lstItems.SelectedItem)

            Case AssetDisplayMode.UnitsDisplay
                RaiseEvent UnitSelected(lstItems.SelectedItem)
        End Select

    End Sub


End Class
