<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCampaignerMapControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlCampaignerMapControl))
        Me.pnlBorder = New System.Windows.Forms.Panel
        Me.lblTerrain = New System.Windows.Forms.Label
        Me.picAcutalMap = New System.Windows.Forms.PictureBox
        Me.pnlImages = New System.Windows.Forms.Panel
        Me.picDisbanded = New System.Windows.Forms.PictureBox
        Me.picSelectedSkull = New System.Windows.Forms.PictureBox
        Me.picInactiveRule = New System.Windows.Forms.PictureBox
        Me.picLightningBolt = New System.Windows.Forms.PictureBox
        Me.picHeavyBridge = New System.Windows.Forms.PictureBox
        Me.picBridge = New System.Windows.Forms.PictureBox
        Me.picSmallBridge = New System.Windows.Forms.PictureBox
        Me.picTempBridge = New System.Windows.Forms.PictureBox
        Me.picEnemyDead = New System.Windows.Forms.PictureBox
        Me.picFriendlyDead = New System.Windows.Forms.PictureBox
        Me.picBlast = New System.Windows.Forms.PictureBox
        Me.picBlankImage = New System.Windows.Forms.PictureBox
        Me.picUnknownImage = New System.Windows.Forms.PictureBox
        Me.picBlastMapSmall = New System.Windows.Forms.PictureBox
        Me.toolMainToolbar = New System.Windows.Forms.ToolStrip
        Me.btnChitFilters = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnShowZoC = New System.Windows.Forms.ToolStripMenuItem
        Me.btnShowWaypoints = New System.Windows.Forms.ToolStripMenuItem
        Me.btnShowDetection = New System.Windows.Forms.ToolStripMenuItem
        Me.btnShowReinforcementRange = New System.Windows.Forms.ToolStripMenuItem
        Me.btnShowAllChits = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowMinimal = New System.Windows.Forms.ToolStripMenuItem
        Me.ChitSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNormalIcon = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMediumIcon = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSmallIcon = New System.Windows.Forms.ToolStripMenuItem
        Me.DebugToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCombatRange = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDetectionRange = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDetectionLevels = New System.Windows.Forms.ToolStripMenuItem
        Me.btnBattlegroupSplit = New System.Windows.Forms.ToolStripButton
        Me.btnDeleteWaypoint = New System.Windows.Forms.ToolStripButton
        Me.btnReposition = New System.Windows.Forms.ToolStripButton
        Me.btnShowBattles = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnShowLabels = New System.Windows.Forms.ToolStripButton
        Me.btnShowDeploymentZones = New System.Windows.Forms.ToolStripButton
        Me.btnShowObjectives = New System.Windows.Forms.ToolStripButton
        Me.btnBorders = New System.Windows.Forms.ToolStripButton
        Me.btnShowDisbanded = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnShowScale = New System.Windows.Forms.ToolStripButton
        Me.btnZoom = New System.Windows.Forms.ToolStripSplitButton
        Me.mnu150Zoom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu120zoom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu110zoom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu100zoom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu90zoom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu80zoom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu75zoom = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnReplay = New System.Windows.Forms.ToolStripButton
        Me.prgReplayProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.lblCurrentReplayTime = New System.Windows.Forms.ToolStripLabel
        Me.imlToolbarImages = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuUnits = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmrReplay = New System.Windows.Forms.Timer(Me.components)
        Me.pnlBorder.SuspendLayout()
        CType(Me.picAcutalMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImages.SuspendLayout()
        CType(Me.picDisbanded, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectedSkull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInactiveRule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLightningBolt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeavyBridge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBridge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSmallBridge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTempBridge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEnemyDead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFriendlyDead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBlast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBlankImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUnknownImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBlastMapSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolMainToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBorder
        '
        Me.pnlBorder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlBorder.BackColor = System.Drawing.Color.DarkBlue
        Me.pnlBorder.Controls.Add(Me.lblTerrain)
        Me.pnlBorder.Controls.Add(Me.picAcutalMap)
        Me.pnlBorder.Location = New System.Drawing.Point(3, 34)
        Me.pnlBorder.Name = "pnlBorder"
        Me.pnlBorder.Size = New System.Drawing.Size(586, 346)
        Me.pnlBorder.TabIndex = 2
        '
        'lblTerrain
        '
        Me.lblTerrain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTerrain.AutoSize = True
        Me.lblTerrain.BackColor = System.Drawing.Color.DarkBlue
        Me.lblTerrain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTerrain.Location = New System.Drawing.Point(3, 330)
        Me.lblTerrain.Name = "lblTerrain"
        Me.lblTerrain.Size = New System.Drawing.Size(92, 13)
        Me.lblTerrain.TabIndex = 2
        Me.lblTerrain.Text = "Undefined Terrain"
        Me.lblTerrain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picAcutalMap
        '
        Me.picAcutalMap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picAcutalMap.BackColor = System.Drawing.Color.Beige
        Me.picAcutalMap.Location = New System.Drawing.Point(3, 3)
        Me.picAcutalMap.Name = "picAcutalMap"
        Me.picAcutalMap.Size = New System.Drawing.Size(580, 340)
        Me.picAcutalMap.TabIndex = 1
        Me.picAcutalMap.TabStop = False
        '
        'pnlImages
        '
        Me.pnlImages.Controls.Add(Me.picDisbanded)
        Me.pnlImages.Controls.Add(Me.picSelectedSkull)
        Me.pnlImages.Controls.Add(Me.picInactiveRule)
        Me.pnlImages.Controls.Add(Me.picLightningBolt)
        Me.pnlImages.Controls.Add(Me.picHeavyBridge)
        Me.pnlImages.Controls.Add(Me.picBridge)
        Me.pnlImages.Controls.Add(Me.picSmallBridge)
        Me.pnlImages.Controls.Add(Me.picTempBridge)
        Me.pnlImages.Controls.Add(Me.picEnemyDead)
        Me.pnlImages.Controls.Add(Me.picFriendlyDead)
        Me.pnlImages.Controls.Add(Me.picBlast)
        Me.pnlImages.Controls.Add(Me.picBlankImage)
        Me.pnlImages.Controls.Add(Me.picUnknownImage)
        Me.pnlImages.Controls.Add(Me.picBlastMapSmall)
        Me.pnlImages.Location = New System.Drawing.Point(121, 129)
        Me.pnlImages.Name = "pnlImages"
        Me.pnlImages.Size = New System.Drawing.Size(227, 81)
        Me.pnlImages.TabIndex = 2
        '
        'picDisbanded
        '
        Me.picDisbanded.Image = CType(resources.GetObject("picDisbanded.Image"), System.Drawing.Image)
        Me.picDisbanded.Location = New System.Drawing.Point(31, 41)
        Me.picDisbanded.Name = "picDisbanded"
        Me.picDisbanded.Size = New System.Drawing.Size(32, 32)
        Me.picDisbanded.TabIndex = 25
        Me.picDisbanded.TabStop = False
        '
        'picSelectedSkull
        '
        Me.picSelectedSkull.Image = CType(resources.GetObject("picSelectedSkull.Image"), System.Drawing.Image)
        Me.picSelectedSkull.Location = New System.Drawing.Point(170, 41)
        Me.picSelectedSkull.Name = "picSelectedSkull"
        Me.picSelectedSkull.Size = New System.Drawing.Size(25, 25)
        Me.picSelectedSkull.TabIndex = 24
        Me.picSelectedSkull.TabStop = False
        '
        'picInactiveRule
        '
        Me.picInactiveRule.Image = CType(resources.GetObject("picInactiveRule.Image"), System.Drawing.Image)
        Me.picInactiveRule.Location = New System.Drawing.Point(105, 32)
        Me.picInactiveRule.Name = "picInactiveRule"
        Me.picInactiveRule.Size = New System.Drawing.Size(16, 16)
        Me.picInactiveRule.TabIndex = 23
        Me.picInactiveRule.TabStop = False
        '
        'picLightningBolt
        '
        Me.picLightningBolt.Image = CType(resources.GetObject("picLightningBolt.Image"), System.Drawing.Image)
        Me.picLightningBolt.Location = New System.Drawing.Point(15, 41)
        Me.picLightningBolt.Name = "picLightningBolt"
        Me.picLightningBolt.Size = New System.Drawing.Size(8, 8)
        Me.picLightningBolt.TabIndex = 22
        Me.picLightningBolt.TabStop = False
        '
        'picHeavyBridge
        '
        Me.picHeavyBridge.Image = CType(resources.GetObject("picHeavyBridge.Image"), System.Drawing.Image)
        Me.picHeavyBridge.Location = New System.Drawing.Point(141, 41)
        Me.picHeavyBridge.Name = "picHeavyBridge"
        Me.picHeavyBridge.Size = New System.Drawing.Size(16, 16)
        Me.picHeavyBridge.TabIndex = 21
        Me.picHeavyBridge.TabStop = False
        '
        'picBridge
        '
        Me.picBridge.Image = CType(resources.GetObject("picBridge.Image"), System.Drawing.Image)
        Me.picBridge.Location = New System.Drawing.Point(117, 41)
        Me.picBridge.Name = "picBridge"
        Me.picBridge.Size = New System.Drawing.Size(16, 16)
        Me.picBridge.TabIndex = 20
        Me.picBridge.TabStop = False
        '
        'picSmallBridge
        '
        Me.picSmallBridge.Image = CType(resources.GetObject("picSmallBridge.Image"), System.Drawing.Image)
        Me.picSmallBridge.Location = New System.Drawing.Point(93, 41)
        Me.picSmallBridge.Name = "picSmallBridge"
        Me.picSmallBridge.Size = New System.Drawing.Size(16, 16)
        Me.picSmallBridge.TabIndex = 19
        Me.picSmallBridge.TabStop = False
        '
        'picTempBridge
        '
        Me.picTempBridge.Image = CType(resources.GetObject("picTempBridge.Image"), System.Drawing.Image)
        Me.picTempBridge.Location = New System.Drawing.Point(69, 41)
        Me.picTempBridge.Name = "picTempBridge"
        Me.picTempBridge.Size = New System.Drawing.Size(16, 16)
        Me.picTempBridge.TabIndex = 18
        Me.picTempBridge.TabStop = False
        '
        'picEnemyDead
        '
        Me.picEnemyDead.Image = CType(resources.GetObject("picEnemyDead.Image"), System.Drawing.Image)
        Me.picEnemyDead.Location = New System.Drawing.Point(170, 10)
        Me.picEnemyDead.Name = "picEnemyDead"
        Me.picEnemyDead.Size = New System.Drawing.Size(25, 25)
        Me.picEnemyDead.TabIndex = 15
        Me.picEnemyDead.TabStop = False
        '
        'picFriendlyDead
        '
        Me.picFriendlyDead.Image = CType(resources.GetObject("picFriendlyDead.Image"), System.Drawing.Image)
        Me.picFriendlyDead.Location = New System.Drawing.Point(139, 9)
        Me.picFriendlyDead.Name = "picFriendlyDead"
        Me.picFriendlyDead.Size = New System.Drawing.Size(25, 26)
        Me.picFriendlyDead.TabIndex = 14
        Me.picFriendlyDead.TabStop = False
        '
        'picBlast
        '
        Me.picBlast.Image = CType(resources.GetObject("picBlast.Image"), System.Drawing.Image)
        Me.picBlast.Location = New System.Drawing.Point(63, 3)
        Me.picBlast.Name = "picBlast"
        Me.picBlast.Size = New System.Drawing.Size(32, 32)
        Me.picBlast.TabIndex = 13
        Me.picBlast.TabStop = False
        '
        'picBlankImage
        '
        Me.picBlankImage.Image = CType(resources.GetObject("picBlankImage.Image"), System.Drawing.Image)
        Me.picBlankImage.Location = New System.Drawing.Point(101, 3)
        Me.picBlankImage.Name = "picBlankImage"
        Me.picBlankImage.Size = New System.Drawing.Size(32, 32)
        Me.picBlankImage.TabIndex = 12
        Me.picBlankImage.TabStop = False
        '
        'picUnknownImage
        '
        Me.picUnknownImage.Image = CType(resources.GetObject("picUnknownImage.Image"), System.Drawing.Image)
        Me.picUnknownImage.Location = New System.Drawing.Point(3, 3)
        Me.picUnknownImage.Name = "picUnknownImage"
        Me.picUnknownImage.Size = New System.Drawing.Size(32, 32)
        Me.picUnknownImage.TabIndex = 11
        Me.picUnknownImage.TabStop = False
        '
        'picBlastMapSmall
        '
        Me.picBlastMapSmall.Image = CType(resources.GetObject("picBlastMapSmall.Image"), System.Drawing.Image)
        Me.picBlastMapSmall.Location = New System.Drawing.Point(41, 19)
        Me.picBlastMapSmall.Name = "picBlastMapSmall"
        Me.picBlastMapSmall.Size = New System.Drawing.Size(16, 16)
        Me.picBlastMapSmall.TabIndex = 16
        Me.picBlastMapSmall.TabStop = False
        '
        'toolMainToolbar
        '
        Me.toolMainToolbar.BackColor = System.Drawing.Color.Transparent
        Me.toolMainToolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolMainToolbar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.toolMainToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnChitFilters, Me.btnBattlegroupSplit, Me.btnDeleteWaypoint, Me.btnReposition, Me.btnShowBattles, Me.ToolStripSeparator3, Me.btnShowLabels, Me.btnShowDeploymentZones, Me.btnShowObjectives, Me.btnBorders, Me.btnShowDisbanded, Me.ToolStripSeparator1, Me.btnShowScale, Me.btnZoom, Me.ToolStripSeparator2, Me.btnReplay, Me.prgReplayProgress, Me.lblCurrentReplayTime})
        Me.toolMainToolbar.Location = New System.Drawing.Point(0, 0)
        Me.toolMainToolbar.Name = "toolMainToolbar"
        Me.toolMainToolbar.Size = New System.Drawing.Size(592, 31)
        Me.toolMainToolbar.TabIndex = 3
        Me.toolMainToolbar.Text = "Main Tool"
        '
        'btnChitFilters
        '
        Me.btnChitFilters.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnChitFilters.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnShowZoC, Me.btnShowWaypoints, Me.btnShowDetection, Me.btnShowReinforcementRange, Me.btnShowAllChits, Me.mnuShowMinimal, Me.ChitSizeToolStripMenuItem, Me.DebugToolsToolStripMenuItem})
        Me.btnChitFilters.Image = CType(resources.GetObject("btnChitFilters.Image"), System.Drawing.Image)
        Me.btnChitFilters.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnChitFilters.Name = "btnChitFilters"
        Me.btnChitFilters.Size = New System.Drawing.Size(37, 28)
        Me.btnChitFilters.Text = "Chit Filters"
        '
        'btnShowZoC
        '
        Me.btnShowZoC.Image = CType(resources.GetObject("btnShowZoC.Image"), System.Drawing.Image)
        Me.btnShowZoC.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnShowZoC.Name = "btnShowZoC"
        Me.btnShowZoC.Size = New System.Drawing.Size(259, 22)
        Me.btnShowZoC.Text = "Showing All ZoC"
        Me.btnShowZoC.ToolTipText = "Show ZoC"
        '
        'btnShowWaypoints
        '
        Me.btnShowWaypoints.Image = CType(resources.GetObject("btnShowWaypoints.Image"), System.Drawing.Image)
        Me.btnShowWaypoints.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnShowWaypoints.Name = "btnShowWaypoints"
        Me.btnShowWaypoints.Size = New System.Drawing.Size(259, 22)
        Me.btnShowWaypoints.Text = "Showing All Waypoints"
        Me.btnShowWaypoints.ToolTipText = "Show Waypoints"
        '
        'btnShowDetection
        '
        Me.btnShowDetection.Image = CType(resources.GetObject("btnShowDetection.Image"), System.Drawing.Image)
        Me.btnShowDetection.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnShowDetection.Name = "btnShowDetection"
        Me.btnShowDetection.Size = New System.Drawing.Size(259, 22)
        Me.btnShowDetection.Text = "Showing All Detection Ranges"
        Me.btnShowDetection.ToolTipText = "Show Detection"
        '
        'btnShowReinforcementRange
        '
        Me.btnShowReinforcementRange.Image = CType(resources.GetObject("btnShowReinforcementRange.Image"), System.Drawing.Image)
        Me.btnShowReinforcementRange.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnShowReinforcementRange.Name = "btnShowReinforcementRange"
        Me.btnShowReinforcementRange.Size = New System.Drawing.Size(259, 22)
        Me.btnShowReinforcementRange.Text = "Showing All Reinforcement Ranges"
        '
        'btnShowAllChits
        '
        Me.btnShowAllChits.Image = CType(resources.GetObject("btnShowAllChits.Image"), System.Drawing.Image)
        Me.btnShowAllChits.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnShowAllChits.Name = "btnShowAllChits"
        Me.btnShowAllChits.Size = New System.Drawing.Size(259, 22)
        Me.btnShowAllChits.Text = "Showing All Chits"
        Me.btnShowAllChits.ToolTipText = "Show All Chits"
        '
        'mnuShowMinimal
        '
        Me.mnuShowMinimal.Name = "mnuShowMinimal"
        Me.mnuShowMinimal.Size = New System.Drawing.Size(259, 22)
        Me.mnuShowMinimal.Text = "Show Minimal"
        '
        'ChitSizeToolStripMenuItem
        '
        Me.ChitSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNormalIcon, Me.mnuMediumIcon, Me.mnuSmallIcon})
        Me.ChitSizeToolStripMenuItem.Name = "ChitSizeToolStripMenuItem"
        Me.ChitSizeToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ChitSizeToolStripMenuItem.Text = "Chit Size"
        '
        'mnuNormalIcon
        '
        Me.mnuNormalIcon.Name = "mnuNormalIcon"
        Me.mnuNormalIcon.Size = New System.Drawing.Size(153, 22)
        Me.mnuNormalIcon.Text = "Normal (100%)"
        '
        'mnuMediumIcon
        '
        Me.mnuMediumIcon.Name = "mnuMediumIcon"
        Me.mnuMediumIcon.Size = New System.Drawing.Size(153, 22)
        Me.mnuMediumIcon.Text = "Medium (75%)"
        '
        'mnuSmallIcon
        '
        Me.mnuSmallIcon.Name = "mnuSmallIcon"
        Me.mnuSmallIcon.Size = New System.Drawing.Size(153, 22)
        Me.mnuSmallIcon.Text = "Small (50%)"
        '
        'DebugToolsToolStripMenuItem
        '
        Me.DebugToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCombatRange, Me.mnuDetectionRange, Me.mnuDetectionLevels})
        Me.DebugToolsToolStripMenuItem.Name = "DebugToolsToolStripMenuItem"
        Me.DebugToolsToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.DebugToolsToolStripMenuItem.Text = "<Debug Tools>"
        Me.DebugToolsToolStripMenuItem.Visible = False
        '
        'mnuCombatRange
        '
        Me.mnuCombatRange.Name = "mnuCombatRange"
        Me.mnuCombatRange.Size = New System.Drawing.Size(161, 22)
        Me.mnuCombatRange.Text = "Combat Range"
        '
        'mnuDetectionRange
        '
        Me.mnuDetectionRange.Name = "mnuDetectionRange"
        Me.mnuDetectionRange.Size = New System.Drawing.Size(161, 22)
        Me.mnuDetectionRange.Text = "Detection Range"
        '
        'mnuDetectionLevels
        '
        Me.mnuDetectionLevels.Name = "mnuDetectionLevels"
        Me.mnuDetectionLevels.Size = New System.Drawing.Size(161, 22)
        Me.mnuDetectionLevels.Text = "Detection Levels"
        '
        'btnBattlegroupSplit
        '
        Me.btnBattlegroupSplit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBattlegroupSplit.Image = CType(resources.GetObject("btnBattlegroupSplit.Image"), System.Drawing.Image)
        Me.btnBattlegroupSplit.ImageTransparentColor = System.Drawing.Color.White
        Me.btnBattlegroupSplit.Name = "btnBattlegroupSplit"
        Me.btnBattlegroupSplit.Size = New System.Drawing.Size(28, 28)
        Me.btnBattlegroupSplit.Text = "Battlegroup Split"
        '
        'btnDeleteWaypoint
        '
        Me.btnDeleteWaypoint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteWaypoint.Image = CType(resources.GetObject("btnDeleteWaypoint.Image"), System.Drawing.Image)
        Me.btnDeleteWaypoint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteWaypoint.Name = "btnDeleteWaypoint"
        Me.btnDeleteWaypoint.Size = New System.Drawing.Size(28, 28)
        Me.btnDeleteWaypoint.Text = "Delete Waypoint"
        Me.btnDeleteWaypoint.ToolTipText = "Delete Waypoint"
        '
        'btnReposition
        '
        Me.btnReposition.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnReposition.Image = CType(resources.GetObject("btnReposition.Image"), System.Drawing.Image)
        Me.btnReposition.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReposition.Name = "btnReposition"
        Me.btnReposition.Size = New System.Drawing.Size(28, 28)
        Me.btnReposition.Text = "Reposition BG"
        '
        'btnShowBattles
        '
        Me.btnShowBattles.Checked = True
        Me.btnShowBattles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnShowBattles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnShowBattles.Image = CType(resources.GetObject("btnShowBattles.Image"), System.Drawing.Image)
        Me.btnShowBattles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowBattles.Name = "btnShowBattles"
        Me.btnShowBattles.Size = New System.Drawing.Size(28, 28)
        Me.btnShowBattles.Text = "Battles"
        Me.btnShowBattles.ToolTipText = "Show Battles"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'btnShowLabels
        '
        Me.btnShowLabels.Checked = True
        Me.btnShowLabels.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnShowLabels.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnShowLabels.Image = CType(resources.GetObject("btnShowLabels.Image"), System.Drawing.Image)
        Me.btnShowLabels.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowLabels.Name = "btnShowLabels"
        Me.btnShowLabels.Size = New System.Drawing.Size(28, 28)
        Me.btnShowLabels.Text = "Labels"
        Me.btnShowLabels.ToolTipText = "Show Labels"
        '
        'btnShowDeploymentZones
        '
        Me.btnShowDeploymentZones.Checked = True
        Me.btnShowDeploymentZones.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnShowDeploymentZones.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnShowDeploymentZones.Image = CType(resources.GetObject("btnShowDeploymentZones.Image"), System.Drawing.Image)
        Me.btnShowDeploymentZones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowDeploymentZones.Name = "btnShowDeploymentZones"
        Me.btnShowDeploymentZones.Size = New System.Drawing.Size(28, 28)
        Me.btnShowDeploymentZones.Text = "Deployment Zones"
        Me.btnShowDeploymentZones.ToolTipText = "Show Deployment Zones"
        '
        'btnShowObjectives
        '
        Me.btnShowObjectives.Checked = True
        Me.btnShowObjectives.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnShowObjectives.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnShowObjectives.Image = CType(resources.GetObject("btnShowObjectives.Image"), System.Drawing.Image)
        Me.btnShowObjectives.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowObjectives.Name = "btnShowObjectives"
        Me.btnShowObjectives.Size = New System.Drawing.Size(28, 28)
        Me.btnShowObjectives.Text = "Objectives"
        Me.btnShowObjectives.ToolTipText = "Show Objectives"
        '
        'btnBorders
        '
        Me.btnBorders.Checked = True
        Me.btnBorders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnBorders.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBorders.Image = CType(resources.GetObject("btnBorders.Image"), System.Drawing.Image)
        Me.btnBorders.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorders.Name = "btnBorders"
        Me.btnBorders.Size = New System.Drawing.Size(28, 28)
        Me.btnBorders.Text = "Borders"
        Me.btnBorders.ToolTipText = "Show Borders"
        '
        'btnShowDisbanded
        '
        Me.btnShowDisbanded.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnShowDisbanded.Image = CType(resources.GetObject("btnShowDisbanded.Image"), System.Drawing.Image)
        Me.btnShowDisbanded.ImageTransparentColor = System.Drawing.Color.White
        Me.btnShowDisbanded.Name = "btnShowDisbanded"
        Me.btnShowDisbanded.Size = New System.Drawing.Size(28, 28)
        Me.btnShowDisbanded.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'btnShowScale
        '
        Me.btnShowScale.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnShowScale.Image = CType(resources.GetObject("btnShowScale.Image"), System.Drawing.Image)
        Me.btnShowScale.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowScale.Name = "btnShowScale"
        Me.btnShowScale.Size = New System.Drawing.Size(28, 28)
        Me.btnShowScale.Text = "Scale"
        Me.btnShowScale.ToolTipText = "Show Scale"
        '
        'btnZoom
        '
        Me.btnZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu150Zoom, Me.mnu120zoom, Me.mnu110zoom, Me.mnu100zoom, Me.mnu90zoom, Me.mnu80zoom, Me.mnu75zoom})
        Me.btnZoom.Image = CType(resources.GetObject("btnZoom.Image"), System.Drawing.Image)
        Me.btnZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoom.Name = "btnZoom"
        Me.btnZoom.Size = New System.Drawing.Size(40, 28)
        Me.btnZoom.Text = "Zoom"
        Me.btnZoom.Visible = False
        '
        'mnu150Zoom
        '
        Me.mnu150Zoom.Name = "mnu150Zoom"
        Me.mnu150Zoom.Size = New System.Drawing.Size(102, 22)
        Me.mnu150Zoom.Tag = "1.5"
        Me.mnu150Zoom.Text = "150%"
        '
        'mnu120zoom
        '
        Me.mnu120zoom.Name = "mnu120zoom"
        Me.mnu120zoom.Size = New System.Drawing.Size(102, 22)
        Me.mnu120zoom.Tag = "1.2"
        Me.mnu120zoom.Text = "120%"
        '
        'mnu110zoom
        '
        Me.mnu110zoom.Name = "mnu110zoom"
        Me.mnu110zoom.Size = New System.Drawing.Size(102, 22)
        Me.mnu110zoom.Tag = "1.1"
        Me.mnu110zoom.Text = "110%"
        '
        'mnu100zoom
        '
        Me.mnu100zoom.Name = "mnu100zoom"
        Me.mnu100zoom.Size = New System.Drawing.Size(102, 22)
        Me.mnu100zoom.Tag = "1"
        Me.mnu100zoom.Text = "100%"
        '
        'mnu90zoom
        '
        Me.mnu90zoom.Name = "mnu90zoom"
        Me.mnu90zoom.Size = New System.Drawing.Size(102, 22)
        Me.mnu90zoom.Tag = "0.9"
        Me.mnu90zoom.Text = "90%"
        '
        'mnu80zoom
        '
        Me.mnu80zoom.Name = "mnu80zoom"
        Me.mnu80zoom.Size = New System.Drawing.Size(102, 22)
        Me.mnu80zoom.Tag = "0.8"
        Me.mnu80zoom.Text = "80%"
        '
        'mnu75zoom
        '
        Me.mnu75zoom.Name = "mnu75zoom"
        Me.mnu75zoom.Size = New System.Drawing.Size(102, 22)
        Me.mnu75zoom.Tag = "0.75"
        Me.mnu75zoom.Text = "75%"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'btnReplay
        '
        Me.btnReplay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnReplay.Image = CType(resources.GetObject("btnReplay.Image"), System.Drawing.Image)
        Me.btnReplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReplay.Name = "btnReplay"
        Me.btnReplay.Size = New System.Drawing.Size(28, 28)
        Me.btnReplay.Text = "Replay"
        Me.btnReplay.ToolTipText = "Start/Stop Replay"
        '
        'prgReplayProgress
        '
        Me.prgReplayProgress.Maximum = 50
        Me.prgReplayProgress.Name = "prgReplayProgress"
        Me.prgReplayProgress.Size = New System.Drawing.Size(100, 28)
        Me.prgReplayProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgReplayProgress.Value = 45
        '
        'lblCurrentReplayTime
        '
        Me.lblCurrentReplayTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentReplayTime.Name = "lblCurrentReplayTime"
        Me.lblCurrentReplayTime.Size = New System.Drawing.Size(65, 28)
        Me.lblCurrentReplayTime.Text = "[00:00:00]"
        Me.lblCurrentReplayTime.ToolTipText = "Replay Time"
        '
        'imlToolbarImages
        '
        Me.imlToolbarImages.ImageStream = CType(resources.GetObject("imlToolbarImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarImages.TransparentColor = System.Drawing.Color.Magenta
        Me.imlToolbarImages.Images.SetKeyName(0, "LOSFilterAll.bmp")
        Me.imlToolbarImages.Images.SetKeyName(1, "LOSFilterSelected.bmp")
        '
        'mnuUnits
        '
        Me.mnuUnits.Name = "mnuUnits"
        Me.mnuUnits.Size = New System.Drawing.Size(61, 4)
        '
        'tmrReplay
        '
        Me.tmrReplay.Interval = 250
        '
        'ctlCampaignerMapControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.Controls.Add(Me.toolMainToolbar)
        Me.Controls.Add(Me.pnlBorder)
        Me.Controls.Add(Me.pnlImages)
        Me.Name = "ctlCampaignerMapControl"
        Me.Size = New System.Drawing.Size(592, 383)
        Me.pnlBorder.ResumeLayout(False)
        Me.pnlBorder.PerformLayout()
        CType(Me.picAcutalMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImages.ResumeLayout(False)
        CType(Me.picDisbanded, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectedSkull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInactiveRule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLightningBolt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeavyBridge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBridge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSmallBridge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTempBridge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEnemyDead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFriendlyDead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBlast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBlankImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUnknownImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBlastMapSmall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolMainToolbar.ResumeLayout(False)
        Me.toolMainToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picAcutalMap As System.Windows.Forms.PictureBox
    Friend WithEvents pnlBorder As System.Windows.Forms.Panel
    Friend WithEvents pnlImages As System.Windows.Forms.Panel
    Friend WithEvents picEnemyDead As System.Windows.Forms.PictureBox
    Friend WithEvents picFriendlyDead As System.Windows.Forms.PictureBox
    Friend WithEvents picBlast As System.Windows.Forms.PictureBox
    Friend WithEvents picBlankImage As System.Windows.Forms.PictureBox
    Friend WithEvents picUnknownImage As System.Windows.Forms.PictureBox
    Friend WithEvents picBlastMapSmall As System.Windows.Forms.PictureBox
    Friend WithEvents picHeavyBridge As System.Windows.Forms.PictureBox
    Friend WithEvents picBridge As System.Windows.Forms.PictureBox
    Friend WithEvents picSmallBridge As System.Windows.Forms.PictureBox
    Friend WithEvents picTempBridge As System.Windows.Forms.PictureBox
    Friend WithEvents picLightningBolt As System.Windows.Forms.PictureBox
    Friend WithEvents toolMainToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents imlToolbarImages As System.Windows.Forms.ImageList
    Friend WithEvents btnChitFilters As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnShowZoC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnShowWaypoints As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnShowDetection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnShowAllChits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnShowLabels As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnShowDeploymentZones As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnShowObjectives As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBorders As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnShowScale As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDeleteWaypoint As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblCurrentReplayTime As System.Windows.Forms.ToolStripLabel
    Friend WithEvents prgReplayProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnZoom As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnu110zoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu150Zoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu100zoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu75zoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnBattlegroupSplit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnShowBattles As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnShowReinforcementRange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnits As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuShowMinimal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu120zoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu90zoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu80zoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrReplay As System.Windows.Forms.Timer
    Friend WithEvents btnReplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblTerrain As System.Windows.Forms.Label
    Friend WithEvents picInactiveRule As System.Windows.Forms.PictureBox
    Friend WithEvents ChitSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNormalIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMediumIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSmallIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebugToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCombatRange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDetectionRange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDetectionLevels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picSelectedSkull As System.Windows.Forms.PictureBox
    Friend WithEvents picDisbanded As System.Windows.Forms.PictureBox
    Friend WithEvents btnReposition As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnShowDisbanded As System.Windows.Forms.ToolStripButton

End Class
