Partial Class frmChitProperties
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

    Friend WithEvents numSuggestedPV As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbSugPV As System.Windows.Forms.Label
    Friend WithEvents picOwner As System.Windows.Forms.PictureBox
    Friend WithEvents lblIcons As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents numReinforcementRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblReinforcementRange As System.Windows.Forms.Label
    Friend WithEvents lblMovementRate As System.Windows.Forms.Label
    Friend WithEvents btnC1 As System.Windows.Forms.Button
    Friend WithEvents pnlCommon As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lstObjectiveResources As System.Windows.Forms.ListBox
    Friend WithEvents lblRules As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTypeName As System.Windows.Forms.TextBox
    Friend WithEvents cboUsesZOC As System.Windows.Forms.ComboBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnAddResource As System.Windows.Forms.Button
    Friend WithEvents btnRemoveResource As System.Windows.Forms.Button
    Friend WithEvents btnAddRule As System.Windows.Forms.Button
    Friend WithEvents btnRemoveRule As System.Windows.Forms.Button
    Friend WithEvents btnC2 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboMovementType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlUnitProperties As System.Windows.Forms.Panel
    Friend WithEvents pnlTokenProperties As System.Windows.Forms.Panel
    Friend WithEvents txtTokenRule As System.Windows.Forms.TextBox
    Friend WithEvents btnNewTokenRule As System.Windows.Forms.Button
    Friend WithEvents lstChitRules As System.Windows.Forms.ListBox
    Friend WithEvents pnlRulesResources As System.Windows.Forms.Panel
    Friend WithEvents numLOSRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents numZOCRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMovementSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLOSMiles As System.Windows.Forms.Label
    Friend WithEvents lblZOCmiles As System.Windows.Forms.Label
    Friend WithEvents cboLOSPower As System.Windows.Forms.ComboBox
    Friend WithEvents cboSize As System.Windows.Forms.ComboBox
    Friend WithEvents numTransportCost As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkCanBeTransported As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanTransport As System.Windows.Forms.CheckBox
    Friend WithEvents numTransportCapacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbltransportcapacity As System.Windows.Forms.Label
    Friend WithEvents lbltransportcost As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChitProperties))
        Me.pnlCommon = New System.Windows.Forms.Panel
        Me.numReinforcementRange = New System.Windows.Forms.NumericUpDown
        Me.lblReinforcementRange = New System.Windows.Forms.Label
        Me.numSuggestedPV = New System.Windows.Forms.NumericUpDown
        Me.lbSugPV = New System.Windows.Forms.Label
        Me.cboSize = New System.Windows.Forms.ComboBox
        Me.cboLOSPower = New System.Windows.Forms.ComboBox
        Me.lblZOCmiles = New System.Windows.Forms.Label
        Me.lblLOSMiles = New System.Windows.Forms.Label
        Me.numZOCRange = New System.Windows.Forms.NumericUpDown
        Me.numLOSRange = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.picOwner = New System.Windows.Forms.PictureBox
        Me.lblIcons = New System.Windows.Forms.Label
        Me.cboUsesZOC = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTypeName = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlRulesResources = New System.Windows.Forms.Panel
        Me.lstChitRules = New System.Windows.Forms.ListBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnAddRule = New System.Windows.Forms.Button
        Me.btnRemoveRule = New System.Windows.Forms.Button
        Me.btnAddResource = New System.Windows.Forms.Button
        Me.btnRemoveResource = New System.Windows.Forms.Button
        Me.lblRules = New System.Windows.Forms.Label
        Me.lstObjectiveResources = New System.Windows.Forms.ListBox
        Me.pnlUnitProperties = New System.Windows.Forms.Panel
        Me.lblMovementRate = New System.Windows.Forms.Label
        Me.lbltransportcapacity = New System.Windows.Forms.Label
        Me.lbltransportcost = New System.Windows.Forms.Label
        Me.chkCanBeTransported = New System.Windows.Forms.CheckBox
        Me.chkCanTransport = New System.Windows.Forms.CheckBox
        Me.numTransportCapacity = New System.Windows.Forms.NumericUpDown
        Me.numTransportCost = New System.Windows.Forms.NumericUpDown
        Me.numMovementSpeed = New System.Windows.Forms.NumericUpDown
        Me.cboMovementType = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.pnlTokenProperties = New System.Windows.Forms.Panel
        Me.btnNewTokenRule = New System.Windows.Forms.Button
        Me.txtTokenRule = New System.Windows.Forms.TextBox
        Me.btnC2 = New System.Windows.Forms.Button
        Me.btnC1 = New System.Windows.Forms.Button
        Me.pnlCommon.SuspendLayout()
        CType(Me.numReinforcementRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSuggestedPV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZOCRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLOSRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOwner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRulesResources.SuspendLayout()
        Me.pnlUnitProperties.SuspendLayout()
        CType(Me.numTransportCapacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTransportCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMovementSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTokenProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCommon
        '
        Me.pnlCommon.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlCommon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCommon.Controls.Add(Me.numReinforcementRange)
        Me.pnlCommon.Controls.Add(Me.lblReinforcementRange)
        Me.pnlCommon.Controls.Add(Me.numSuggestedPV)
        Me.pnlCommon.Controls.Add(Me.lbSugPV)
        Me.pnlCommon.Controls.Add(Me.cboSize)
        Me.pnlCommon.Controls.Add(Me.cboLOSPower)
        Me.pnlCommon.Controls.Add(Me.lblZOCmiles)
        Me.pnlCommon.Controls.Add(Me.lblLOSMiles)
        Me.pnlCommon.Controls.Add(Me.numZOCRange)
        Me.pnlCommon.Controls.Add(Me.numLOSRange)
        Me.pnlCommon.Controls.Add(Me.Label8)
        Me.pnlCommon.Controls.Add(Me.txtDescription)
        Me.pnlCommon.Controls.Add(Me.picOwner)
        Me.pnlCommon.Controls.Add(Me.lblIcons)
        Me.pnlCommon.Controls.Add(Me.cboUsesZOC)
        Me.pnlCommon.Controls.Add(Me.Label6)
        Me.pnlCommon.Controls.Add(Me.Label5)
        Me.pnlCommon.Controls.Add(Me.Label4)
        Me.pnlCommon.Controls.Add(Me.Label3)
        Me.pnlCommon.Controls.Add(Me.Label2)
        Me.pnlCommon.Controls.Add(Me.Label1)
        Me.pnlCommon.Controls.Add(Me.txtTypeName)
        Me.pnlCommon.Controls.Add(Me.Label7)
        Me.pnlCommon.Location = New System.Drawing.Point(8, 8)
        Me.pnlCommon.Name = "pnlCommon"
        Me.pnlCommon.Size = New System.Drawing.Size(248, 312)
        Me.pnlCommon.TabIndex = 1
        '
        'numReinforcementRange
        '
        Me.numReinforcementRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numReinforcementRange.DecimalPlaces = 1
        Me.numReinforcementRange.Location = New System.Drawing.Point(112, 179)
        Me.numReinforcementRange.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.numReinforcementRange.Name = "numReinforcementRange"
        Me.numReinforcementRange.Size = New System.Drawing.Size(120, 20)
        Me.numReinforcementRange.TabIndex = 7
        Me.numReinforcementRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblReinforcementRange
        '
        Me.lblReinforcementRange.Location = New System.Drawing.Point(8, 181)
        Me.lblReinforcementRange.Name = "lblReinforcementRange"
        Me.lblReinforcementRange.Size = New System.Drawing.Size(96, 16)
        Me.lblReinforcementRange.TabIndex = 34
        Me.lblReinforcementRange.Text = "Reinforcment"
        '
        'numSuggestedPV
        '
        Me.numSuggestedPV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numSuggestedPV.DecimalPlaces = 2
        Me.numSuggestedPV.Location = New System.Drawing.Point(112, 154)
        Me.numSuggestedPV.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.numSuggestedPV.Name = "numSuggestedPV"
        Me.numSuggestedPV.Size = New System.Drawing.Size(120, 20)
        Me.numSuggestedPV.TabIndex = 6
        Me.numSuggestedPV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbSugPV
        '
        Me.lbSugPV.Location = New System.Drawing.Point(8, 156)
        Me.lbSugPV.Name = "lbSugPV"
        Me.lbSugPV.Size = New System.Drawing.Size(96, 16)
        Me.lbSugPV.TabIndex = 32
        Me.lbSugPV.Text = "Suggested PV"
        '
        'cboSize
        '
        Me.cboSize.Items.AddRange(New Object() {"Tiny", "Very Small", "Slight", "Small", "Average", "Big", "Large", "Immense", "Huge", "Massive", "Titanic"})
        Me.cboSize.Location = New System.Drawing.Point(112, 82)
        Me.cboSize.Name = "cboSize"
        Me.cboSize.Size = New System.Drawing.Size(120, 21)
        Me.cboSize.TabIndex = 3
        Me.cboSize.Text = "Average"
        '
        'cboLOSPower
        '
        Me.cboLOSPower.Items.AddRange(New Object() {"Weak", "Low", "Average", "Good", "Strong", "Powerful", "Very Powerful"})
        Me.cboLOSPower.Location = New System.Drawing.Point(112, 58)
        Me.cboLOSPower.Name = "cboLOSPower"
        Me.cboLOSPower.Size = New System.Drawing.Size(120, 21)
        Me.cboLOSPower.TabIndex = 2
        Me.cboLOSPower.Text = "Average"
        '
        'lblZOCmiles
        '
        Me.lblZOCmiles.Location = New System.Drawing.Point(200, 135)
        Me.lblZOCmiles.Name = "lblZOCmiles"
        Me.lblZOCmiles.Size = New System.Drawing.Size(40, 16)
        Me.lblZOCmiles.TabIndex = 27
        Me.lblZOCmiles.Text = "units"
        '
        'lblLOSMiles
        '
        Me.lblLOSMiles.Location = New System.Drawing.Point(200, 40)
        Me.lblLOSMiles.Name = "lblLOSMiles"
        Me.lblLOSMiles.Size = New System.Drawing.Size(40, 16)
        Me.lblLOSMiles.TabIndex = 26
        Me.lblLOSMiles.Text = "units"
        '
        'numZOCRange
        '
        Me.numZOCRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numZOCRange.DecimalPlaces = 1
        Me.numZOCRange.Location = New System.Drawing.Point(112, 131)
        Me.numZOCRange.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.numZOCRange.Name = "numZOCRange"
        Me.numZOCRange.Size = New System.Drawing.Size(80, 20)
        Me.numZOCRange.TabIndex = 5
        Me.numZOCRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numLOSRange
        '
        Me.numLOSRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numLOSRange.DecimalPlaces = 1
        Me.numLOSRange.Location = New System.Drawing.Point(112, 35)
        Me.numLOSRange.Maximum = New Decimal(New Integer() {32000, 0, 0, 0})
        Me.numLOSRange.Name = "numLOSRange"
        Me.numLOSRange.Size = New System.Drawing.Size(80, 20)
        Me.numLOSRange.TabIndex = 1
        Me.numLOSRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription.Location = New System.Drawing.Point(16, 252)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(216, 56)
        Me.txtDescription.TabIndex = 8
        '
        'picOwner
        '
        Me.picOwner.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.picOwner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picOwner.Location = New System.Drawing.Point(112, 202)
        Me.picOwner.Name = "picOwner"
        Me.picOwner.Size = New System.Drawing.Size(34, 34)
        Me.picOwner.TabIndex = 16
        Me.picOwner.TabStop = False
        '
        'lblIcons
        '
        Me.lblIcons.Location = New System.Drawing.Point(10, 211)
        Me.lblIcons.Name = "lblIcons"
        Me.lblIcons.Size = New System.Drawing.Size(96, 16)
        Me.lblIcons.TabIndex = 15
        Me.lblIcons.Text = "Icon"
        '
        'cboUsesZOC
        '
        Me.cboUsesZOC.Items.AddRange(New Object() {"No", "Yes"})
        Me.cboUsesZOC.Location = New System.Drawing.Point(112, 106)
        Me.cboUsesZOC.Name = "cboUsesZOC"
        Me.cboUsesZOC.Size = New System.Drawing.Size(120, 21)
        Me.cboUsesZOC.TabIndex = 4
        Me.cboUsesZOC.Text = "No"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "ZOC Range"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Uses ZOC"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Size"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "LOS Power"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "LOS"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Type Name"
        '
        'txtTypeName
        '
        Me.txtTypeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTypeName.Location = New System.Drawing.Point(112, 13)
        Me.txtTypeName.Name = "txtTypeName"
        Me.txtTypeName.Size = New System.Drawing.Size(120, 20)
        Me.txtTypeName.TabIndex = 0
        Me.txtTypeName.Text = "Unnamed"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(144, 211)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "[click icon to edit]"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlRulesResources
        '
        Me.pnlRulesResources.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlRulesResources.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRulesResources.Controls.Add(Me.lstChitRules)
        Me.pnlRulesResources.Controls.Add(Me.Label9)
        Me.pnlRulesResources.Controls.Add(Me.btnAddRule)
        Me.pnlRulesResources.Controls.Add(Me.btnRemoveRule)
        Me.pnlRulesResources.Controls.Add(Me.btnAddResource)
        Me.pnlRulesResources.Controls.Add(Me.btnRemoveResource)
        Me.pnlRulesResources.Controls.Add(Me.lblRules)
        Me.pnlRulesResources.Controls.Add(Me.lstObjectiveResources)
        Me.pnlRulesResources.Location = New System.Drawing.Point(264, 8)
        Me.pnlRulesResources.Name = "pnlRulesResources"
        Me.pnlRulesResources.Size = New System.Drawing.Size(248, 150)
        Me.pnlRulesResources.TabIndex = 1
        '
        'lstChitRules
        '
        Me.lstChitRules.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstChitRules.Location = New System.Drawing.Point(8, 36)
        Me.lstChitRules.Name = "lstChitRules"
        Me.lstChitRules.Size = New System.Drawing.Size(192, 106)
        Me.lstChitRules.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 156)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 16)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Resources"
        '
        'btnAddRule
        '
        Me.btnAddRule.Image = CType(resources.GetObject("btnAddRule.Image"), System.Drawing.Image)
        Me.btnAddRule.Location = New System.Drawing.Point(208, 36)
        Me.btnAddRule.Name = "btnAddRule"
        Me.btnAddRule.Size = New System.Drawing.Size(32, 23)
        Me.btnAddRule.TabIndex = 13
        '
        'btnRemoveRule
        '
        Me.btnRemoveRule.Image = CType(resources.GetObject("btnRemoveRule.Image"), System.Drawing.Image)
        Me.btnRemoveRule.Location = New System.Drawing.Point(208, 68)
        Me.btnRemoveRule.Name = "btnRemoveRule"
        Me.btnRemoveRule.Size = New System.Drawing.Size(32, 23)
        Me.btnRemoveRule.TabIndex = 12
        '
        'btnAddResource
        '
        Me.btnAddResource.Image = CType(resources.GetObject("btnAddResource.Image"), System.Drawing.Image)
        Me.btnAddResource.Location = New System.Drawing.Point(208, 176)
        Me.btnAddResource.Name = "btnAddResource"
        Me.btnAddResource.Size = New System.Drawing.Size(32, 23)
        Me.btnAddResource.TabIndex = 11
        '
        'btnRemoveResource
        '
        Me.btnRemoveResource.Image = CType(resources.GetObject("btnRemoveResource.Image"), System.Drawing.Image)
        Me.btnRemoveResource.Location = New System.Drawing.Point(208, 208)
        Me.btnRemoveResource.Name = "btnRemoveResource"
        Me.btnRemoveResource.Size = New System.Drawing.Size(32, 23)
        Me.btnRemoveResource.TabIndex = 10
        '
        'lblRules
        '
        Me.lblRules.Location = New System.Drawing.Point(8, 11)
        Me.lblRules.Name = "lblRules"
        Me.lblRules.Size = New System.Drawing.Size(112, 16)
        Me.lblRules.TabIndex = 9
        Me.lblRules.Text = "Rules"
        '
        'lstObjectiveResources
        '
        Me.lstObjectiveResources.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstObjectiveResources.Location = New System.Drawing.Point(8, 176)
        Me.lstObjectiveResources.Name = "lstObjectiveResources"
        Me.lstObjectiveResources.Size = New System.Drawing.Size(192, 119)
        Me.lstObjectiveResources.TabIndex = 2
        '
        'pnlUnitProperties
        '
        Me.pnlUnitProperties.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlUnitProperties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlUnitProperties.Controls.Add(Me.lblMovementRate)
        Me.pnlUnitProperties.Controls.Add(Me.lbltransportcapacity)
        Me.pnlUnitProperties.Controls.Add(Me.lbltransportcost)
        Me.pnlUnitProperties.Controls.Add(Me.chkCanBeTransported)
        Me.pnlUnitProperties.Controls.Add(Me.chkCanTransport)
        Me.pnlUnitProperties.Controls.Add(Me.numTransportCapacity)
        Me.pnlUnitProperties.Controls.Add(Me.numTransportCost)
        Me.pnlUnitProperties.Controls.Add(Me.numMovementSpeed)
        Me.pnlUnitProperties.Controls.Add(Me.cboMovementType)
        Me.pnlUnitProperties.Controls.Add(Me.Label10)
        Me.pnlUnitProperties.Controls.Add(Me.Label11)
        Me.pnlUnitProperties.Location = New System.Drawing.Point(264, 168)
        Me.pnlUnitProperties.Name = "pnlUnitProperties"
        Me.pnlUnitProperties.Size = New System.Drawing.Size(248, 152)
        Me.pnlUnitProperties.TabIndex = 2
        '
        'lblMovementRate
        '
        Me.lblMovementRate.AutoSize = True
        Me.lblMovementRate.Location = New System.Drawing.Point(186, 38)
        Me.lblMovementRate.Name = "lblMovementRate"
        Me.lblMovementRate.Size = New System.Drawing.Size(49, 13)
        Me.lblMovementRate.TabIndex = 37
        Me.lblMovementRate.Text = "Per Hour"
        '
        'lbltransportcapacity
        '
        Me.lbltransportcapacity.Location = New System.Drawing.Point(8, 131)
        Me.lbltransportcapacity.Name = "lbltransportcapacity"
        Me.lbltransportcapacity.Size = New System.Drawing.Size(104, 16)
        Me.lbltransportcapacity.TabIndex = 36
        Me.lbltransportcapacity.Text = "Transport Capacity"
        '
        'lbltransportcost
        '
        Me.lbltransportcost.Location = New System.Drawing.Point(8, 89)
        Me.lbltransportcost.Name = "lbltransportcost"
        Me.lbltransportcost.Size = New System.Drawing.Size(96, 16)
        Me.lbltransportcost.TabIndex = 35
        Me.lbltransportcost.Text = "Transport Cost"
        '
        'chkCanBeTransported
        '
        Me.chkCanBeTransported.Location = New System.Drawing.Point(9, 60)
        Me.chkCanBeTransported.Name = "chkCanBeTransported"
        Me.chkCanBeTransported.Size = New System.Drawing.Size(152, 24)
        Me.chkCanBeTransported.TabIndex = 34
        Me.chkCanBeTransported.Text = "Can Be Transported"
        '
        'chkCanTransport
        '
        Me.chkCanTransport.Location = New System.Drawing.Point(8, 108)
        Me.chkCanTransport.Name = "chkCanTransport"
        Me.chkCanTransport.Size = New System.Drawing.Size(104, 24)
        Me.chkCanTransport.TabIndex = 33
        Me.chkCanTransport.Text = "Can Transport"
        '
        'numTransportCapacity
        '
        Me.numTransportCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numTransportCapacity.DecimalPlaces = 1
        Me.numTransportCapacity.Location = New System.Drawing.Point(115, 128)
        Me.numTransportCapacity.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTransportCapacity.Name = "numTransportCapacity"
        Me.numTransportCapacity.Size = New System.Drawing.Size(65, 20)
        Me.numTransportCapacity.TabIndex = 0
        Me.numTransportCapacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numTransportCost
        '
        Me.numTransportCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numTransportCost.DecimalPlaces = 1
        Me.numTransportCost.Location = New System.Drawing.Point(115, 86)
        Me.numTransportCost.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTransportCost.Name = "numTransportCost"
        Me.numTransportCost.Size = New System.Drawing.Size(65, 20)
        Me.numTransportCost.TabIndex = 31
        Me.numTransportCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numMovementSpeed
        '
        Me.numMovementSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numMovementSpeed.DecimalPlaces = 1
        Me.numMovementSpeed.Location = New System.Drawing.Point(115, 34)
        Me.numMovementSpeed.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numMovementSpeed.Name = "numMovementSpeed"
        Me.numMovementSpeed.Size = New System.Drawing.Size(65, 20)
        Me.numMovementSpeed.TabIndex = 24
        Me.numMovementSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numMovementSpeed.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cboMovementType
        '
        Me.cboMovementType.Location = New System.Drawing.Point(115, 8)
        Me.cboMovementType.Name = "cboMovementType"
        Me.cboMovementType.Size = New System.Drawing.Size(125, 21)
        Me.cboMovementType.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(11, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 16)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Movement Type"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(11, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 16)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Movement Speed"
        '
        'pnlTokenProperties
        '
        Me.pnlTokenProperties.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlTokenProperties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTokenProperties.Controls.Add(Me.btnNewTokenRule)
        Me.pnlTokenProperties.Controls.Add(Me.txtTokenRule)
        Me.pnlTokenProperties.Location = New System.Drawing.Point(8, 328)
        Me.pnlTokenProperties.Name = "pnlTokenProperties"
        Me.pnlTokenProperties.Size = New System.Drawing.Size(248, 64)
        Me.pnlTokenProperties.TabIndex = 3
        '
        'btnNewTokenRule
        '
        Me.btnNewTokenRule.BackColor = System.Drawing.SystemColors.Control
        Me.btnNewTokenRule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewTokenRule.Location = New System.Drawing.Point(16, 23)
        Me.btnNewTokenRule.Name = "btnNewTokenRule"
        Me.btnNewTokenRule.Size = New System.Drawing.Size(80, 23)
        Me.btnNewTokenRule.TabIndex = 17
        Me.btnNewTokenRule.Text = "Select Rule"
        Me.btnNewTokenRule.UseVisualStyleBackColor = False
        '
        'txtTokenRule
        '
        Me.txtTokenRule.Location = New System.Drawing.Point(114, 24)
        Me.txtTokenRule.Name = "txtTokenRule"
        Me.txtTokenRule.ReadOnly = True
        Me.txtTokenRule.Size = New System.Drawing.Size(120, 20)
        Me.txtTokenRule.TabIndex = 16
        Me.txtTokenRule.Text = "[None]"
        '
        'btnC2
        '
        Me.btnC2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC2.Location = New System.Drawing.Point(176, 400)
        Me.btnC2.Name = "btnC2"
        Me.btnC2.Size = New System.Drawing.Size(75, 23)
        Me.btnC2.TabIndex = 2
        Me.btnC2.Text = "C2"
        '
        'btnC1
        '
        Me.btnC1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC1.Location = New System.Drawing.Point(95, 400)
        Me.btnC1.Name = "btnC1"
        Me.btnC1.Size = New System.Drawing.Size(75, 23)
        Me.btnC1.TabIndex = 4
        Me.btnC1.Text = "C1"
        '
        'frmChitProperties
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(514, 432)
        Me.Controls.Add(Me.btnC1)
        Me.Controls.Add(Me.pnlRulesResources)
        Me.Controls.Add(Me.pnlUnitProperties)
        Me.Controls.Add(Me.pnlTokenProperties)
        Me.Controls.Add(Me.pnlCommon)
        Me.Controls.Add(Me.btnC2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChitProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ground Chit Properties"
        Me.pnlCommon.ResumeLayout(False)
        Me.pnlCommon.PerformLayout()
        CType(Me.numReinforcementRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSuggestedPV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZOCRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLOSRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOwner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRulesResources.ResumeLayout(False)
        Me.pnlUnitProperties.ResumeLayout(False)
        Me.pnlUnitProperties.PerformLayout()
        CType(Me.numTransportCapacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTransportCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMovementSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTokenProperties.ResumeLayout(False)
        Me.pnlTokenProperties.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
