<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCombats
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

	Friend WithEvents pnlCombatTurn As System.Windows.Forms.Panel
	Friend WithEvents lblReinforcingUnits As System.Windows.Forms.Label
	Friend WithEvents lblInvolvedUnits As System.Windows.Forms.Label
	Friend WithEvents lblSelectedRules As System.Windows.Forms.Label
	Friend WithEvents lstCombats As System.Windows.Forms.ListBox
	Friend WithEvents tvwInvolvedChits As System.Windows.Forms.TreeView
	Friend WithEvents tvwAssignedRules As System.Windows.Forms.TreeView
	Friend WithEvents tvwReinforcements As System.Windows.Forms.TreeView
	Friend WithEvents picSmallBattleMap As System.Windows.Forms.PictureBox
	Friend WithEvents lblHeader As System.Windows.Forms.Label
	Friend WithEvents pnlSecondary As System.Windows.Forms.Panel
	Friend WithEvents Panel1 As System.Windows.Forms.Panel

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.pnlCombatTurn = New System.Windows.Forms.Panel
		Me.lblInvolvedUnits = New System.Windows.Forms.Label
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.picSmallBattleMap = New System.Windows.Forms.PictureBox
		Me.tvwReinforcements = New System.Windows.Forms.TreeView
		Me.tvwAssignedRules = New System.Windows.Forms.TreeView
		Me.lblReinforcingUnits = New System.Windows.Forms.Label
		Me.tvwInvolvedChits = New System.Windows.Forms.TreeView
		Me.lblSelectedRules = New System.Windows.Forms.Label
		Me.pnlSecondary = New System.Windows.Forms.Panel
		Me.lblHeader = New System.Windows.Forms.Label
		Me.lstCombats = New System.Windows.Forms.ListBox
		Me.pnlCombatTurn.SuspendLayout()
		Me.Panel1.SuspendLayout()
		CType(Me.picSmallBattleMap, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlSecondary.SuspendLayout()
		Me.SuspendLayout()
		'
		'pnlCombatTurn
		'
		Me.pnlCombatTurn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.pnlCombatTurn.BackColor = System.Drawing.Color.Black
		Me.pnlCombatTurn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlCombatTurn.Controls.Add(Me.lblInvolvedUnits)
		Me.pnlCombatTurn.Controls.Add(Me.Panel1)
		Me.pnlCombatTurn.Controls.Add(Me.tvwReinforcements)
		Me.pnlCombatTurn.Controls.Add(Me.tvwAssignedRules)
		Me.pnlCombatTurn.Controls.Add(Me.lblReinforcingUnits)
		Me.pnlCombatTurn.Controls.Add(Me.tvwInvolvedChits)
		Me.pnlCombatTurn.Controls.Add(Me.lblSelectedRules)
		Me.pnlCombatTurn.Controls.Add(Me.pnlSecondary)
		Me.pnlCombatTurn.Controls.Add(Me.lstCombats)
		Me.pnlCombatTurn.Location = New System.Drawing.Point(0, 0)
		Me.pnlCombatTurn.Name = "pnlCombatTurn"
		Me.pnlCombatTurn.Size = New System.Drawing.Size(210, 442)
		Me.pnlCombatTurn.TabIndex = 6
		'
		'lblInvolvedUnits
		'
		Me.lblInvolvedUnits.BackColor = System.Drawing.Color.DarkSeaGreen
		Me.lblInvolvedUnits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblInvolvedUnits.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInvolvedUnits.ForeColor = System.Drawing.Color.Black
		Me.lblInvolvedUnits.Location = New System.Drawing.Point(3, 70)
		Me.lblInvolvedUnits.Name = "lblInvolvedUnits"
		Me.lblInvolvedUnits.Size = New System.Drawing.Size(208, 18)
		Me.lblInvolvedUnits.TabIndex = 26
		Me.lblInvolvedUnits.Text = "Involved Chits"
		Me.lblInvolvedUnits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Panel1
		'
		Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
		Me.Panel1.Controls.Add(Me.picSmallBattleMap)
		Me.Panel1.Location = New System.Drawing.Point(57, 334)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(102, 101)
		Me.Panel1.TabIndex = 2
		'
		'picSmallBattleMap
		'
		Me.picSmallBattleMap.BackColor = System.Drawing.Color.Gray
		Me.picSmallBattleMap.Location = New System.Drawing.Point(3, 2)
		Me.picSmallBattleMap.Name = "picSmallBattleMap"
		Me.picSmallBattleMap.Size = New System.Drawing.Size(96, 96)
		Me.picSmallBattleMap.TabIndex = 1
		Me.picSmallBattleMap.TabStop = False
		'
		'tvwReinforcements
		'
		Me.tvwReinforcements.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.tvwReinforcements.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.tvwReinforcements.CheckBoxes = True
		Me.tvwReinforcements.Location = New System.Drawing.Point(7, 290)
		Me.tvwReinforcements.Name = "tvwReinforcements"
		Me.tvwReinforcements.Size = New System.Drawing.Size(201, 39)
		Me.tvwReinforcements.TabIndex = 28
		'
		'tvwAssignedRules
		'
		Me.tvwAssignedRules.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.tvwAssignedRules.CheckBoxes = True
		Me.tvwAssignedRules.Location = New System.Drawing.Point(7, 185)
		Me.tvwAssignedRules.Name = "tvwAssignedRules"
		Me.tvwAssignedRules.Size = New System.Drawing.Size(201, 84)
		Me.tvwAssignedRules.TabIndex = 25
		'
		'lblReinforcingUnits
		'
		Me.lblReinforcingUnits.BackColor = System.Drawing.Color.DarkSeaGreen
		Me.lblReinforcingUnits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblReinforcingUnits.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblReinforcingUnits.ForeColor = System.Drawing.Color.Black
		Me.lblReinforcingUnits.Location = New System.Drawing.Point(3, 272)
		Me.lblReinforcingUnits.Name = "lblReinforcingUnits"
		Me.lblReinforcingUnits.Size = New System.Drawing.Size(208, 18)
		Me.lblReinforcingUnits.TabIndex = 27
		Me.lblReinforcingUnits.Text = "Reinforcements"
		Me.lblReinforcingUnits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'tvwInvolvedChits
		'
		Me.tvwInvolvedChits.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.tvwInvolvedChits.Location = New System.Drawing.Point(7, 88)
		Me.tvwInvolvedChits.Name = "tvwInvolvedChits"
		Me.tvwInvolvedChits.Size = New System.Drawing.Size(201, 76)
		Me.tvwInvolvedChits.TabIndex = 27
		'
		'lblSelectedRules
		'
		Me.lblSelectedRules.BackColor = System.Drawing.Color.DarkSeaGreen
		Me.lblSelectedRules.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblSelectedRules.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelectedRules.ForeColor = System.Drawing.Color.Black
		Me.lblSelectedRules.Location = New System.Drawing.Point(3, 167)
		Me.lblSelectedRules.Name = "lblSelectedRules"
		Me.lblSelectedRules.Size = New System.Drawing.Size(208, 18)
		Me.lblSelectedRules.TabIndex = 24
		Me.lblSelectedRules.Text = "Assigned Rules"
		Me.lblSelectedRules.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'pnlSecondary
		'
		Me.pnlSecondary.BackColor = System.Drawing.Color.SteelBlue
		Me.pnlSecondary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlSecondary.Controls.Add(Me.lblHeader)
		Me.pnlSecondary.Location = New System.Drawing.Point(2, -1)
		Me.pnlSecondary.Name = "pnlSecondary"
		Me.pnlSecondary.Size = New System.Drawing.Size(208, 29)
		Me.pnlSecondary.TabIndex = 11
		'
		'lblHeader
		'
		Me.lblHeader.AutoSize = True
		Me.lblHeader.Font = New System.Drawing.Font("Cambria", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHeader.Location = New System.Drawing.Point(49, 3)
		Me.lblHeader.Name = "lblHeader"
		Me.lblHeader.Size = New System.Drawing.Size(86, 22)
		Me.lblHeader.TabIndex = 0
		Me.lblHeader.Text = "Combats"
		Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lstCombats
		'
		Me.lstCombats.BackColor = System.Drawing.SystemColors.Window
		Me.lstCombats.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstCombats.Location = New System.Drawing.Point(6, 27)
		Me.lstCombats.Name = "lstCombats"
		Me.lstCombats.Size = New System.Drawing.Size(203, 41)
		Me.lstCombats.TabIndex = 1
		'
		'ctlCombats
		'
		Me.Controls.Add(Me.pnlCombatTurn)
		Me.Name = "ctlCombats"
		Me.Size = New System.Drawing.Size(210, 442)
		Me.pnlCombatTurn.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		CType(Me.picSmallBattleMap, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlSecondary.ResumeLayout(False)
		Me.pnlSecondary.PerformLayout()
		Me.ResumeLayout(False)

	End Sub

End Class
