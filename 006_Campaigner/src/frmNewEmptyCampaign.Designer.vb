Option Explicit On 

Imports cmplib01

Partial Class frmNewEmptyCampaign
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnSep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnView As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents chkOOBOnly As System.Windows.Forms.CheckBox
    Friend WithEvents lblMBGPV As System.Windows.Forms.Label
    Friend WithEvents btnFastEdit As System.Windows.Forms.ToolBarButton
    Friend WithEvents chkHaltOnNewDetection As System.Windows.Forms.CheckBox
    Friend WithEvents btnOpenTemplate As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSaveTemplate As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSepies As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblCombatRange As System.Windows.Forms.Label
    Friend WithEvents numCombatRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMaxBGPV As System.Windows.Forms.NumericUpDown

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
    Friend WithEvents CtlObjectDisplay1 As ctlObjectDisplay
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents dspDefined As ctlObjectDisplay
    Friend WithEvents tlbAddItems As System.Windows.Forms.ToolBar
    Friend WithEvents btnAddObjectiveType As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAddUnitType As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAddTokenType As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAddRule As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAddResource As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAddOrder As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSep As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents imlToolbarIcons As System.Windows.Forms.ImageList
    Friend WithEvents pnlMap As System.Windows.Forms.Panel
    Friend WithEvents lblMap As System.Windows.Forms.Label
    Friend WithEvents btnOpenMap As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewEmptyCampaign))
        Me.btnOK = New System.Windows.Forms.Button
        Me.tlbAddItems = New System.Windows.Forms.ToolBar
        Me.btnOpenTemplate = New System.Windows.Forms.ToolBarButton
        Me.btnSaveTemplate = New System.Windows.Forms.ToolBarButton
        Me.btnSepies = New System.Windows.Forms.ToolBarButton
        Me.btnAddObjectiveType = New System.Windows.Forms.ToolBarButton
        Me.btnAddUnitType = New System.Windows.Forms.ToolBarButton
        Me.btnAddTokenType = New System.Windows.Forms.ToolBarButton
        Me.btnSep = New System.Windows.Forms.ToolBarButton
        Me.btnAddRule = New System.Windows.Forms.ToolBarButton
        Me.btnAddResource = New System.Windows.Forms.ToolBarButton
        Me.btnAddOrder = New System.Windows.Forms.ToolBarButton
        Me.btnSep2 = New System.Windows.Forms.ToolBarButton
        Me.btnElementManager = New System.Windows.Forms.ToolBarButton
        Me.btnEditFactions = New System.Windows.Forms.ToolBarButton
        Me.btnAddDeploymentZone = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnView = New System.Windows.Forms.ToolBarButton
        Me.btnFastEdit = New System.Windows.Forms.ToolBarButton
        Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlMap = New System.Windows.Forms.Panel
        Me.lblMap = New System.Windows.Forms.Label
        Me.btnOpenMap = New System.Windows.Forms.Button
        Me.chkDemo = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNewCampaign = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtMaxTurns = New System.Windows.Forms.TextBox
        Me.cboTurnLength = New System.Windows.Forms.ComboBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnProperties = New System.Windows.Forms.Button
        Me.tabOptions = New System.Windows.Forms.TabControl
        Me.tabMap = New System.Windows.Forms.TabPage
        Me.lblMapheight = New System.Windows.Forms.Label
        Me.lblMapWidth = New System.Windows.Forms.Label
        Me.tabGameOptions = New System.Windows.Forms.TabPage
        Me.chkHaltOnNewDetection = New System.Windows.Forms.CheckBox
        Me.lblMBGPV = New System.Windows.Forms.Label
        Me.numMaxBGPV = New System.Windows.Forms.NumericUpDown
        Me.chkOOBOnly = New System.Windows.Forms.CheckBox
        Me.chkUseZOC = New System.Windows.Forms.CheckBox
        Me.chkAllowReinforcements = New System.Windows.Forms.CheckBox
        Me.chkAllowPlayerManageChits = New System.Windows.Forms.CheckBox
        Me.tabDescription = New System.Windows.Forms.TabPage
        Me.txtCampaignDescription = New System.Windows.Forms.TextBox
        Me.imlTabPageImages = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dspDefined = New ctlObjectDisplay
        Me.lblCombatRange = New System.Windows.Forms.Label
        Me.numCombatRange = New System.Windows.Forms.NumericUpDown
        Me.tabOptions.SuspendLayout()
        Me.tabMap.SuspendLayout()
        Me.tabGameOptions.SuspendLayout()
        CType(Me.numMaxBGPV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDescription.SuspendLayout()
        CType(Me.numCombatRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(424, 545)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'tlbAddItems
        '
        Me.tlbAddItems.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbAddItems.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnOpenTemplate, Me.btnSaveTemplate, Me.btnSepies, Me.btnAddObjectiveType, Me.btnAddUnitType, Me.btnAddTokenType, Me.btnSep, Me.btnAddRule, Me.btnAddResource, Me.btnAddOrder, Me.btnSep2, Me.btnElementManager, Me.btnEditFactions, Me.btnAddDeploymentZone, Me.ToolBarButton1, Me.btnView, Me.btnFastEdit})
        Me.tlbAddItems.DropDownArrows = True
        Me.tlbAddItems.ImageList = Me.imlToolbarIcons
        Me.tlbAddItems.Location = New System.Drawing.Point(0, 0)
        Me.tlbAddItems.Name = "tlbAddItems"
        Me.tlbAddItems.ShowToolTips = True
        Me.tlbAddItems.Size = New System.Drawing.Size(512, 42)
        Me.tlbAddItems.TabIndex = 5
        '
        'btnOpenTemplate
        '
        Me.btnOpenTemplate.ImageIndex = 10
        Me.btnOpenTemplate.Name = "btnOpenTemplate"
        Me.btnOpenTemplate.Tag = "btnopentemplate"
        Me.btnOpenTemplate.Text = "Open"
        '
        'btnSaveTemplate
        '
        Me.btnSaveTemplate.ImageIndex = 11
        Me.btnSaveTemplate.Name = "btnSaveTemplate"
        Me.btnSaveTemplate.Tag = "btnsavetemplate"
        Me.btnSaveTemplate.Text = "Save"
        Me.btnSaveTemplate.ToolTipText = "Save as Template"
        '
        'btnSepies
        '
        Me.btnSepies.Name = "btnSepies"
        Me.btnSepies.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnAddObjectiveType
        '
        Me.btnAddObjectiveType.ImageIndex = 0
        Me.btnAddObjectiveType.Name = "btnAddObjectiveType"
        Me.btnAddObjectiveType.Tag = "btnaddobjectivetype"
        Me.btnAddObjectiveType.Text = "Installation"
        '
        'btnAddUnitType
        '
        Me.btnAddUnitType.ImageIndex = 1
        Me.btnAddUnitType.Name = "btnAddUnitType"
        Me.btnAddUnitType.Tag = "btnaddunittype"
        Me.btnAddUnitType.Text = "Unit"
        '
        'btnAddTokenType
        '
        Me.btnAddTokenType.ImageIndex = 2
        Me.btnAddTokenType.Name = "btnAddTokenType"
        Me.btnAddTokenType.Tag = "btnaddtokentype"
        Me.btnAddTokenType.Text = "Token"
        Me.btnAddTokenType.Visible = False
        '
        'btnSep
        '
        Me.btnSep.Name = "btnSep"
        Me.btnSep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnAddRule
        '
        Me.btnAddRule.ImageIndex = 3
        Me.btnAddRule.Name = "btnAddRule"
        Me.btnAddRule.Tag = "btnaddrule"
        Me.btnAddRule.Text = "Rule"
        '
        'btnAddResource
        '
        Me.btnAddResource.ImageIndex = 4
        Me.btnAddResource.Name = "btnAddResource"
        Me.btnAddResource.Tag = "btnaddresource"
        Me.btnAddResource.Text = "Resource"
        '
        'btnAddOrder
        '
        Me.btnAddOrder.ImageIndex = 5
        Me.btnAddOrder.Name = "btnAddOrder"
        Me.btnAddOrder.Tag = "btnaddorder"
        Me.btnAddOrder.Text = "Order"
        Me.btnAddOrder.Visible = False
        '
        'btnSep2
        '
        Me.btnSep2.Name = "btnSep2"
        Me.btnSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnElementManager
        '
        Me.btnElementManager.ImageIndex = 7
        Me.btnElementManager.Name = "btnElementManager"
        Me.btnElementManager.Tag = "btnelementmanager"
        Me.btnElementManager.Text = "Elements"
        '
        'btnEditFactions
        '
        Me.btnEditFactions.ImageIndex = 6
        Me.btnEditFactions.Name = "btnEditFactions"
        Me.btnEditFactions.Tag = "btneditfactions"
        Me.btnEditFactions.Text = "Faction"
        '
        'btnAddDeploymentZone
        '
        Me.btnAddDeploymentZone.Name = "btnAddDeploymentZone"
        Me.btnAddDeploymentZone.Tag = "btnadddeploymentzone"
        Me.btnAddDeploymentZone.Text = "Add Dep"
        Me.btnAddDeploymentZone.ToolTipText = "Allows a player to place a user defined deployment zone freely"
        Me.btnAddDeploymentZone.Visible = False
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnView
        '
        Me.btnView.ImageIndex = 8
        Me.btnView.Name = "btnView"
        Me.btnView.Tag = "btnView"
        Me.btnView.Text = "View"
        '
        'btnFastEdit
        '
        Me.btnFastEdit.ImageIndex = 9
        Me.btnFastEdit.Name = "btnFastEdit"
        Me.btnFastEdit.Tag = "btnfedit"
        Me.btnFastEdit.Text = "F. Edit"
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
        Me.imlToolbarIcons.Images.SetKeyName(8, "iocSpreadsheet.ico")
        Me.imlToolbarIcons.Images.SetKeyName(9, "fedit.bmp")
        Me.imlToolbarIcons.Images.SetKeyName(10, "database_16.ico")
        Me.imlToolbarIcons.Images.SetKeyName(11, "importdata_16.ico")
        '
        'pnlMap
        '
        Me.pnlMap.BackColor = System.Drawing.Color.DimGray
        Me.pnlMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMap.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.pnlMap.Location = New System.Drawing.Point(8, 24)
        Me.pnlMap.Name = "pnlMap"
        Me.pnlMap.Size = New System.Drawing.Size(216, 161)
        Me.pnlMap.TabIndex = 6
        '
        'lblMap
        '
        Me.lblMap.AutoSize = True
        Me.lblMap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMap.ForeColor = System.Drawing.Color.Black
        Me.lblMap.Location = New System.Drawing.Point(8, 196)
        Me.lblMap.Name = "lblMap"
        Me.lblMap.Size = New System.Drawing.Size(68, 13)
        Me.lblMap.TabIndex = 7
        Me.lblMap.Text = "Theater Map"
        '
        'btnOpenMap
        '
        Me.btnOpenMap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenMap.Image = CType(resources.GetObject("btnOpenMap.Image"), System.Drawing.Image)
        Me.btnOpenMap.Location = New System.Drawing.Point(8, 0)
        Me.btnOpenMap.Name = "btnOpenMap"
        Me.btnOpenMap.Size = New System.Drawing.Size(32, 24)
        Me.btnOpenMap.TabIndex = 8
        '
        'chkDemo
        '
        Me.chkDemo.Checked = True
        Me.chkDemo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDemo.Enabled = False
        Me.chkDemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDemo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDemo.Location = New System.Drawing.Point(8, 8)
        Me.chkDemo.Name = "chkDemo"
        Me.chkDemo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDemo.Size = New System.Drawing.Size(160, 24)
        Me.chkDemo.TabIndex = 9
        Me.chkDemo.Text = "Demo Game"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Game Name"
        '
        'txtNewCampaign
        '
        Me.txtNewCampaign.Location = New System.Drawing.Point(88, 69)
        Me.txtNewCampaign.Name = "txtNewCampaign"
        Me.txtNewCampaign.Size = New System.Drawing.Size(160, 20)
        Me.txtNewCampaign.TabIndex = 11
        Me.txtNewCampaign.Text = "New Campaign"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(8, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Basic Game Data"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Turn Length"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Max Turns"
        '
        'txtMaxTurns
        '
        Me.txtMaxTurns.Location = New System.Drawing.Point(88, 136)
        Me.txtMaxTurns.Name = "txtMaxTurns"
        Me.txtMaxTurns.Size = New System.Drawing.Size(160, 20)
        Me.txtMaxTurns.TabIndex = 16
        Me.txtMaxTurns.Text = "10"
        '
        'cboTurnLength
        '
        Me.cboTurnLength.Items.AddRange(New Object() {"Five Minutes", "Fifteen Minutes", "Half Hour", "One Hour", "Half Day", "One Day", "One Week", "One Month"})
        Me.cboTurnLength.Location = New System.Drawing.Point(88, 104)
        Me.cboTurnLength.Name = "cboTurnLength"
        Me.cboTurnLength.Size = New System.Drawing.Size(160, 21)
        Me.cboTurnLength.TabIndex = 17
        Me.cboTurnLength.Text = "One Hour"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(472, 507)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(32, 23)
        Me.btnDelete.TabIndex = 18
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnProperties
        '
        Me.btnProperties.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProperties.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProperties.Image = CType(resources.GetObject("btnProperties.Image"), System.Drawing.Image)
        Me.btnProperties.Location = New System.Drawing.Point(441, 507)
        Me.btnProperties.Name = "btnProperties"
        Me.btnProperties.Size = New System.Drawing.Size(32, 23)
        Me.btnProperties.TabIndex = 19
        Me.btnProperties.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabOptions
        '
        Me.tabOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tabOptions.Controls.Add(Me.tabMap)
        Me.tabOptions.Controls.Add(Me.tabGameOptions)
        Me.tabOptions.Controls.Add(Me.tabDescription)
        Me.tabOptions.Location = New System.Drawing.Point(8, 168)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.Size = New System.Drawing.Size(248, 337)
        Me.tabOptions.TabIndex = 21
        '
        'tabMap
        '
        Me.tabMap.Controls.Add(Me.lblMapheight)
        Me.tabMap.Controls.Add(Me.lblMapWidth)
        Me.tabMap.Controls.Add(Me.pnlMap)
        Me.tabMap.Controls.Add(Me.btnOpenMap)
        Me.tabMap.Controls.Add(Me.lblMap)
        Me.tabMap.Location = New System.Drawing.Point(4, 22)
        Me.tabMap.Name = "tabMap"
        Me.tabMap.Size = New System.Drawing.Size(240, 311)
        Me.tabMap.TabIndex = 0
        Me.tabMap.Text = "Map"
        '
        'lblMapheight
        '
        Me.lblMapheight.Location = New System.Drawing.Point(16, 240)
        Me.lblMapheight.Name = "lblMapheight"
        Me.lblMapheight.Size = New System.Drawing.Size(192, 16)
        Me.lblMapheight.TabIndex = 10
        Me.lblMapheight.Text = "Height: "
        '
        'lblMapWidth
        '
        Me.lblMapWidth.Location = New System.Drawing.Point(16, 216)
        Me.lblMapWidth.Name = "lblMapWidth"
        Me.lblMapWidth.Size = New System.Drawing.Size(200, 16)
        Me.lblMapWidth.TabIndex = 9
        Me.lblMapWidth.Text = "Width: "
        '
        'tabGameOptions
        '
        Me.tabGameOptions.Controls.Add(Me.numCombatRange)
        Me.tabGameOptions.Controls.Add(Me.lblCombatRange)
        Me.tabGameOptions.Controls.Add(Me.chkHaltOnNewDetection)
        Me.tabGameOptions.Controls.Add(Me.lblMBGPV)
        Me.tabGameOptions.Controls.Add(Me.numMaxBGPV)
        Me.tabGameOptions.Controls.Add(Me.chkOOBOnly)
        Me.tabGameOptions.Controls.Add(Me.chkUseZOC)
        Me.tabGameOptions.Controls.Add(Me.chkAllowReinforcements)
        Me.tabGameOptions.Controls.Add(Me.chkAllowPlayerManageChits)
        Me.tabGameOptions.Controls.Add(Me.chkDemo)
        Me.tabGameOptions.Location = New System.Drawing.Point(4, 22)
        Me.tabGameOptions.Name = "tabGameOptions"
        Me.tabGameOptions.Size = New System.Drawing.Size(240, 311)
        Me.tabGameOptions.TabIndex = 1
        Me.tabGameOptions.Text = "Options"
        '
        'chkHaltOnNewDetection
        '
        Me.chkHaltOnNewDetection.Checked = True
        Me.chkHaltOnNewDetection.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHaltOnNewDetection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHaltOnNewDetection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHaltOnNewDetection.Location = New System.Drawing.Point(8, 164)
        Me.chkHaltOnNewDetection.Name = "chkHaltOnNewDetection"
        Me.chkHaltOnNewDetection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHaltOnNewDetection.Size = New System.Drawing.Size(184, 24)
        Me.chkHaltOnNewDetection.TabIndex = 29
        Me.chkHaltOnNewDetection.Text = "Halt on New Detection"
        '
        'lblMBGPV
        '
        Me.lblMBGPV.AutoSize = True
        Me.lblMBGPV.Location = New System.Drawing.Point(5, 203)
        Me.lblMBGPV.Name = "lblMBGPV"
        Me.lblMBGPV.Size = New System.Drawing.Size(102, 13)
        Me.lblMBGPV.TabIndex = 28
        Me.lblMBGPV.Text = "Max BG Point Value"
        '
        'numMaxBGPV
        '
        Me.numMaxBGPV.Location = New System.Drawing.Point(26, 220)
        Me.numMaxBGPV.Maximum = New Decimal(New Integer() {32000, 0, 0, 0})
        Me.numMaxBGPV.Name = "numMaxBGPV"
        Me.numMaxBGPV.Size = New System.Drawing.Size(120, 20)
        Me.numMaxBGPV.TabIndex = 27
        Me.numMaxBGPV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkOOBOnly
        '
        Me.chkOOBOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOOBOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOOBOnly.Location = New System.Drawing.Point(8, 38)
        Me.chkOOBOnly.Name = "chkOOBOnly"
        Me.chkOOBOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOOBOnly.Size = New System.Drawing.Size(160, 24)
        Me.chkOOBOnly.TabIndex = 26
        Me.chkOOBOnly.Text = "Allow Only Order Of Battle"
        '
        'chkUseZOC
        '
        Me.chkUseZOC.Checked = True
        Me.chkUseZOC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseZOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseZOC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseZOC.Location = New System.Drawing.Point(8, 130)
        Me.chkUseZOC.Name = "chkUseZOC"
        Me.chkUseZOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseZOC.Size = New System.Drawing.Size(184, 24)
        Me.chkUseZOC.TabIndex = 25
        Me.chkUseZOC.Text = "Use Zones Of Control"
        '
        'chkAllowReinforcements
        '
        Me.chkAllowReinforcements.Checked = True
        Me.chkAllowReinforcements.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllowReinforcements.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowReinforcements.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAllowReinforcements.Location = New System.Drawing.Point(8, 100)
        Me.chkAllowReinforcements.Name = "chkAllowReinforcements"
        Me.chkAllowReinforcements.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAllowReinforcements.Size = New System.Drawing.Size(184, 24)
        Me.chkAllowReinforcements.TabIndex = 23
        Me.chkAllowReinforcements.Text = "Allow Reinforcements"
        '
        'chkAllowPlayerManageChits
        '
        Me.chkAllowPlayerManageChits.Checked = True
        Me.chkAllowPlayerManageChits.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllowPlayerManageChits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowPlayerManageChits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAllowPlayerManageChits.Location = New System.Drawing.Point(8, 68)
        Me.chkAllowPlayerManageChits.Name = "chkAllowPlayerManageChits"
        Me.chkAllowPlayerManageChits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAllowPlayerManageChits.Size = New System.Drawing.Size(184, 24)
        Me.chkAllowPlayerManageChits.TabIndex = 21
        Me.chkAllowPlayerManageChits.Text = "Allow Players To Manage Chits"
        '
        'tabDescription
        '
        Me.tabDescription.Controls.Add(Me.txtCampaignDescription)
        Me.tabDescription.Location = New System.Drawing.Point(4, 22)
        Me.tabDescription.Name = "tabDescription"
        Me.tabDescription.Size = New System.Drawing.Size(240, 311)
        Me.tabDescription.TabIndex = 2
        Me.tabDescription.Text = "Description"
        '
        'txtCampaignDescription
        '
        Me.txtCampaignDescription.Location = New System.Drawing.Point(8, 8)
        Me.txtCampaignDescription.Multiline = True
        Me.txtCampaignDescription.Name = "txtCampaignDescription"
        Me.txtCampaignDescription.Size = New System.Drawing.Size(224, 280)
        Me.txtCampaignDescription.TabIndex = 0
        Me.txtCampaignDescription.Text = "Enter Campaign Description"
        '
        'imlTabPageImages
        '
        Me.imlTabPageImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlTabPageImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlTabPageImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(8, 533)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(496, 8)
        Me.Panel1.TabIndex = 22
        '
        'dspDefined
        '
        Me.dspDefined.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dspDefined.Location = New System.Drawing.Point(264, 48)
        Me.dspDefined.Name = "dspDefined"
        Me.dspDefined.ShowLowerGrid = True
        Me.dspDefined.Size = New System.Drawing.Size(248, 457)
        Me.dspDefined.TabIndex = 4
        '
        'lblCombatRange
        '
        Me.lblCombatRange.AutoSize = True
        Me.lblCombatRange.Location = New System.Drawing.Point(5, 246)
        Me.lblCombatRange.Name = "lblCombatRange"
        Me.lblCombatRange.Size = New System.Drawing.Size(78, 13)
        Me.lblCombatRange.TabIndex = 30
        Me.lblCombatRange.Text = "Combat Range"
        '
        'numCombatRange
        '
        Me.numCombatRange.Location = New System.Drawing.Point(26, 262)
        Me.numCombatRange.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.numCombatRange.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.numCombatRange.Name = "numCombatRange"
        Me.numCombatRange.Size = New System.Drawing.Size(120, 20)
        Me.numCombatRange.TabIndex = 31
        Me.numCombatRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numCombatRange.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'frmNewEmptyCampaign
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(512, 575)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tabOptions)
        Me.Controls.Add(Me.btnProperties)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.cboTurnLength)
        Me.Controls.Add(Me.txtMaxTurns)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNewCampaign)
        Me.Controls.Add(Me.tlbAddItems)
        Me.Controls.Add(Me.dspDefined)
        Me.Controls.Add(Me.btnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNewEmptyCampaign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Main Editor"
        Me.tabOptions.ResumeLayout(False)
        Me.tabMap.ResumeLayout(False)
        Me.tabMap.PerformLayout()
        Me.tabGameOptions.ResumeLayout(False)
        Me.tabGameOptions.PerformLayout()
        CType(Me.numMaxBGPV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDescription.ResumeLayout(False)
        Me.tabDescription.PerformLayout()
        CType(Me.numCombatRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkDemo As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAddDeploymentZone As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtNewCampaign As System.Windows.Forms.TextBox
    Friend WithEvents cboTurnLength As System.Windows.Forms.ComboBox
    Friend WithEvents btnEditFactions As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProperties As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents txtMaxTurns As System.Windows.Forms.TextBox
    Friend WithEvents btnElementManager As System.Windows.Forms.ToolBarButton
    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents tabMap As System.Windows.Forms.TabPage
    Friend WithEvents tabGameOptions As System.Windows.Forms.TabPage
    Friend WithEvents imlTabPageImages As System.Windows.Forms.ImageList
    Friend WithEvents chkAllowPlayerManageChits As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkAllowReinforcements As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseZOC As System.Windows.Forms.CheckBox
    Friend WithEvents lblMapWidth As System.Windows.Forms.Label
    Friend WithEvents lblMapheight As System.Windows.Forms.Label
    Friend WithEvents tabDescription As System.Windows.Forms.TabPage
    Friend WithEvents txtCampaignDescription As System.Windows.Forms.TextBox
End Class
