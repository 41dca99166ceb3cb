Partial Class CBuilder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents mnuModeratorPassword As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents imlToolbarIcons As System.Windows.Forms.ImageList
    Friend WithEvents imlTreeviewIcons As System.Windows.Forms.ImageList
    Friend WithEvents tlbMain As System.Windows.Forms.ToolBar
    Friend WithEvents btnNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCreate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuObjectiveType As System.Windows.Forms.MenuItem
    Friend WithEvents mnuResourceType As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRuleType As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitType As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTokenType As System.Windows.Forms.MenuItem
    Friend WithEvents lstFactions As System.Windows.Forms.ListBox
    Friend WithEvents sep As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPlace As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnRemove As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFreeDeployment As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLocalDeployment As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnselectsep As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSelectChit As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSelectDeployment As System.Windows.Forms.ToolBarButton
    Friend WithEvents tabList As System.Windows.Forms.TabControl
    Friend WithEvents tabPlacedItems As System.Windows.Forms.TabPage
    Friend WithEvents tabSelectedItemProperties As System.Windows.Forms.TabPage
    Friend WithEvents tvwPlacedItems As System.Windows.Forms.TreeView
    Friend WithEvents tvwSelectedItemProperties As System.Windows.Forms.TreeView
    Friend WithEvents stbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents pnlMode As System.Windows.Forms.StatusBarPanel
    Friend WithEvents fmvMap As FlexMapViewCampaignBuilder
    Friend WithEvents imlFormIcons As System.Windows.Forms.ImageList
    Friend WithEvents tabDeploymentZones As System.Windows.Forms.TabPage
    Friend WithEvents pnlLastAction As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents tabExtended As System.Windows.Forms.TabControl
    Friend WithEvents pnlDefinedItems As System.Windows.Forms.TabPage
    Friend WithEvents obdDefined As ctlObjectDisplay
    Friend WithEvents pnlGameProperties As System.Windows.Forms.TabPage
    Friend WithEvents colProperty As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstGameProperties As System.Windows.Forms.ListView
    Friend WithEvents btnShowRuleRange As System.Windows.Forms.Button
    Friend WithEvents btnDeleteObjective As System.Windows.Forms.Button
    Friend WithEvents lstDeploymentZones As System.Windows.Forms.ListBox
    Friend WithEvents btnDeleteDeploymentZone As System.Windows.Forms.Button
    Friend WithEvents btnEditDeploymentZone As System.Windows.Forms.Button
    Friend WithEvents mnuUserPlaceableDeploymentZone As System.Windows.Forms.MenuItem
    Friend WithEvents mnuView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuViewMapLabels As System.Windows.Forms.MenuItem
    Friend WithEvents mnuViewLOSRanges As System.Windows.Forms.MenuItem
    Friend WithEvents mnuViewZOCRanges As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainEditor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportTemplate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportTemplate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents btnBoundary As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAreaObjective As System.Windows.Forms.ToolBarButton
    Friend WithEvents tabBoundaries As System.Windows.Forms.TabPage
    Friend WithEvents tabAreaObjectives As System.Windows.Forms.TabPage
    Friend WithEvents btnDeleteBoundary As System.Windows.Forms.Button
    Friend WithEvents btnEditBoundary As System.Windows.Forms.Button
    Friend WithEvents lstBoundaries As System.Windows.Forms.ListBox
    Friend WithEvents btnDeleteAreaObjective As System.Windows.Forms.Button
    Friend WithEvents btnEditAreaObjective As System.Windows.Forms.Button
    Friend WithEvents lstObjectives As System.Windows.Forms.ListBox
    Friend WithEvents btnVictoryConditions As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuPopie As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuVictoryConditions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowGrid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowScale As System.Windows.Forms.MenuItem
    Friend WithEvents sooperSeperator As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLabel As System.Windows.Forms.ToolBarButton
    Friend WithEvents tabLabels As System.Windows.Forms.TabPage
    Friend WithEvents btnDeleteMapLabel As System.Windows.Forms.Button
    Friend WithEvents lstMapLabels As System.Windows.Forms.ListBox
    Friend WithEvents btnOrderOfBattle As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAdvancedProperties As System.Windows.Forms.Button
    Friend WithEvents pgdSelectedItemProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents mnuPrereq As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuResourceConsumption As System.Windows.Forms.MenuItem


    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CBuilder))
        Dim lvwItem1 As New System.Windows.Forms.ListViewItem(New String() {"Game Name", "Unnamed"}, -1, System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim lvwItem2 As New System.Windows.Forms.ListViewItem(New String() {"Theater Map", "c:\..."}, -1, System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim lvwItem3 As New System.Windows.Forms.ListViewItem(New String() {"Turn Length", "One Day Per Turn"}, -1, System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim lvwItem4 As New System.Windows.Forms.ListViewItem(New String() {"Maximum Turns", "60 Turns"}, -1, System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim lvwItem5 As New System.Windows.Forms.ListViewItem(New String() {"Using ZOC", "Yes"}, -1, System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Me.mnuMain = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNew = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuImportTemplate = New System.Windows.Forms.MenuItem
        Me.mnuExportTemplate = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuMainEditor = New System.Windows.Forms.MenuItem
        Me.mnuModeratorPassword = New System.Windows.Forms.MenuItem
        Me.mnuView = New System.Windows.Forms.MenuItem
        Me.mnuViewMapLabels = New System.Windows.Forms.MenuItem
        Me.mnuViewLOSRanges = New System.Windows.Forms.MenuItem
        Me.mnuViewZOCRanges = New System.Windows.Forms.MenuItem
        Me.mnuShowGrid = New System.Windows.Forms.MenuItem
        Me.mnuShowScale = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuPrereq = New System.Windows.Forms.MenuItem
        Me.mnuResourceConsumption = New System.Windows.Forms.MenuItem
        Me.mnuCreate = New System.Windows.Forms.MenuItem
        Me.mnuObjectiveType = New System.Windows.Forms.MenuItem
        Me.mnuResourceType = New System.Windows.Forms.MenuItem
        Me.mnuRuleType = New System.Windows.Forms.MenuItem
        Me.mnuUnitType = New System.Windows.Forms.MenuItem
        Me.mnuTokenType = New System.Windows.Forms.MenuItem
        Me.mnuUserPlaceableDeploymentZone = New System.Windows.Forms.MenuItem
        Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.imlTreeviewIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.tlbMain = New System.Windows.Forms.ToolBar
        Me.btnNew = New System.Windows.Forms.ToolBarButton
        Me.btnOpen = New System.Windows.Forms.ToolBarButton
        Me.btnSave = New System.Windows.Forms.ToolBarButton
        Me.sep = New System.Windows.Forms.ToolBarButton
        Me.btnPlace = New System.Windows.Forms.ToolBarButton
        Me.btnFreeDeployment = New System.Windows.Forms.ToolBarButton
        Me.btnLocalDeployment = New System.Windows.Forms.ToolBarButton
        Me.btnBoundary = New System.Windows.Forms.ToolBarButton
        Me.btnAreaObjective = New System.Windows.Forms.ToolBarButton
        Me.btnselectsep = New System.Windows.Forms.ToolBarButton
        Me.btnSelectChit = New System.Windows.Forms.ToolBarButton
        Me.btnSelectDeployment = New System.Windows.Forms.ToolBarButton
        Me.btnRemove = New System.Windows.Forms.ToolBarButton
        Me.btnVictoryConditions = New System.Windows.Forms.ToolBarButton
        Me.sooperSeperator = New System.Windows.Forms.ToolBarButton
        Me.btnLabel = New System.Windows.Forms.ToolBarButton
        Me.btnOrderOfBattle = New System.Windows.Forms.ToolBarButton
        Me.lstFactions = New System.Windows.Forms.ListBox
        Me.tabList = New System.Windows.Forms.TabControl
        Me.tabPlacedItems = New System.Windows.Forms.TabPage
        Me.tvwPlacedItems = New System.Windows.Forms.TreeView
        Me.tabBoundaries = New System.Windows.Forms.TabPage
        Me.btnDeleteBoundary = New System.Windows.Forms.Button
        Me.btnEditBoundary = New System.Windows.Forms.Button
        Me.lstBoundaries = New System.Windows.Forms.ListBox
        Me.tabDeploymentZones = New System.Windows.Forms.TabPage
        Me.btnDeleteDeploymentZone = New System.Windows.Forms.Button
        Me.btnEditDeploymentZone = New System.Windows.Forms.Button
        Me.lstDeploymentZones = New System.Windows.Forms.ListBox
        Me.tabSelectedItemProperties = New System.Windows.Forms.TabPage
        Me.btnAdvancedProperties = New System.Windows.Forms.Button
        Me.pgdSelectedItemProperties = New System.Windows.Forms.PropertyGrid
        Me.btnDeleteObjective = New System.Windows.Forms.Button
        Me.btnShowRuleRange = New System.Windows.Forms.Button
        Me.tvwSelectedItemProperties = New System.Windows.Forms.TreeView
        Me.tabAreaObjectives = New System.Windows.Forms.TabPage
        Me.btnDeleteAreaObjective = New System.Windows.Forms.Button
        Me.btnEditAreaObjective = New System.Windows.Forms.Button
        Me.lstObjectives = New System.Windows.Forms.ListBox
        Me.tabLabels = New System.Windows.Forms.TabPage
        Me.btnDeleteMapLabel = New System.Windows.Forms.Button
        Me.lstMapLabels = New System.Windows.Forms.ListBox
        Me.fmvMap = New FlexMapViewCampaignBuilder
        Me.stbStatus = New System.Windows.Forms.StatusBar
        Me.pnlMode = New System.Windows.Forms.StatusBarPanel
        Me.pnlLastAction = New System.Windows.Forms.StatusBarPanel
        Me.imlFormIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.tabExtended = New System.Windows.Forms.TabControl
        Me.pnlDefinedItems = New System.Windows.Forms.TabPage
        Me.obdDefined = New ctlObjectDisplay
        Me.pnlGameProperties = New System.Windows.Forms.TabPage
        Me.lstGameProperties = New System.Windows.Forms.ListView
        Me.colProperty = New System.Windows.Forms.ColumnHeader
        Me.colValue = New System.Windows.Forms.ColumnHeader
        Me.mnuPopie = New System.Windows.Forms.ContextMenu
        Me.mnuVictoryConditions = New System.Windows.Forms.MenuItem
        Me.tabList.SuspendLayout()
        Me.tabPlacedItems.SuspendLayout()
        Me.tabBoundaries.SuspendLayout()
        Me.tabDeploymentZones.SuspendLayout()
        Me.tabSelectedItemProperties.SuspendLayout()
        Me.tabAreaObjectives.SuspendLayout()
        Me.tabLabels.SuspendLayout()
        CType(Me.pnlMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlLastAction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExtended.SuspendLayout()
        Me.pnlDefinedItems.SuspendLayout()
        Me.pnlGameProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuCreate})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuSave, Me.MenuItem5, Me.mnuImportTemplate, Me.mnuExportTemplate, Me.MenuItem2, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuNew
        '
        Me.mnuNew.Index = 0
        Me.mnuNew.Text = "New"
        '
        'mnuOpen
        '
        Me.mnuOpen.Index = 1
        Me.mnuOpen.Text = "Open"
        '
        'mnuSave
        '
        Me.mnuSave.Index = 2
        Me.mnuSave.Text = "Save"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "-"
        '
        'mnuImportTemplate
        '
        Me.mnuImportTemplate.Index = 4
        Me.mnuImportTemplate.Text = "Import Template"
        '
        'mnuExportTemplate
        '
        Me.mnuExportTemplate.Index = 5
        Me.mnuExportTemplate.Text = "Export Template"
        Me.mnuExportTemplate.Visible = False
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 6
        Me.MenuItem2.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 7
        Me.mnuExit.Text = "Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Enabled = False
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.mnuMainEditor, Me.mnuModeratorPassword})
        Me.mnuEdit.Text = "Edit"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "Faction Data"
        '
        'mnuMainEditor
        '
        Me.mnuMainEditor.Index = 1
        Me.mnuMainEditor.Text = "Main Editor"
        '
        'mnuModeratorPassword
        '
        Me.mnuModeratorPassword.Index = 2
        Me.mnuModeratorPassword.Text = "Moderator Password"
        '
        'mnuView
        '
        Me.mnuView.Enabled = False
        Me.mnuView.Index = 2
        Me.mnuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuViewMapLabels, Me.mnuViewLOSRanges, Me.mnuViewZOCRanges, Me.mnuShowGrid, Me.mnuShowScale, Me.MenuItem4, Me.mnuPrereq, Me.mnuResourceConsumption})
        Me.mnuView.Text = "View"
        '
        'mnuViewMapLabels
        '
        Me.mnuViewMapLabels.Index = 0
        Me.mnuViewMapLabels.RadioCheck = True
        Me.mnuViewMapLabels.Text = "Map Labels"
        '
        'mnuViewLOSRanges
        '
        Me.mnuViewLOSRanges.Checked = True
        Me.mnuViewLOSRanges.Index = 1
        Me.mnuViewLOSRanges.RadioCheck = True
        Me.mnuViewLOSRanges.Text = "LOS Ranges"
        '
        'mnuViewZOCRanges
        '
        Me.mnuViewZOCRanges.Checked = True
        Me.mnuViewZOCRanges.Index = 2
        Me.mnuViewZOCRanges.RadioCheck = True
        Me.mnuViewZOCRanges.Text = "ZOC Ranges"
        '
        'mnuShowGrid
        '
        Me.mnuShowGrid.Index = 3
        Me.mnuShowGrid.RadioCheck = True
        Me.mnuShowGrid.Text = "Show Grid"
        '
        'mnuShowScale
        '
        Me.mnuShowScale.Index = 4
        Me.mnuShowScale.RadioCheck = True
        Me.mnuShowScale.Text = "Show Scale"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 5
        Me.MenuItem4.Text = "-"
        '
        'mnuPrereq
        '
        Me.mnuPrereq.Index = 6
        Me.mnuPrereq.Text = "Prerequisite Sheet"
        '
        'mnuResourceConsumption
        '
        Me.mnuResourceConsumption.Index = 7
        Me.mnuResourceConsumption.Text = "Resource Consumption"
        Me.mnuResourceConsumption.Visible = False
        '
        'mnuCreate
        '
        Me.mnuCreate.Enabled = False
        Me.mnuCreate.Index = 3
        Me.mnuCreate.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuObjectiveType, Me.mnuResourceType, Me.mnuRuleType, Me.mnuUnitType, Me.mnuTokenType, Me.mnuUserPlaceableDeploymentZone})
        Me.mnuCreate.Text = "Create"
        '
        'mnuObjectiveType
        '
        Me.mnuObjectiveType.Index = 0
        Me.mnuObjectiveType.Text = "Installation Type"
        '
        'mnuResourceType
        '
        Me.mnuResourceType.Index = 1
        Me.mnuResourceType.Text = "Resource Type"
        '
        'mnuRuleType
        '
        Me.mnuRuleType.Index = 2
        Me.mnuRuleType.Text = "Rule Type"
        '
        'mnuUnitType
        '
        Me.mnuUnitType.Index = 3
        Me.mnuUnitType.Text = "Unit Type"
        '
        'mnuTokenType
        '
        Me.mnuTokenType.Index = 4
        Me.mnuTokenType.Text = "Token Type"
        '
        'mnuUserPlaceableDeploymentZone
        '
        Me.mnuUserPlaceableDeploymentZone.Enabled = False
        Me.mnuUserPlaceableDeploymentZone.Index = 5
        Me.mnuUserPlaceableDeploymentZone.Text = "User-Placeable Deployment Zone"
        '
        'imlToolbarIcons
        '
        Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolbarIcons.Images.SetKeyName(0, "")
        Me.imlToolbarIcons.Images.SetKeyName(1, "")
        Me.imlToolbarIcons.Images.SetKeyName(2, "")
        Me.imlToolbarIcons.Images.SetKeyName(3, "")
        Me.imlToolbarIcons.Images.SetKeyName(4, "")
        Me.imlToolbarIcons.Images.SetKeyName(5, "")
        Me.imlToolbarIcons.Images.SetKeyName(6, "")
        Me.imlToolbarIcons.Images.SetKeyName(7, "")
        Me.imlToolbarIcons.Images.SetKeyName(8, "")
        Me.imlToolbarIcons.Images.SetKeyName(9, "")
        Me.imlToolbarIcons.Images.SetKeyName(10, "")
        Me.imlToolbarIcons.Images.SetKeyName(11, "")
        '
        'imlTreeviewIcons
        '
        Me.imlTreeviewIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlTreeviewIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlTreeviewIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'tlbMain
        '
        Me.tlbMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnNew, Me.btnOpen, Me.btnSave, Me.sep, Me.btnPlace, Me.btnFreeDeployment, Me.btnLocalDeployment, Me.btnBoundary, Me.btnAreaObjective, Me.btnselectsep, Me.btnSelectChit, Me.btnSelectDeployment, Me.btnRemove, Me.btnVictoryConditions, Me.sooperSeperator, Me.btnLabel, Me.btnOrderOfBattle})
        Me.tlbMain.DropDownArrows = True
        Me.tlbMain.ImageList = Me.imlToolbarIcons
        Me.tlbMain.Location = New System.Drawing.Point(0, 0)
        Me.tlbMain.Name = "tlbMain"
        Me.tlbMain.ShowToolTips = True
        Me.tlbMain.Size = New System.Drawing.Size(792, 42)
        Me.tlbMain.TabIndex = 0
        '
        'btnNew
        '
        Me.btnNew.ImageIndex = 0
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Tag = "btnnew"
        Me.btnNew.Text = "New"
        '
        'btnOpen
        '
        Me.btnOpen.ImageIndex = 1
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Tag = "btnopen"
        Me.btnOpen.Text = "Open"
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.ImageIndex = 2
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Tag = "btnsave"
        Me.btnSave.Text = "Save"
        '
        'sep
        '
        Me.sep.Name = "sep"
        Me.sep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnPlace
        '
        Me.btnPlace.Enabled = False
        Me.btnPlace.ImageIndex = 3
        Me.btnPlace.Name = "btnPlace"
        Me.btnPlace.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.btnPlace.Tag = "btnplace"
        Me.btnPlace.Text = "Place"
        '
        'btnFreeDeployment
        '
        Me.btnFreeDeployment.Enabled = False
        Me.btnFreeDeployment.ImageIndex = 4
        Me.btnFreeDeployment.Name = "btnFreeDeployment"
        Me.btnFreeDeployment.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.btnFreeDeployment.Tag = "btnfreedeployment"
        Me.btnFreeDeployment.Text = "F Deploy"
        '
        'btnLocalDeployment
        '
        Me.btnLocalDeployment.Enabled = False
        Me.btnLocalDeployment.Name = "btnLocalDeployment"
        Me.btnLocalDeployment.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.btnLocalDeployment.Tag = "btnlocaldeployment"
        Me.btnLocalDeployment.Text = "L Deploy"
        Me.btnLocalDeployment.Visible = False
        '
        'btnBoundary
        '
        Me.btnBoundary.Enabled = False
        Me.btnBoundary.ImageIndex = 7
        Me.btnBoundary.Name = "btnBoundary"
        Me.btnBoundary.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.btnBoundary.Tag = "btnboundary"
        Me.btnBoundary.Text = "Boundary"
        '
        'btnAreaObjective
        '
        Me.btnAreaObjective.Enabled = False
        Me.btnAreaObjective.ImageIndex = 8
        Me.btnAreaObjective.Name = "btnAreaObjective"
        Me.btnAreaObjective.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.btnAreaObjective.Tag = "btnareaobjective"
        Me.btnAreaObjective.Text = "Objective"
        '
        'btnselectsep
        '
        Me.btnselectsep.Name = "btnselectsep"
        Me.btnselectsep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.btnselectsep.Tag = ""
        '
        'btnSelectChit
        '
        Me.btnSelectChit.Enabled = False
        Me.btnSelectChit.ImageIndex = 5
        Me.btnSelectChit.Name = "btnSelectChit"
        Me.btnSelectChit.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.btnSelectChit.Tag = "btnselectchit"
        Me.btnSelectChit.Text = "Sel Chit"
        '
        'btnSelectDeployment
        '
        Me.btnSelectDeployment.Enabled = False
        Me.btnSelectDeployment.Name = "btnSelectDeployment"
        Me.btnSelectDeployment.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.btnSelectDeployment.Tag = "btnselectdeployment"
        Me.btnSelectDeployment.Text = "Sel Deploy"
        Me.btnSelectDeployment.Visible = False
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.ImageIndex = 6
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Tag = "btnremove"
        Me.btnRemove.Text = "Remove"
        '
        'btnVictoryConditions
        '
        Me.btnVictoryConditions.Enabled = False
        Me.btnVictoryConditions.ImageIndex = 9
        Me.btnVictoryConditions.Name = "btnVictoryConditions"
        Me.btnVictoryConditions.Tag = "btnvictoryconditions"
        Me.btnVictoryConditions.Text = "Victory"
        '
        'sooperSeperator
        '
        Me.sooperSeperator.Name = "sooperSeperator"
        Me.sooperSeperator.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnLabel
        '
        Me.btnLabel.Enabled = False
        Me.btnLabel.ImageIndex = 10
        Me.btnLabel.Name = "btnLabel"
        Me.btnLabel.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.btnLabel.Tag = "btnlabel"
        Me.btnLabel.Text = "Label"
        '
        'btnOrderOfBattle
        '
        Me.btnOrderOfBattle.Enabled = False
        Me.btnOrderOfBattle.ImageIndex = 11
        Me.btnOrderOfBattle.Name = "btnOrderOfBattle"
        Me.btnOrderOfBattle.Tag = "btnorderofbattle"
        Me.btnOrderOfBattle.Text = "O.O.B"
        '
        'lstFactions
        '
        Me.lstFactions.Location = New System.Drawing.Point(6, 48)
        Me.lstFactions.Name = "lstFactions"
        Me.lstFactions.Size = New System.Drawing.Size(240, 43)
        Me.lstFactions.TabIndex = 4
        '
        'tabList
        '
        Me.tabList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tabList.Controls.Add(Me.tabPlacedItems)
        Me.tabList.Controls.Add(Me.tabBoundaries)
        Me.tabList.Controls.Add(Me.tabDeploymentZones)
        Me.tabList.Controls.Add(Me.tabSelectedItemProperties)
        Me.tabList.Controls.Add(Me.tabAreaObjectives)
        Me.tabList.Controls.Add(Me.tabLabels)
        Me.tabList.Location = New System.Drawing.Point(3, 96)
        Me.tabList.Multiline = True
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedIndex = 0
        Me.tabList.Size = New System.Drawing.Size(245, 200)
        Me.tabList.TabIndex = 5
        '
        'tabPlacedItems
        '
        Me.tabPlacedItems.Controls.Add(Me.tvwPlacedItems)
        Me.tabPlacedItems.Location = New System.Drawing.Point(4, 40)
        Me.tabPlacedItems.Name = "tabPlacedItems"
        Me.tabPlacedItems.Size = New System.Drawing.Size(237, 156)
        Me.tabPlacedItems.TabIndex = 0
        Me.tabPlacedItems.Text = "Installations"
        '
        'tvwPlacedItems
        '
        Me.tvwPlacedItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwPlacedItems.Location = New System.Drawing.Point(0, 0)
        Me.tvwPlacedItems.Name = "tvwPlacedItems"
        Me.tvwPlacedItems.Size = New System.Drawing.Size(240, 158)
        Me.tvwPlacedItems.TabIndex = 0
        '
        'tabBoundaries
        '
        Me.tabBoundaries.Controls.Add(Me.btnDeleteBoundary)
        Me.tabBoundaries.Controls.Add(Me.btnEditBoundary)
        Me.tabBoundaries.Controls.Add(Me.lstBoundaries)
        Me.tabBoundaries.Location = New System.Drawing.Point(4, 40)
        Me.tabBoundaries.Name = "tabBoundaries"
        Me.tabBoundaries.Size = New System.Drawing.Size(237, 156)
        Me.tabBoundaries.TabIndex = 3
        Me.tabBoundaries.Text = "Boundaries"
        '
        'btnDeleteBoundary
        '
        Me.btnDeleteBoundary.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnDeleteBoundary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteBoundary.Location = New System.Drawing.Point(80, 130)
        Me.btnDeleteBoundary.Name = "btnDeleteBoundary"
        Me.btnDeleteBoundary.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteBoundary.TabIndex = 7
        Me.btnDeleteBoundary.Text = "Delete"
        '
        'btnEditBoundary
        '
        Me.btnEditBoundary.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnEditBoundary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditBoundary.Location = New System.Drawing.Point(160, 130)
        Me.btnEditBoundary.Name = "btnEditBoundary"
        Me.btnEditBoundary.Size = New System.Drawing.Size(75, 23)
        Me.btnEditBoundary.TabIndex = 6
        Me.btnEditBoundary.Text = "Edit"
        '
        'lstBoundaries
        '
        Me.lstBoundaries.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstBoundaries.Location = New System.Drawing.Point(0, 4)
        Me.lstBoundaries.Name = "lstBoundaries"
        Me.lstBoundaries.Size = New System.Drawing.Size(236, 108)
        Me.lstBoundaries.TabIndex = 5
        '
        'tabDeploymentZones
        '
        Me.tabDeploymentZones.Controls.Add(Me.btnDeleteDeploymentZone)
        Me.tabDeploymentZones.Controls.Add(Me.btnEditDeploymentZone)
        Me.tabDeploymentZones.Controls.Add(Me.lstDeploymentZones)
        Me.tabDeploymentZones.Location = New System.Drawing.Point(4, 40)
        Me.tabDeploymentZones.Name = "tabDeploymentZones"
        Me.tabDeploymentZones.Size = New System.Drawing.Size(237, 156)
        Me.tabDeploymentZones.TabIndex = 2
        Me.tabDeploymentZones.Text = "Deployment Zones"
        '
        'btnDeleteDeploymentZone
        '
        Me.btnDeleteDeploymentZone.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnDeleteDeploymentZone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteDeploymentZone.Location = New System.Drawing.Point(80, 126)
        Me.btnDeleteDeploymentZone.Name = "btnDeleteDeploymentZone"
        Me.btnDeleteDeploymentZone.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteDeploymentZone.TabIndex = 4
        Me.btnDeleteDeploymentZone.Text = "Delete"
        '
        'btnEditDeploymentZone
        '
        Me.btnEditDeploymentZone.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnEditDeploymentZone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditDeploymentZone.Location = New System.Drawing.Point(160, 126)
        Me.btnEditDeploymentZone.Name = "btnEditDeploymentZone"
        Me.btnEditDeploymentZone.Size = New System.Drawing.Size(75, 23)
        Me.btnEditDeploymentZone.TabIndex = 3
        Me.btnEditDeploymentZone.Text = "Edit"
        '
        'lstDeploymentZones
        '
        Me.lstDeploymentZones.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstDeploymentZones.Location = New System.Drawing.Point(0, 0)
        Me.lstDeploymentZones.Name = "lstDeploymentZones"
        Me.lstDeploymentZones.Size = New System.Drawing.Size(236, 108)
        Me.lstDeploymentZones.TabIndex = 0
        '
        'tabSelectedItemProperties
        '
        Me.tabSelectedItemProperties.Controls.Add(Me.btnAdvancedProperties)
        Me.tabSelectedItemProperties.Controls.Add(Me.pgdSelectedItemProperties)
        Me.tabSelectedItemProperties.Controls.Add(Me.btnDeleteObjective)
        Me.tabSelectedItemProperties.Controls.Add(Me.btnShowRuleRange)
        Me.tabSelectedItemProperties.Controls.Add(Me.tvwSelectedItemProperties)
        Me.tabSelectedItemProperties.Location = New System.Drawing.Point(4, 40)
        Me.tabSelectedItemProperties.Name = "tabSelectedItemProperties"
        Me.tabSelectedItemProperties.Size = New System.Drawing.Size(237, 156)
        Me.tabSelectedItemProperties.TabIndex = 1
        Me.tabSelectedItemProperties.Text = "Properties"
        '
        'btnAdvancedProperties
        '
        Me.btnAdvancedProperties.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.btnAdvancedProperties.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdvancedProperties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvancedProperties.Location = New System.Drawing.Point(7, 126)
        Me.btnAdvancedProperties.Name = "btnAdvancedProperties"
        Me.btnAdvancedProperties.Size = New System.Drawing.Size(68, 23)
        Me.btnAdvancedProperties.TabIndex = 4
        Me.btnAdvancedProperties.Text = "Advanced"
        '
        'pgdSelectedItemProperties
        '
        Me.pgdSelectedItemProperties.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgdSelectedItemProperties.LineColor = System.Drawing.SystemColors.ScrollBar
        Me.pgdSelectedItemProperties.Location = New System.Drawing.Point(2, 0)
        Me.pgdSelectedItemProperties.Name = "pgdSelectedItemProperties"
        Me.pgdSelectedItemProperties.Size = New System.Drawing.Size(236, 112)
        Me.pgdSelectedItemProperties.TabIndex = 3
        Me.pgdSelectedItemProperties.Visible = False
        '
        'btnDeleteObjective
        '
        Me.btnDeleteObjective.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnDeleteObjective.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteObjective.Location = New System.Drawing.Point(80, 126)
        Me.btnDeleteObjective.Name = "btnDeleteObjective"
        Me.btnDeleteObjective.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteObjective.TabIndex = 2
        Me.btnDeleteObjective.Text = "Delete"
        '
        'btnShowRuleRange
        '
        Me.btnShowRuleRange.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnShowRuleRange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowRuleRange.Location = New System.Drawing.Point(160, 126)
        Me.btnShowRuleRange.Name = "btnShowRuleRange"
        Me.btnShowRuleRange.Size = New System.Drawing.Size(75, 23)
        Me.btnShowRuleRange.TabIndex = 1
        Me.btnShowRuleRange.Text = "Rule Range"
        '
        'tvwSelectedItemProperties
        '
        Me.tvwSelectedItemProperties.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwSelectedItemProperties.Location = New System.Drawing.Point(0, 0)
        Me.tvwSelectedItemProperties.Name = "tvwSelectedItemProperties"
        Me.tvwSelectedItemProperties.Size = New System.Drawing.Size(236, 121)
        Me.tvwSelectedItemProperties.TabIndex = 0
        '
        'tabAreaObjectives
        '
        Me.tabAreaObjectives.Controls.Add(Me.btnDeleteAreaObjective)
        Me.tabAreaObjectives.Controls.Add(Me.btnEditAreaObjective)
        Me.tabAreaObjectives.Controls.Add(Me.lstObjectives)
        Me.tabAreaObjectives.Location = New System.Drawing.Point(4, 40)
        Me.tabAreaObjectives.Name = "tabAreaObjectives"
        Me.tabAreaObjectives.Size = New System.Drawing.Size(237, 156)
        Me.tabAreaObjectives.TabIndex = 4
        Me.tabAreaObjectives.Text = "Objectives"
        '
        'btnDeleteAreaObjective
        '
        Me.btnDeleteAreaObjective.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnDeleteAreaObjective.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteAreaObjective.Location = New System.Drawing.Point(80, 130)
        Me.btnDeleteAreaObjective.Name = "btnDeleteAreaObjective"
        Me.btnDeleteAreaObjective.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteAreaObjective.TabIndex = 7
        Me.btnDeleteAreaObjective.Text = "Delete"
        '
        'btnEditAreaObjective
        '
        Me.btnEditAreaObjective.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnEditAreaObjective.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditAreaObjective.Location = New System.Drawing.Point(160, 130)
        Me.btnEditAreaObjective.Name = "btnEditAreaObjective"
        Me.btnEditAreaObjective.Size = New System.Drawing.Size(75, 23)
        Me.btnEditAreaObjective.TabIndex = 6
        Me.btnEditAreaObjective.Text = "Edit"
        '
        'lstObjectives
        '
        Me.lstObjectives.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstObjectives.Location = New System.Drawing.Point(0, 4)
        Me.lstObjectives.Name = "lstObjectives"
        Me.lstObjectives.Size = New System.Drawing.Size(236, 108)
        Me.lstObjectives.TabIndex = 5
        '
        'tabLabels
        '
        Me.tabLabels.Controls.Add(Me.btnDeleteMapLabel)
        Me.tabLabels.Controls.Add(Me.lstMapLabels)
        Me.tabLabels.Location = New System.Drawing.Point(4, 40)
        Me.tabLabels.Name = "tabLabels"
        Me.tabLabels.Size = New System.Drawing.Size(237, 156)
        Me.tabLabels.TabIndex = 5
        Me.tabLabels.Text = "Labels"
        '
        'btnDeleteMapLabel
        '
        Me.btnDeleteMapLabel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnDeleteMapLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteMapLabel.Location = New System.Drawing.Point(152, 130)
        Me.btnDeleteMapLabel.Name = "btnDeleteMapLabel"
        Me.btnDeleteMapLabel.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteMapLabel.TabIndex = 10
        Me.btnDeleteMapLabel.Text = "Delete"
        '
        'lstMapLabels
        '
        Me.lstMapLabels.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstMapLabels.Location = New System.Drawing.Point(0, 4)
        Me.lstMapLabels.Name = "lstMapLabels"
        Me.lstMapLabels.Size = New System.Drawing.Size(236, 108)
        Me.lstMapLabels.TabIndex = 8
        '
        'fmvMap
        '
        Me.fmvMap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fmvMap.BridgeSelected = False
        Me.fmvMap.CurrentGameData = Nothing
        Me.fmvMap.FeaturePathOutlineColor = System.Drawing.Color.Yellow
        Me.fmvMap.FMPData = CType(resources.GetObject("fmvMap.FMPData"), FMPLib01.FlexMapData)
        Me.fmvMap.LabelColor = System.Drawing.Color.Yellow
        Me.fmvMap.LabelSize = 16
        Me.fmvMap.Location = New System.Drawing.Point(256, 48)
        Me.fmvMap.Name = "fmvMap"
        Me.fmvMap.SelectedBridge = Nothing
        Me.fmvMap.SelectedChit = Nothing
        Me.fmvMap.SelectedDeploymentZone = Nothing
        Me.fmvMap.ShowAllObjectiveRuleRanges = False
        Me.fmvMap.ShowGrid = False
        Me.fmvMap.ShowLabels = False
        Me.fmvMap.ShowLOS = True
        Me.fmvMap.ShowMapOnly = True
        Me.fmvMap.ShowPaths = False
        Me.fmvMap.ShowScale = False
        Me.fmvMap.ShowSelectedObjectiveRuleRanges = False
        Me.fmvMap.ShowZOC = True
        Me.fmvMap.Size = New System.Drawing.Size(528, 472)
        Me.fmvMap.TabIndex = 6
        Me.fmvMap.VertexColor = System.Drawing.Color.AntiqueWhite
        Me.fmvMap.VertexSize = 3
        '
        'stbStatus
        '
        Me.stbStatus.Location = New System.Drawing.Point(0, 523)
        Me.stbStatus.Name = "stbStatus"
        Me.stbStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlMode, Me.pnlLastAction})
        Me.stbStatus.ShowPanels = True
        Me.stbStatus.Size = New System.Drawing.Size(792, 22)
        Me.stbStatus.TabIndex = 7
        '
        'pnlMode
        '
        Me.pnlMode.Name = "pnlMode"
        Me.pnlMode.Text = "Mode:"
        Me.pnlMode.Width = 242
        '
        'pnlLastAction
        '
        Me.pnlLastAction.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlLastAction.Name = "pnlLastAction"
        Me.pnlLastAction.Text = "Last Action:"
        Me.pnlLastAction.Width = 533
        '
        'imlFormIcons
        '
        Me.imlFormIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlFormIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlFormIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'tabExtended
        '
        Me.tabExtended.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.tabExtended.Controls.Add(Me.pnlDefinedItems)
        Me.tabExtended.Controls.Add(Me.pnlGameProperties)
        Me.tabExtended.Location = New System.Drawing.Point(4, 304)
        Me.tabExtended.Name = "tabExtended"
        Me.tabExtended.SelectedIndex = 0
        Me.tabExtended.Size = New System.Drawing.Size(244, 216)
        Me.tabExtended.TabIndex = 8
        '
        'pnlDefinedItems
        '
        Me.pnlDefinedItems.Controls.Add(Me.obdDefined)
        Me.pnlDefinedItems.Location = New System.Drawing.Point(4, 22)
        Me.pnlDefinedItems.Name = "pnlDefinedItems"
        Me.pnlDefinedItems.Size = New System.Drawing.Size(236, 190)
        Me.pnlDefinedItems.TabIndex = 1
        Me.pnlDefinedItems.Text = "Defined Items"
        '
        'obdDefined
        '
        Me.obdDefined.Location = New System.Drawing.Point(0, 0)
        Me.obdDefined.Name = "obdDefined"
        Me.obdDefined.ShowLowerGrid = False
        Me.obdDefined.Size = New System.Drawing.Size(240, 200)
        Me.obdDefined.TabIndex = 0
        '
        'pnlGameProperties
        '
        Me.pnlGameProperties.Controls.Add(Me.lstGameProperties)
        Me.pnlGameProperties.Location = New System.Drawing.Point(4, 22)
        Me.pnlGameProperties.Name = "pnlGameProperties"
        Me.pnlGameProperties.Size = New System.Drawing.Size(236, 190)
        Me.pnlGameProperties.TabIndex = 2
        Me.pnlGameProperties.Text = "Game Properties"
        '
        'lstGameProperties
        '
        Me.lstGameProperties.AutoArrange = False
        Me.lstGameProperties.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colProperty, Me.colValue})
        Me.lstGameProperties.GridLines = True
        lvwItem1.Tag = "gamename"
        lvwItem2.Tag = "theatermapfilename"
        lvwItem3.Tag = "turnlength"
        lvwItem4.Tag = "maxturns"
        lvwItem5.Tag = "usingzoc"
        Me.lstGameProperties.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvwItem1, lvwItem2, lvwItem3, lvwItem4, lvwItem5})
        Me.lstGameProperties.LabelWrap = False
        Me.lstGameProperties.Location = New System.Drawing.Point(0, 0)
        Me.lstGameProperties.Name = "lstGameProperties"
        Me.lstGameProperties.Size = New System.Drawing.Size(264, 192)
        Me.lstGameProperties.TabIndex = 0
        Me.lstGameProperties.UseCompatibleStateImageBehavior = False
        Me.lstGameProperties.View = System.Windows.Forms.View.Details
        '
        'colProperty
        '
        Me.colProperty.Text = "Property"
        Me.colProperty.Width = 96
        '
        'colValue
        '
        Me.colValue.Text = "Value"
        Me.colValue.Width = 139
        '
        'mnuPopie
        '
        Me.mnuPopie.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuVictoryConditions})
        '
        'mnuVictoryConditions
        '
        Me.mnuVictoryConditions.Index = 0
        Me.mnuVictoryConditions.Text = "Victory Conditions"
        '
        'CBuilder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 545)
        Me.Controls.Add(Me.tabExtended)
        Me.Controls.Add(Me.stbStatus)
        Me.Controls.Add(Me.fmvMap)
        Me.Controls.Add(Me.tabList)
        Me.Controls.Add(Me.lstFactions)
        Me.Controls.Add(Me.tlbMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMain
        Me.Name = "CBuilder"
        Me.Text = "Campaign Builder"
        Me.tabList.ResumeLayout(False)
        Me.tabPlacedItems.ResumeLayout(False)
        Me.tabBoundaries.ResumeLayout(False)
        Me.tabDeploymentZones.ResumeLayout(False)
        Me.tabSelectedItemProperties.ResumeLayout(False)
        Me.tabAreaObjectives.ResumeLayout(False)
        Me.tabLabels.ResumeLayout(False)
        CType(Me.pnlMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLastAction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExtended.ResumeLayout(False)
        Me.pnlDefinedItems.ResumeLayout(False)
        Me.pnlGameProperties.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
